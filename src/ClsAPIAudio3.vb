' Drives the Windows MCI string interface in winmm.dll to play three independent audio streams and
' to record one waveaudio stream into a temporary WAV file. Each public method for a stream passes
' that stream's fixed alias to a shared private helper such as InitPlay, StartPlay or PausePlay,
' then stores the outcome in that stream's StateType field and raises the matching event. The end
' of playback is found by polling: the StartPlay wrappers enable a 100 ms timer whose tick asks
' the device for its mode and raises OnPlayCompleted once it reads Stopped. Recording runs
' InitRecord, then StartRecord, then optional PauseRecord and ResumeRecord, then EndRecord, which
' saves to the temporary file that SaveRecord copies and RecReplay_InitPlay opens. Most failures
' are reported through a False return and the shared LastErr text.
Imports System.Runtime.InteropServices

''' <summary>
''' The aliases are constants and literals, so every instance of this class sends its commands to
''' the same alias names.
''' </summary>
Public Class ClsAPIAudio3
    ''' <summary>
    ''' Holds the text of the most recent failure, from mciGetErrorString or an exception message.
    ''' It is only ever assigned on failure paths and is never cleared on success, so read it only
    ''' after a call has returned False.
    ''' </summary>
    Public LastErr As String

    ''' <summary>
    ''' These are the ANSI forms of the MCI calls. mciSendString returns 0 on success and an error
    ''' code otherwise, and that code is what mciGetErrorString turns into text. Replies are written
    ''' into the pre-sized string passed with its length. A zero callback window means no notify
    ''' messages are requested, which is why completion is detected by timer polling.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
    Private Declare Function mciGetErrorString Lib "winmm.dll" Alias "mciGetErrorStringA" (ByVal dwError As Integer, ByVal lpstrBuffer As String, ByVal uLength As Integer) As Integer

