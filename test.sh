#!/usr/bin/env bash
# Installs what a new machine lacks, builds the program with its stand-ins, and runs the tests
# under Mono on a private Xvfb display (the test assembly is its own runner, so the program
# finds its files beside it).
set -euo pipefail
cd "$(dirname "$0")"
need=()
for p in mono:mono-complete Xvfb:xvfb espeak-ng:espeak-ng lame:lame import:imagemagick openbox:openbox xdotool:xdotool antiword:antiword; do
  command -v "${p%%:*}" >/dev/null || need+=("${p#*:}")
done
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${need[@]}" >/dev/null
fi
dotnet build stubs/Explorer -v q -nologo
dotnet build stubs/TtsService -v q -nologo
dotnet build tests/DrareZo.Tests -v q -nologo
export DISPLAY=:97 MONO_IOMAP=all PATH="$PWD/stubs/Explorer/bin/Debug/net48:$PATH"
Xvfb "$DISPLAY" -screen 0 1280x900x24 >/dev/null 2>&1 &
xvfb=$!
trap 'kill $xvfb 2>/dev/null || true' EXIT
sleep 1
cd tests/DrareZo.Tests/bin/Debug/net48
# A fresh home: the program keeps its files in $HOME/VelteRel.
HOME="$(mktemp -d)" mono DrareZo.Tests.exe 2>/dev/null
