#!/usr/bin/env bash
# Starts DallaRix under Mono with its stand-ins: the online service stand-in on 127.0.0.1:8765
# reached through http_proxy, explorer.exe on PATH, MONO_IOMAP for "\" paths, and a display
# (an Xvfb on :99 with openbox when DISPLAY is not set).
set -euo pipefail
cd "$(dirname "$0")"
[ -f src/bin/Debug/net48/DrareZo.exe ] || dotnet build src -v q -nologo
[ -f stubs/Explorer/bin/Debug/net48/explorer.exe ] || dotnet build stubs/Explorer -v q -nologo
[ -f stubs/TtsService/bin/Debug/net48/TtsService.exe ] || dotnet build stubs/TtsService -v q -nologo
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  Xvfb :99 -screen 0 1280x900x24 >/dev/null 2>&1 &
  sleep 1
  # A window manager, so that minimize and maximize have someone to ask.
  command -v openbox >/dev/null && { openbox >/dev/null 2>&1 & }
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/8765) 2>/dev/null; then
  mono stubs/TtsService/bin/Debug/net48/TtsService.exe 8765 /tmp/dallarix-service.log >/dev/null 2>&1 &
  sleep 1
fi
export http_proxy=http://127.0.0.1:8765 MONO_IOMAP=all PATH="$PWD/stubs/Explorer/bin/Debug/net48:$PATH"
# Mono names every other Mono process "mono-sgen"; run under a copy of the runtime named after the
# program, so that the single-instance check (processes by name) sees a copy already running.
runtime=/tmp/dallarix-mono/DrareZo
[ -x "$runtime" ] || { mkdir -p "${runtime%/*}" && cp "$(readlink -f "$(command -v mono)")" "$runtime"; }
exec "$runtime" src/bin/Debug/net48/DrareZo.exe "$@"