#Region "Event"
    ''' <summary>
    ''' Each stream has the same six events. Start, pause, resume, volume and position events are
    ''' raised synchronously by the public wrappers only after their helper returns True.
    ''' OnPlayCompleted is raised only from that stream's timer tick.
    ''' </summary>
    Public Event RecReplay_OnPlayStart()
    Public Event RecReplay_OnPlayResume()
    Public Event RecReplay_OnPlayPause()
    Public Event RecReplay_OnSetPositionCompleted()
    Public Event RecReplay_OnVolumeChanged()
    Public Event RecReplay_OnPlayCompleted()

    Public Event Audio_OnPlayStart()
    Public Event Audio_OnPlayResume()
    Public Event Audio_OnPlayPause()
    Public Event Audio_OnSetPositionCompleted()
    Public Event Audio_OnVolumeChanged()
    Public Event Audio_OnPlayCompleted()

    Public Event BgAudio_OnPlayStart()
    Public Event BgAudio_OnPlayResume()
    Public Event BgAudio_OnPlayPause()
    Public Event BgAudio_OnSetPositionCompleted()
    Public Event BgAudio_OnVolumeChanged()
    Public Event BgAudio_OnPlayCompleted()

#End Region

#Region "PrivateDefines"
    ''' <summary>
    ''' These are the MCI alias names that identify each open device in every command string. The
    ''' recorder methods write the literal Recorder directly into their commands.
    ''' </summary>
    Private Const RecordPlayAlias As String = "RecordPlayer"
    Private Const AudioPlayAlias As String = "AudioPlayer"
    Private Const BgAudioPlayAlias As String = "BgAudioPlayer"
    Private Const RecordAlias As String = "Recorder"


    ''' <summary>
    ''' Each field starts as Close, the first enum member. The wrappers set Open and Close
    ''' themselves, and the GetState wrappers only query the device when the field holds neither
    ''' value.
    ''' </summary>
    Private RecordPlay_State As StateType
    Private AudioPlay_State As StateType
    Private BgAudioPlay_State As StateType


    ''' <summary>
    ''' Each player has its own polling timer. Only StartPlay success and the tick handlers enable
    ''' it, and CloseAll and the tick handlers disable it.
    ''' </summary>
    Private Timer_RecordPlay As New Timer
    Private Timer_AudioPlay As New Timer
    Private Timer_BgAudioPlay As New Timer
    ''' <summary>
    ''' This is the path of the WAV file that EndRecord saves into, SaveRecord copies from and
    ''' RecReplay_InitPlay opens. It is set in New and replaced by EndRecord when the file no longer
    ''' exists.
    ''' </summary>
    Private TempRecordFileName As String
#End Region

#Region "Enums"
    ''' <summary>
    ''' Open and Close are stored by the wrappers. Playing, Paused, Stopped and Unkown are what the
    ''' GetState wrappers report from the device once a stream has started.
    ''' </summary>
    Public Enum StateType
        [Close]
        [Open]
        [Playing]
        [Paused]
        [Stopped]
        Unkown
    End Enum
#End Region

#Region "PrivateMethods"
    ''' <summary>
    ''' 初始化播放器
    ''' </summary>
    Private Function InitPlay(ByVal FileName As String, ByVal PlayerAlias As String) As Boolean
        Try
            InitPlay = True
            Dim re As Integer
            Dim Command As String
            Dim ReturnString As String
            ' A missing file fails before any MCI command is sent, and LastErr gets the fixed
            ' message.
            If IO.File.Exists(FileName) = False Then InitPlay = False : LastErr = "文件不存在" : Return False
            ' The path is wrapped in quotes so that a path containing spaces stays one token in
            ' the command string.
            FileName = GetMciFileName(FileName)
            Command = "open " & FileName & " Alias " & PlayerAlias & " "
            ReturnString = ""
            re = mciSendString(Command, ReturnString, 0, 0)
            ' A failed open is retried once after stop and close on the same alias. This covers
            ' the case where the alias is still held from an earlier file that was never ended,
            ' because the first open then fails on the name already in use.
            If re <> 0 Then
                Command = "stop " & PlayerAlias & " "
                ReturnString = ""
                mciSendString(Command, ReturnString, 0, 0)
                Command = "close " & PlayerAlias & " "
                ReturnString = ""
                mciSendString(Command, ReturnString, 0, 0)

                Command = "open " & FileName & " Alias " & PlayerAlias & " "
                ReturnString = ""
                re = mciSendString(Command, ReturnString, 0, 0)
                If re <> 0 Then
                    ' The 65536-character space buffer receives the error text for the code from
                    ' the second open, and it becomes LastErr.
                    Dim ErrInfo As String = Space(65536)
                    mciGetErrorString(re, ErrInfo, 65536)
                    LastErr = ErrInfo
                    InitPlay = False
                    Return InitPlay
                End If
            End If
            Return InitPlay
        Catch ex As Exception
            InitPlay = False
            LastErr = ex.Message
            Return InitPlay
        End Try
    End Function

    ''' <summary>
    ''' 开始播放
    ''' </summary>
    Private Function StartPlay(ByVal PlayerAlias As String, ByVal Position As Integer, ByVal SNDLoop As Boolean) As Boolean
        Try
            StartPlay = True
            Dim re As Integer
            Dim Command As String
            Dim ReturnString As String
            ' Position is sent in whatever time format the alias currently has. This method does
            ' not set one, while SetPosition, GetLength and GetPosition each switch the alias to
            ' milliseconds. With SNDLoop the command gains the repeat keyword. The loop branch
            ' only swaps which local holds the command, and the call is the same.
            Select Case SNDLoop
                Case False
                    Command = "play " & PlayerAlias & " from " & Position
                    ReturnString = ""
                    re = mciSendString(Command, ReturnString, 0, 0)
                Case True
                    ReturnString = "play " & PlayerAlias & " repeat from " & Position
                    Command = ""
                    re = mciSendString(ReturnString, Command, 0, 0)
                Case Else
                    Command = "play " & PlayerAlias & " from " & Position
                    ReturnString = ""
                    re = mciSendString(Command, ReturnString, 0, 0)
            End Select


            ' A failed play stops and closes the alias, so the caller must run InitPlay again. The
            ' public wrappers mark the stream Close here.
            If re <> 0 Then
                Command = "stop " & PlayerAlias & " "
                ReturnString = ""
                mciSendString(Command, ReturnString, 0, 0)
                Command = "close " & PlayerAlias & " "
                ReturnString = ""
                mciSendString(Command, ReturnString, 0, 0)
                Dim ErrInfo As String = Space(65536)
                mciGetErrorString(re, ErrInfo, 65536)
                LastErr = ErrInfo
                StartPlay = False
                Return StartPlay
            End If
            Return StartPlay
        Catch ex As Exception
            StartPlay = False
            LastErr = ex.Message
            Return StartPlay
        End Try
    End Function

    ''' <summary>
    '''  暂停播放
    ''' </summary>
    Private Function PausePlay(ByVal PlayerAlias As String) As Boolean
        Try

            Dim Command As String
            Dim ReturnString As String
            ' The MCI result is not checked. This returns True whenever the call does not throw,
            ' and the wrapper changes its state and raises its event on that basis. The same holds
            ' for ResumePlay, EndPlay, SetVolume and SetPosition.
            Command = "pause " & PlayerAlias & " "
            ReturnString = ""
            mciSendString(Command, ReturnString, 0, 0)
            Return True
        Catch ex As Exception
            PausePlay = False
            LastErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    '''  恢复播放
    ''' </summary>
    Private Function ResumePlay(ByVal PlayerAlias As String) As Boolean
        Try

            Dim Command As String
            Dim ReturnString As String
            Command = "resume " & PlayerAlias & " "
            ReturnString = ""
            mciSendString(Command, ReturnString, 0, 0)
            Return True
        Catch ex As Exception
            ResumePlay = False
            LastErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    '''  结束播放
    ''' </summary>
    Private Function EndPlay(ByVal PlayerAlias As String) As Boolean
        Try

            Dim Command As String
            Dim ReturnString As String
            Command = "stop " & PlayerAlias & " "
            ReturnString = ""
            mciSendString(Command, ReturnString, 0, 0)
            ReturnString = "close " & PlayerAlias & " "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            Return True
        Catch ex As Exception
            EndPlay = False
            LastErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 设置音量
    ''' </summary>
    Private Function SetVolume(ByVal PlayerAlias As String, ByVal Volume As Integer) As Boolean
        Try
            ' The input is scaled by ten before it is sent. For example, 50 becomes "setaudio
            ' AudioPlayer volume to 500", so an input from 0 to 100 is sent as 0 to 1000.
            Volume = Volume * 10
            Dim Command As String
            Dim ReturnString As String

            Command = "setaudio " & PlayerAlias & " volume to " & Volume
            ReturnString = ""
            mciSendString(Command, ReturnString, 0, 0)
            Return True
        Catch ex As Exception
            SetVolume = False
            LastErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 设置播放位置
    ''' </summary>
    Private Function SetPosition(ByVal PlayerAlias As String, ByVal Position As Integer) As Boolean
        Try

            Dim Command As String
            Dim ReturnString As String

            ' The time format is set first so that Position is read as milliseconds by the seek
            ' that follows. It stays in milliseconds for later commands on this alias, including a
            ' later StartPlay.
            Command = "set " & PlayerAlias & " time format milliseconds"
            ReturnString = ""
            mciSendString(Command, ReturnString, 0, 0)
            ReturnString = "seek " & PlayerAlias & " to " & Position
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            Return True
        Catch ex As Exception
            SetPosition = False
            LastErr = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 获取总长度
    ''' </summary>
    Private Function GetLength(ByVal PlayerAlias As String) As Integer
        Try

            Dim Command As String
            Dim ReturnString As String

            ' The alias is switched to milliseconds before the status query, so the length comes
            ' back in milliseconds whatever format was set earlier.
            Command = "set " & PlayerAlias & " time format milliseconds"
            ReturnString = ""
            mciSendString(Command, ReturnString, 0, 0)
            ReturnString = "status " & PlayerAlias & " length"
            ' The reply is written into a 65536-space buffer, and Trim strips the padding before
            ' the text is parsed.
            Command = Space(65536)
            mciSendString(ReturnString, Command, Len(Command), 0)
            ReturnString = Trim(Command)
            ' Any reply that is not numeric gives -1. An exception also gives -1, including one
            ' from CInt when the value does not fit an Integer. For example, a reply of "183000"
            ' returns 183000, which is three minutes.
            If IsNumeric(ReturnString) = False Then GetLength = -1 : Return GetLength
            GetLength = CInt(ReturnString)
            Return GetLength
        Catch ex As Exception
            GetLength = -1
        End Try
    End Function

    ''' <summary>
    ''' 获取当前位置
    ''' </summary>
    Private Function GetPosition(ByVal PlayerAlias As String) As Integer
        Try

            Dim Command As String
            Dim ReturnString As String

            ' This works the same way as GetLength but asks for the current position, so it also
            ' gives -1 on a non-numeric reply or an exception.
            Command = "set " & PlayerAlias & " time format milliseconds"
            ReturnString = ""
            mciSendString(Command, ReturnString, 0, 0)
            ReturnString = "status " & PlayerAlias & " position"
            Command = Space(65536)
            mciSendString(ReturnString, Command, Len(Command), 0)
            ReturnString = Trim(Command)
            If IsNumeric(ReturnString) = False Then GetPosition = -1 : Return GetPosition
            GetPosition = CInt(ReturnString)
            Return GetPosition
        Catch ex As Exception
            GetPosition = -1
        End Try
    End Function

    ''' <summary>
    ''' 获取状态
    ''' </summary>
    Private Function GetState(ByVal PlayerAlias As String) As String
        Try
            Dim Command As String
            Dim ReturnString As String
            Dim re As Integer

            ' The mode reply goes into a 255-space buffer, and only its first seven characters are
            ' examined.
            Command = Space(255)
            re = mciSendString("status " & PlayerAlias & " mode", Command, 255, 0)
            ' "stopped" and "playing" are both exactly seven characters long, so they match
            ' directly after Trim.
            ReturnString = Trim(Command.Substring(0, 7))
            Select Case ReturnString
                Case "stopped" : Return "stopped"
                Case "playing" : Return "playing"
                Case Else
                    ' "paused" has six characters, so the first six are compared and "Paused" is
                    ' returned with a capital P, which is the spelling the GetState wrappers
                    ' match. Any other mode gives "unkown". If the trimmed text is shorter than
                    ' six characters, Substring throws and the catch also returns "unkown".
                    ReturnString = Trim(ReturnString.Substring(0, 6))
                    If ReturnString = "paused" Then Return "Paused" Else Return "unkown"
            End Select
        Catch ex As Exception
            Return "unkown"
        End Try
    End Function

    ''' <summary>
    ''' 录音回放完毕事件
    ''' </summary>
    Private Sub Timer_RecordPlay_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The timer is turned off while the state is checked and turned back on only when the
        ' device is not Stopped. As a result, completion is raised once and polling ends with it.
        ' A paused stream keeps being polled every 100 ms.
        Timer_RecordPlay.Enabled = False
        If RecReplay_GetState() = StateType.Stopped Then
            RaiseEvent RecReplay_OnPlayCompleted()
        Else
            Timer_RecordPlay.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' 音乐回放完毕事件
    ''' </summary>
    Private Sub Timer_AudioPlay_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This follows the same one-shot polling pattern as the record replay tick, but for the
        ' music player alias.
        Timer_AudioPlay.Enabled = False
        If Audio_GetState() = StateType.Stopped Then
            RaiseEvent Audio_OnPlayCompleted()
        Else
            Timer_AudioPlay.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' 背景音乐回放完毕事件
    ''' </summary>
    Private Sub Timer_BgAudioPlay_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This follows the same one-shot polling pattern for the background player alias.
        Timer_BgAudioPlay.Enabled = False
        If BgAudio_GetState() = StateType.Stopped Then
            RaiseEvent BgAudio_OnPlayCompleted()
        Else
            Timer_BgAudioPlay.Enabled = True
        End If

    End Sub

    ''' <summary>
    '''  关闭所有播放器
    ''' </summary>
    Public Sub CloseAll()
        Dim ReturnString As String
        Dim Command As String
        Command = "close all "
        ReturnString = ""
        ' This closes every MCI device opened through this process, the recorder included. The
        ' three players are marked Close and their completion timers stopped.
        mciSendString(Command, ReturnString, 0, 0)
        RecordPlay_State = StateType.Close : AudioPlay_State = StateType.Close : BgAudioPlay_State = StateType.Close
        Timer_RecordPlay.Enabled = False : Timer_AudioPlay.Enabled = False : Timer_BgAudioPlay.Enabled = False
    End Sub

    ''' <summary>
    ''' 获取MCI的文件名称
    ''' </summary>
    Private Function GetMciFileName(ByVal SourceFileName) As String
        ' The path is wrapped in double quotes so that MCI treats a path containing spaces as a
        ' single argument.
        Return """" & SourceFileName & """"
    End Function

    Private Function GetFormatString(ByVal AudioFormat As String) As Integer()
        ' The array holds bits per sample, sample rate and channel count, in that order. For
        ' example, "SAFT22kHz16BitStereo" gives {16, 22050, 2). The 11, 22 and 44 kHz names map to
        ' 11025, 22050 and 44100. A name that matches no case leaves all three entries at zero.
        Dim Bitspersample_Samplespersec_Channels(2) As Integer
        Select Case AudioFormat
            Case "SAFT8kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 8000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT8kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 8000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT8kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 8000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT8kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 8000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT11kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 11025 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT11kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 11025 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT11kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 11025 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT11kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 11025 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT12kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 12000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT12kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 12000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT12kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 12000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT12kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 12000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT16kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 16000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT16kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 16000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT16kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 16000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT16kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 16000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT22kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 22050 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT22kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 22050 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT22kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 22050 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT22kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 22050 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT24kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 24000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT24kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 24000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT24kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 24000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT24kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 24000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT32kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 32000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT32kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 32000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT32kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 32000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT32kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 32000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT44kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 44100 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT44kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 44100 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT44kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 44100 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT44kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 44100 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT48kHz8BitMono" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 48000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT48kHz8BitStereo" : Bitspersample_Samplespersec_Channels(0) = 8 : Bitspersample_Samplespersec_Channels(1) = 48000 : Bitspersample_Samplespersec_Channels(2) = 2
            Case "SAFT48kHz16BitMono" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 48000 : Bitspersample_Samplespersec_Channels(2) = 1
            Case "SAFT48kHz16BitStereo" : Bitspersample_Samplespersec_Channels(0) = 16 : Bitspersample_Samplespersec_Channels(1) = 48000 : Bitspersample_Samplespersec_Channels(2) = 2
        End Select
        Return Bitspersample_Samplespersec_Channels
    End Function
