''' <summary>
''' mp3
''' </summary>
Public Class ClsMp3Player

#Region "API Declarations"


#End Region

#Region "Interface"

    ''' <summary>
    ''' Message from the most recent failure, either the missing-file check or mciGetErrorString; a
    ''' later success does not clear it.
    ''' </summary>
    Public LastErr As String

    Public Const R_OK As String = "OK"
    Public Const R_Error As String = "ERROR"

    ''' <summary>
    ''' The window message MCI posts to the window given with "notify"; MCI_NOTIFY_SUCCESSFUL is its
    ''' wParam when playback ran to completion.
    ''' </summary>
    Public Const MM_MCINOTIFY As Integer = &H3B9
    Public Const MCI_NOTIFY_SUCCESSFUL As Integer = &H1

    Private _mp3path As String = ""
    Private _playeralias As String = ""

    Private _msgfilter As MCIMessageFilter
    ''' <summary>
    ''' Used here only for its window handle, which serves as the target for MCI notifications; this
    ''' class never shows the form.
    ''' </summary>
    Private _msgform As New Form

    Public Delegate Sub DG_D_OnEnd()

    ''' <summary>
    ''' Creates a GUID alias lazily and reuses it until Mp3Stop or the end-of-play filter resets it
    ''' to "", so each open after that gets a fresh device name and separate players never share
    ''' one.
    ''' </summary>
    Private Function GenPlayerAlias() As String
        If _playeralias = "" Then
            _playeralias = Guid.NewGuid.ToString()
        End If
        Return _playeralias
    End Function

    Private Function GetMp3Path() As String
        ' The quotes keep a path containing spaces as one MCI argument, e.g. open "C:\a b.mp3"
        ' Alias <guid>.
        Return """" & _mp3path & """"
    End Function

    Public Function Mp3LastError() As String
        Return LastErr
    End Function

    ''' <summary>
    ''' Opens the file under the alias, then starts play with notify. It returns R_OK, or R_Error
    ''' with LastErr set.
    ''' </summary>
    Public Function Mp3Play() As String

        If Not System.IO.File.Exists(_mp3path) Then
            LastErr = "file not exist"
            Return R_Error
        End If

        Dim Re As Integer
        Dim S As String
        Dim Command As String

        Command = "open " & GetMp3Path() & " Alias " & GenPlayerAlias()
        S = ""


        Re = mciSendString(Command, S, 0, 0)      'to open the file one

        ' A failed open is followed by stop and close on the alias, with their results ignored, so
        ' no half-opened device is left behind; the code is then turned into text for LastErr.
        If Re <> 0 Then
            Command = "stop " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0) 'to stop the file one

            Command = "close " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0) 'close the file one

            Dim w As String = Space(65536)
            mciGetErrorString(Re, w, 65536)
            LastErr = w
            Return R_Error
        End If

        Command = "play " & GenPlayerAlias() & " notify"
        S = ""
        ' Passing the form's handle makes MCI post MM_MCINOTIFY there when play ends, and
        ' MCIMessageFilter catches that message.
        Re = mciSendString(Command, S, 0, _msgform.Handle)


        If Re <> 0 Then
            Command = "stop " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Command = "close " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Dim w As String = Space(65536)
            mciGetErrorString(Re, w, 65536)
            LastErr = w
            Return R_Error
        End If

        Return R_OK

    End Function

    'this function to stop play .
    Public Function Mp3Stop() As String

        Dim Re As Integer
        Dim S As String
        Dim Command As String

        Command = "stop " & GenPlayerAlias()
        S = ""
        Re = mciSendString(Command, S, 0, 0)
        ' This error path closes the device but leaves _playeralias set, so the next command
        ' reuses the old GUID.
        If Re <> 0 Then
            Command = "stop " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Command = "close " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Dim w As String = Space(65536)
            mciGetErrorString(Re, w, 65536)
            LastErr = w
            Return R_Error
        End If

        Command = "close " & GenPlayerAlias()
        S = ""
        Re = mciSendString(Command, S, 0, 0)  'to close one


        If Re <> 0 Then
            Command = "stop " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Command = "close " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Dim w As String = Space(65536)
            mciGetErrorString(Re, w, 65536)
            LastErr = w
            Return R_Error
        End If

        ' Clearing the alias makes the next Mp3Play open the file again under a new name.
        _playeralias = ""

        ' Pumps queued messages; a notification from the interrupted play carries a wParam other
        ' than MCI_NOTIFY_SUCCESSFUL, so the filter ignores it and OnEnd does not fire.
        System.Threading.Thread.Sleep(5)
        Application.DoEvents()

        Return R_OK

    End Function

    'this function is to suspend play
    Public Function Mp3Pause() As String

        Dim Re As Integer
        Dim S As String
        Dim Command As String

        Command = "pause " & GenPlayerAlias()
        S = ""
        Re = mciSendString(Command, S, 0, 0) 'to Pause one

        ' A failed pause closes the device, so playback ends and only Mp3Play can start it again.
        If Re <> 0 Then
            Command = "stop " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Command = "close " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Dim w As String = Space(65536)
            mciGetErrorString(Re, w, 65536)
            LastErr = w
            Return R_Error
        End If

        Return R_OK

    End Function
    'this function is resume from suspend play
    Public Function Mp3Resume() As String

        Dim Re As Integer
        Dim S As String
        Dim Command As String

        Command = "resume " & GenPlayerAlias()
        S = ""
        Re = mciSendString(Command, S, 0, 0) 'to resume from suspend play

        ' As with pause, a failed resume stops and closes the device.
        If Re <> 0 Then
            Command = "stop " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Command = "close " & GenPlayerAlias()
            S = ""
            mciSendString(Command, S, 0, 0)

            Dim w As String = Space(65536)
            mciGetErrorString(Re, w, 65536)
            LastErr = w
            Return R_Error
        End If

        Return R_OK

    End Function

    '/*this is get status ,It returns one of:
    '     "stopped"    ,
    '     "playing"    ,
    '     "Paused"     ,
    '     "unkown"
    '*/
    Public Function Mp3Status() As String

        Dim Re As Integer
        Dim M As String
        Dim S As String

        ' Padded buffer that MCI fills with the mode word; the return code is not checked, so with
        ' no open device M stays blank and the result is "unkown".
        M = Space(255)
        S = "status " & GenPlayerAlias() & " mode"

        Re = mciSendString(S, M, 255, 0)


        ' "stopped" and "playing" are seven letters but "paused" is six, so it needs the second,
        ' shorter comparison.
        Select Case M.Substring(0, 7)
            Case "stopped"
                Return "stopped"
            Case "playing"
                Return "playing"   'to play music now
            Case Else
                If M.Substring(0, 6) = "paused" Then  'if it was suspend play(pause one)
                    Return "Paused"
                Else
                    Return "unkown"
                End If
        End Select

    End Function