#End Region

#Region "RecordMethods"
    ''' <summary>
    ''' 初始化录音器
    ''' </summary>
    Public Function InitRecord(Optional ByVal AudioFormat As String = "SAFT48kHz16BitMono") As Boolean
        Try
            InitRecord = True
            Dim ReturnString As String
            Dim Command As String
            Dim re As Integer
            Dim alignment, bytespersec As Integer
            ' This opens a new, empty waveaudio device under the alias Recorder. No file is
            ' attached yet, because the data is only written out by EndRecord.
            Command = "open new Type waveaudio Alias Recorder "
            ReturnString = ""
            re = mciSendString(Command, ReturnString, 0, 0)
            ' As in InitPlay, a failed open is retried once after stop and close, which releases a
            ' Recorder alias left open by an earlier session.
            If re <> 0 Then
                ReturnString = "stop Recorder "
                Command = ""
                mciSendString(ReturnString, Command, 0, 0)
                ReturnString = "close Recorder "
                Command = ""
                mciSendString(ReturnString, Command, 0, 0)
                ReturnString = "open new Type waveaudio Alias Recorder"
                Command = ""
                re = mciSendString(ReturnString, Command, 0, 0)
                If re <> 0 Then
                    Dim ErrInfo As String = Space(65536)
                    mciGetErrorString(re, ErrInfo, 65536)
                    LastErr = ErrInfo
                    InitRecord = False
                    ' When the retried open also fails, the result is that of a fresh call with
                    ' the 48 kHz 16-bit mono format, unless that format was the one asked for.
                    ' LastErr keeps the open error unless that call overwrites it.
                    If AudioFormat <> "SAFT48kHz16BitMono" Then InitRecord = InitRecord("SAFT48kHz16BitMono")
                    Return InitRecord
                End If
            End If

            ' The format name is resolved to its three numbers and written into a single "set
            ' Recorder ..." command that also sets the format tag to pcm.
            Dim Bitspersample_Samplespersec_Channels() As Integer = GetFormatString(AudioFormat)
            Command = "set Recorder"
            Command = Command & " bitspersample " & Bitspersample_Samplespersec_Channels(0).ToString
            Command = Command & " samplespersec " & Bitspersample_Samplespersec_Channels(1).ToString
            Command = Command & " channels " & Bitspersample_Samplespersec_Channels(2).ToString
            ' Alignment is bytes per sample frame, and bytespersec is that frame size times the
            ' rate. The / operator divides as Double and the result is converted back on
            ' assignment. For example, 16-bit mono at 48000 gives alignment 2 and bytespersec
            ' 96000, while 16-bit stereo at 44100 gives alignment 4 and bytespersec 176400.
            alignment = Bitspersample_Samplespersec_Channels(0) / 8 * Bitspersample_Samplespersec_Channels(2)
            bytespersec = Bitspersample_Samplespersec_Channels(0) / 8 * Bitspersample_Samplespersec_Channels(1) * Bitspersample_Samplespersec_Channels(2)
            Command = Command & " alignment " & alignment.ToString
            Command = Command & " bytespersec " & bytespersec.ToString
            Command = Command & " format tag pcm "

            ReturnString = ""
            re = mciSendString(Command, ReturnString, 0, 0)


            ' If the device rejects the format, Recorder is closed, so a later StartRecord finds
            ' no alias until InitRecord succeeds.
            If re <> 0 Then
                ReturnString = "close Recorder "
                Command = ""
                mciSendString(ReturnString, Command, 0, 0)
                Dim ErrInfo As String = Space(65536)
                mciGetErrorString(re, ErrInfo, 65536)
                LastErr = ErrInfo
                InitRecord = False
                Return InitRecord
            End If

            Return InitRecord

        Catch ex As Exception
            LastErr = ex.Message
            InitRecord = False
            Return InitRecord
        End Try
    End Function
    ''' <summary>
    ''' 初始化录音器
    ''' </summary>
    Public Function InitRecord(ByVal Samplespersec As Integer, Optional ByVal Bitspersample As Integer = 16, Optional ByVal Channels As Integer = 1) As Boolean
        ' This overload takes the raw format numbers instead of a name and otherwise follows the
        ' same open, retry and set sequence.
        Try
            InitRecord = True
            Dim ReturnString As String
            Dim Command As String
            Dim re As Integer
            Dim alignment, bytespersec As Integer
            Command = "open new Type waveaudio Alias Recorder "
            ReturnString = ""
            re = mciSendString(Command, ReturnString, 0, 0)
            If re <> 0 Then
                ReturnString = "stop Recorder "
                Command = ""
                mciSendString(ReturnString, Command, 0, 0)
                ReturnString = "close Recorder "
                Command = ""
                mciSendString(ReturnString, Command, 0, 0)
                ReturnString = "open new Type waveaudio Alias Recorder"
                Command = ""
                re = mciSendString(ReturnString, Command, 0, 0)
                If re <> 0 Then
                    Dim ErrInfo As String = Space(65536)
                    mciGetErrorString(re, ErrInfo, 65536)
                    LastErr = ErrInfo
                    InitRecord = False
                    ' When the retried open fails, this overload always falls back to the named 48
                    ' kHz 16-bit mono overload. That call does not fall back again, because its
                    ' format is already the default one.
                    InitRecord = InitRecord("SAFT48kHz16BitMono")
                    Return InitRecord
                End If
            End If

            Command = "set Recorder"
            Command = Command & " bitspersample " & Bitspersample.ToString
            Command = Command & " samplespersec " & Samplespersec.ToString
            Command = Command & " channels " & Channels.ToString
            ' For example, Samplespersec 8000 with the default 16 bits and one channel gives
            ' alignment 2 and bytespersec 16000.
            alignment = Bitspersample / 8 * Channels
            bytespersec = Bitspersample / 8 * Samplespersec * Channels
            Command = Command & " alignment " & alignment.ToString
            Command = Command & " bytespersec " & bytespersec.ToString
            Command = Command & " format tag pcm "

            ReturnString = ""
            re = mciSendString(Command, ReturnString, 0, 0)


            If re <> 0 Then
                ReturnString = "close Recorder "
                Command = ""
                mciSendString(ReturnString, Command, 0, 0)
                Dim ErrInfo As String = Space(65536)
                mciGetErrorString(re, ErrInfo, 65536)
                LastErr = ErrInfo
                InitRecord = False
                Return InitRecord
            End If

            Return InitRecord

        Catch ex As Exception
            LastErr = ex.Message
            InitRecord = False
            Return InitRecord
        End Try
    End Function

    ''' <summary>
    ''' 开始录音
    ''' </summary>
    Public Function StartRecord() As Boolean
        Dim ReturnString As String
        Dim Command As String
        Dim re As Integer
        ' This needs a Recorder alias opened by InitRecord, and with no open alias the command
        ' returns an error code.
        Command = "record Recorder "
        ReturnString = ""
        re = mciSendString(Command, ReturnString, 0, 0)
        ' Any failed record, pause or resume stops and closes the Recorder alias. InitRecord must
        ' run again before recording can continue.
        If re <> 0 Then
            ReturnString = "stop Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            ReturnString = "close Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            Dim ErrInfo As String = Space(65536)
            mciGetErrorString(re, ErrInfo, 65536)
            LastErr = ErrInfo
            StartRecord = False
            Return StartRecord
        Else
            StartRecord = True
            Return StartRecord
        End If
    End Function

    ''' <summary>
    ''' 暂停录音
    ''' </summary>
    Public Function PauseRecord() As Boolean
        Dim ReturnString As String
        Dim Command As String
        Dim re As Integer
        ' On failure this follows the same stop, close and LastErr path as StartRecord, so paused
        ' audio that was not yet saved is discarded.
        Command = "pause Recorder "
        ReturnString = ""
        re = mciSendString(Command, ReturnString, 0, 0)
        If re <> 0 Then
            ReturnString = "stop Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            ReturnString = "close Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            Dim ErrInfo As String = Space(65536)
            mciGetErrorString(re, ErrInfo, 65536)
            LastErr = ErrInfo
            PauseRecord = False
            Return PauseRecord
        Else
            PauseRecord = True
            Return PauseRecord
        End If
    End Function

    ''' <summary>
    ''' 恢复录音
    ''' </summary>
    Public Function ResumeRecord() As Boolean
        Dim ReturnString As String
        Dim Command As String
        Dim re As Integer
        ' On failure this follows the same stop, close and LastErr path as StartRecord.
        Command = "resume Recorder "
        ReturnString = ""
        re = mciSendString(Command, ReturnString, 0, 0)
        If re <> 0 Then
            ReturnString = "stop Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            ReturnString = "close Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            Dim ErrInfo As String = Space(65536)
            mciGetErrorString(re, ErrInfo, 65536)
            LastErr = ErrInfo
            ResumeRecord = False
            Return ResumeRecord
        Else
            ResumeRecord = True
            Return ResumeRecord
        End If
    End Function

    ''' <summary>
    ''' 结束录音
    ''' </summary>
    Public Function EndRecord() As Boolean
        Dim ReturnString As String
        Dim Command As String
        Dim re As Integer
        Dim TempFileName As String
        ' The stored temporary file is reused while it exists. Otherwise a new temporary name has
        ' its extension replaced with .WAV, for example "x.tmp" becomes "x.WAV". An empty file is
        ' then created under that name and remembered for SaveRecord and replay.
        If IO.File.Exists(TempRecordFileName) = True Then
            TempFileName = TempRecordFileName
        Else
            TempFileName = My.Computer.FileSystem.GetTempFileName
            Dim fi As New IO.FileInfo(TempFileName)
            Dim ExtendName As String = fi.Extension
            TempFileName = TempFileName.Substring(0, TempFileName.Length - ExtendName.Length) & ".WAV"
            IO.File.Create(TempFileName).Close()
            TempRecordFileName = TempFileName
        End If
        EndRecord = True
        TempFileName = GetMciFileName(TempFileName)
        ' The wait flag makes the call block until MCI has finished writing the file, so the file
        ' is complete when this returns True.
        Command = "save Recorder " & TempFileName & " wait"
        ReturnString = ""
        re = mciSendString(Command, ReturnString, 0, 0)
        If re <> 0 Then
            ReturnString = "stop Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            ReturnString = "close Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            Dim ErrInfo As String = Space(65536)
            mciGetErrorString(re, ErrInfo, 65536)
            LastErr = ErrInfo
            EndRecord = False
            Return EndRecord
        Else
            ' After a successful save the recorder is stopped and closed as well, so each
            ' recording needs a new InitRecord.
            ReturnString = "stop Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            ReturnString = "close Recorder "
            Command = ""
            mciSendString(ReturnString, Command, 0, 0)
            EndRecord = True
            Return EndRecord
        End If
    End Function

    ''' <summary>
    ''' 保存录音
    ''' </summary>
    Public Function SaveRecord(ByVal FileName As String) As Boolean
        ' The result starts as True and changes only when the copy throws, so a normal return from
        ' the Try means the copy succeeded.
        SaveRecord = True
        Try
            ' File.Copy is called without overwrite, so an existing target file makes this fail
            ' and sets LastErr. SaveRecord copies whatever EndRecord last wrote to the temporary
            ' file.
            IO.File.Copy(TempRecordFileName, FileName)
        Catch ex As Exception
            LastErr = ex.Message
            SaveRecord = False
            Return SaveRecord
        End Try
    End Function
#End Region

#Region "RecReplayMethods"
    ''' <summary>
    ''' 初始化录音回放播放器
    ''' </summary>
    Public Sub RecReplay_InitPlay()

        ' Replay reads the temporary file that EndRecord saved, so EndRecord must run first for
        ' the newest recording to be heard.
        If InitPlay(TempRecordFileName, RecordPlayAlias) = True Then
            RecordPlay_State = StateType.Open
            Return
        End If
        ' A failed open leaves the stream marked Close, and InitPlay has already set LastErr.
        RecordPlay_State = StateType.Close
    End Sub

    ''' <summary>
    ''' 开始播放
    ''' </summary>
    Public Sub RecReplay_StartPlay(ByVal Position As Integer, ByVal SNDLoop As Boolean)
        ' On success the stream is marked Playing and completion polling starts before OnPlayStart
        ' is raised. On failure it is marked Close, because StartPlay has already closed the
        ' alias.
        If StartPlay(RecordPlayAlias, Position, SNDLoop) = True Then
            RecordPlay_State = StateType.Playing
            Timer_RecordPlay.Enabled = True
            RaiseEvent RecReplay_OnPlayStart()
            Return
        End If
        RecordPlay_State = StateType.Close
    End Sub

    ''' <summary>
    '''  暂停播放
    ''' </summary>
    Public Sub RecReplay_PausePlay()
        ' PausePlay returns True unless it throws, so the stream is marked Paused and the event is
        ' raised even when MCI rejected the pause.
        If PausePlay(RecordPlayAlias) = True Then
            RecordPlay_State = StateType.Paused
            RaiseEvent RecReplay_OnPlayPause()
            Return
        End If
    End Sub

    ''' <summary>
    '''  恢复播放
    ''' </summary>
    Public Sub RecReplay_ResumePlay()
        ' Resume is handled the same way: the stream is marked Playing without checking the MCI
        ' result.
        If ResumePlay(RecordPlayAlias) = True Then
            RecordPlay_State = StateType.Playing
            RaiseEvent RecReplay_OnPlayResume()
            Return
        End If
    End Sub

    ''' <summary>
    '''  结束播放
    ''' </summary>
    Public Sub RecReplay_EndPlay()
        ' After stop and close the stream is marked Close, so RecReplay_GetState answers Close
        ' without querying the device. A new RecReplay_InitPlay is needed before playing again.
        If EndPlay(RecordPlayAlias) = True Then
            RecordPlay_State = StateType.Close
            Return
        End If
    End Sub

    ''' <summary>
    ''' 设置音量
    ''' </summary>
    Public Sub RecReplay_SetVolume(ByVal Volume As Integer)
        ' The event is raised whenever SetVolume does not throw, whether or not the device
        ' accepted the volume.
        If SetVolume(RecordPlayAlias, Volume) = True Then
            RaiseEvent RecReplay_OnVolumeChanged()
            Return
        End If
    End Sub

    ''' <summary>
    ''' 设置播放位置
    ''' </summary>
    Public Sub RecReplay_SetPosition(ByVal Position As Integer)
        ' The seek is sent in milliseconds, and the completion event does not mean that the device
        ' reached the position.
        If SetPosition(RecordPlayAlias, Position) = True Then
            RaiseEvent RecReplay_OnSetPositionCompleted()
            Return
        End If
    End Sub

    ''' <summary>
    ''' 获取总长度
    ''' </summary>
    Public Function RecReplay_GetLength() As Integer
        ' This returns the length in milliseconds, or -1 when the alias is not open or the reply
        ' is not numeric.
        Return GetLength(RecordPlayAlias)
    End Function

    ''' <summary>
    ''' 获取当前位置
    ''' </summary>
    Public Function RecReplay_GetPosition() As Integer
        Return GetPosition(RecordPlayAlias)
    End Function

    ''' <summary>
    ''' 获取状态
    ''' </summary>
    Public Function RecReplay_GetState() As StateType
        ' Open and Close come from the stored field without an MCI query. Once started, the device
        ' mode is mapped onto the enum. Because GetState returns exactly one of the four strings,
        ' one of the four cases always returns.
        If RecordPlay_State = StateType.Open Or RecordPlay_State = StateType.Close Then Return RecordPlay_State

        Select Case GetState(RecordPlayAlias)
            Case "stopped" : Return StateType.Stopped
            Case "playing" : Return StateType.Playing
            Case "Paused" : Return StateType.Paused
            Case "unkown" : Return StateType.Unkown
        End Select
    End Function
#End Region

#Region "AudioMethods"
    ''' <summary>
    ''' 初始化音乐播放器
    ''' </summary>
    Public Sub Audio_InitPlay(ByVal FileName As String)
        ' This works like RecReplay_InitPlay, but the caller chooses the file. Success marks the
        ' music player Open and failure marks it Close.
        If InitPlay(FileName, AudioPlayAlias) = True Then
            AudioPlay_State = StateType.Open
            Return
        End If
        AudioPlay_State = StateType.Close
    End Sub

    ''' <summary>
    ''' 开始播放
    ''' </summary>
    Public Sub Audio_StartPlay(ByVal Position As Integer, ByVal SNDLoop As Boolean)
        ' On success the music player is marked Playing and its 100 ms completion timer starts. On
        ' failure it is marked Close, because StartPlay has already closed the alias.
        If StartPlay(AudioPlayAlias, Position, SNDLoop) = True Then
            AudioPlay_State = StateType.Playing
            Timer_AudioPlay.Enabled = True
            RaiseEvent Audio_OnPlayStart()
            Return
        End If
        AudioPlay_State = StateType.Close
    End Sub

    ''' <summary>
    '''  暂停播放
    ''' </summary>
    Public Sub Audio_PausePlay()
        ' The stream is marked Paused whenever PausePlay does not throw.
        If PausePlay(AudioPlayAlias) = True Then
            AudioPlay_State = StateType.Paused
            RaiseEvent Audio_OnPlayPause()
            Return
        End If
    End Sub

    ''' <summary>
    '''  恢复播放
    ''' </summary>
    Public Sub Audio_ResumePlay()
        If ResumePlay(AudioPlayAlias) = True Then
            AudioPlay_State = StateType.Playing
            RaiseEvent Audio_OnPlayResume()
            Return
        End If
    End Sub

    ''' <summary>
    '''  结束播放
    ''' </summary>
    Public Sub Audio_EndPlay()
        ' After stop and close the music player is marked Close, and Audio_InitPlay must run again
        ' before it can play.
        If EndPlay(AudioPlayAlias) = True Then
            AudioPlay_State = StateType.Close
            Return
        End If
    End Sub

    ''' <summary>
    ''' 设置音量
    ''' </summary>
    Public Sub Audio_SetVolume(ByVal Volume As Integer)
        ' The volume is multiplied by ten inside SetVolume before it is sent.
        If SetVolume(AudioPlayAlias, Volume) = True Then
            RaiseEvent Audio_OnVolumeChanged()
            Return
        End If
    End Sub

    ''' <summary>
    ''' 设置播放位置
    ''' </summary>
    Public Sub Audio_SetPosition(ByVal Position As Integer)
        If SetPosition(AudioPlayAlias, Position) = True Then
            RaiseEvent Audio_OnSetPositionCompleted()
            Return
        End If
    End Sub

    ''' <summary>
    ''' 获取总长度
    ''' </summary>
    Public Function Audio_GetLength() As Integer
        ' This returns the length in milliseconds, or -1.
        Return GetLength(AudioPlayAlias)
    End Function

    ''' <summary>
    ''' 获取当前位置
    ''' </summary>
    Public Function Audio_GetPosition() As Integer
        Return GetPosition(AudioPlayAlias)
    End Function

    ''' <summary>
    ''' 获取状态
    ''' </summary>
    Public Function Audio_GetState() As StateType
        ' Open and Close come from the field, and any other stored state is replaced by the
        ' device's reported mode.
        If AudioPlay_State = StateType.Open Or AudioPlay_State = StateType.Close Then Return AudioPlay_State

        Select Case GetState(AudioPlayAlias)
            Case "stopped" : Return StateType.Stopped
            Case "playing" : Return StateType.Playing
            Case "Paused" : Return StateType.Paused
            Case "unkown" : Return StateType.Unkown
        End Select
    End Function
#End Region

#Region "BgAudioMethods"
    ''' <summary>
    ''' 初始化背景音乐播放器
    ''' </summary>
    Public Sub BgAudio_InitPlay(ByVal FileName As String)
        ' This works like Audio_InitPlay but uses the background alias, so both files can be open
        ' and playing at the same time.
        If InitPlay(FileName, BgAudioPlayAlias) = True Then
            BgAudioPlay_State = StateType.Open
            Return
        End If
        BgAudioPlay_State = StateType.Close
    End Sub

    ''' <summary>
    ''' 开始播放
    ''' </summary>
    Public Sub BgAudio_StartPlay(ByVal Position As Integer, ByVal SNDLoop As Boolean)
        ' On success the background player is marked Playing and its own completion timer starts.
        ' On failure it is marked Close.
        If StartPlay(BgAudioPlayAlias, Position, SNDLoop) = True Then
            BgAudioPlay_State = StateType.Playing
            Timer_BgAudioPlay.Enabled = True
            RaiseEvent BgAudio_OnPlayStart()
            Return
        End If
        BgAudioPlay_State = StateType.Close
    End Sub

    ''' <summary>
    '''  暂停播放
    ''' </summary>
    Public Sub BgAudio_PausePlay()
        ' The stream is marked Paused whenever PausePlay does not throw.
        If PausePlay(BgAudioPlayAlias) = True Then
            BgAudioPlay_State = StateType.Paused
            RaiseEvent BgAudio_OnPlayPause()
            Return
        End If
    End Sub

    ''' <summary>
    '''  恢复播放
    ''' </summary>
    Public Sub BgAudio_ResumePlay()
        If ResumePlay(BgAudioPlayAlias) = True Then
            BgAudioPlay_State = StateType.Playing
            RaiseEvent BgAudio_OnPlayResume()
            Return
        End If
    End Sub

    ''' <summary>
    '''  结束播放
    ''' </summary>
    Public Sub BgAudio_EndPlay()
        ' After stop and close the background player is marked Close and must be initialised
        ' again.
        If EndPlay(BgAudioPlayAlias) = True Then
            BgAudioPlay_State = StateType.Close
            Return
        End If
    End Sub

    ''' <summary>
    ''' 设置音量
    ''' </summary>
    Public Sub BgAudio_SetVolume(ByVal Volume As Integer)
        ' The volume is scaled by ten inside SetVolume, and the event is raised whenever no
        ' exception occurs.
        If SetVolume(BgAudioPlayAlias, Volume) = True Then
            RaiseEvent BgAudio_OnVolumeChanged()
            Return
        End If
    End Sub

    ''' <summary>
    ''' 设置播放位置
    ''' </summary>
    Public Sub BgAudio_SetPosition(ByVal Position As Integer)
        If SetPosition(BgAudioPlayAlias, Position) = True Then
            RaiseEvent BgAudio_OnSetPositionCompleted()
            Return
        End If
    End Sub

    ''' <summary>
    ''' 获取总长度
    ''' </summary>
    Public Function BgAudio_GetLength() As Integer
        ' This returns the length in milliseconds, or -1.
        Return GetLength(BgAudioPlayAlias)
    End Function

    ''' <summary>
    ''' 获取当前位置
    ''' </summary>
    Public Function BgAudio_GetPosition() As Integer
        Return GetPosition(BgAudioPlayAlias)
    End Function

    ''' <summary>
    '''获取状态
    ''' </summary>
    Public Function BgAudio_GetState() As StateType
        ' This is the same mapping as the other GetState wrappers, applied to the background
        ' alias.
        If BgAudioPlay_State = StateType.Open Or BgAudioPlay_State = StateType.Close Then Return BgAudioPlay_State

        Select Case GetState(BgAudioPlayAlias)
            Case "stopped" : Return StateType.Stopped
            Case "playing" : Return StateType.Playing
            Case "Paused" : Return StateType.Paused
            Case "unkown" : Return StateType.Unkown
        End Select
    End Function


#End Region

#Region "New"
    Public Sub New()
        Try

            ' GetTempFileName creates a .tmp file, which is deleted here. A .WAV file with the
            ' same base name is then created empty, so that EndRecord finds an existing file to
            ' save into.
            Dim TempFileName As String = My.Computer.FileSystem.GetTempFileName
            IO.File.Delete(TempFileName)
            Dim fi As New IO.FileInfo(TempFileName)
            Dim ExtendName As String = fi.Extension
            TempFileName = TempFileName.Substring(0, TempFileName.Length - ExtendName.Length) & ".WAV"
            IO.File.Create(TempFileName).Close()
            TempRecordFileName = TempFileName
        Catch ex As Exception
            ' If the temporary file cannot be made, the name falls back to temp.wav in the program
            ' folder without creating it. EndRecord then makes a fresh temporary file when this
            ' one does not exist.
            TempRecordFileName = Application.StartupPath & "\temp.wav"
        End Try

        ' Each timer polls every 100 ms once enabled. They are only wired up here, and each one
        ' starts when its StartPlay wrapper succeeds.
        AddHandler Timer_RecordPlay.Tick, AddressOf Timer_RecordPlay_Tick
        Timer_RecordPlay.Interval = 100

        AddHandler Timer_AudioPlay.Tick, AddressOf Timer_AudioPlay_Tick
        Timer_AudioPlay.Interval = 100

        AddHandler Timer_BgAudioPlay.Tick, AddressOf Timer_BgAudioPlay_Tick
        Timer_BgAudioPlay.Interval = 100
    End Sub
#End Region
End Class