#End Region


    ''' <summary>
    ''' Registered application-wide by the constructor, it sees each message on this thread's
    ''' message loop before dispatch; returning True consumes the matching notification.
    ''' </summary>
    Private Class MCIMessageFilter
        Implements IMessageFilter

        Private _dg As DG_D_OnEnd
        Private _parent As ClsMp3Player

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' Only this player's window, and only a clip that played to its end; its device is closed.
            If m.Msg = MM_MCINOTIFY AndAlso m.HWnd = _parent._msgform.Handle AndAlso m.WParam.ToInt32() = MCI_NOTIFY_SUCCESSFUL Then
                mciSendString("close " & _parent._playeralias, "", 0, 0)
                _parent._playeralias = ""
                ' Runs on the UI thread after the alias is cleared, so the callback can call
                ' Mp3Play to start again under a new alias.
                _dg.Invoke()
                Return True
            End If
            Return False
        End Function

        Public Sub New(ByRef parent As ClsMp3Player, ByVal dg As DG_D_OnEnd)
            _dg = dg
            _parent = parent
        End Sub
    End Class

    ''' <summary>
    ''' Notifications arrive only while an Application message loop runs on the thread that created
    ''' this instance, because both the filter and _msgform belong to that thread.
    ''' </summary>
    Public Sub New(ByVal mp3path As String, ByVal OnEnd_DG As DG_D_OnEnd)
        _msgfilter = New MCIMessageFilter(Me, OnEnd_DG)
        Application.AddMessageFilter(_msgfilter)
        _mp3path = mp3path
    End Sub
End Class
