' Stand-in for winmm.dll's MCI string interface (mciSendString, mciGetErrorString), which this machine lacks.
' No sound device: a clip "plays" for the time its MP3 frames last; "play ... notify" posts MM_MCINOTIFY to the
' callback window when that time is up, or at once when the clip is stopped, as MCI does.

Public Module winmm
    Private Const MM_MCINOTIFY As Integer = &H3B9
    Private Const MCI_NOTIFY_SUCCESSFUL As Integer = 1
    Private Const MCI_NOTIFY_ABORTED As Integer = 4
    Private Const MCIERR_UNRECOGNIZED_COMMAND As Integer = 261
    Private Const MCIERR_INVALID_DEVICE_NAME As Integer = 263
    Private Const MCIERR_FILE_NOT_FOUND As Integer = 275
    Private Const MCIERR_DUPLICATE_ALIAS As Integer = 289
    Private Const MCIERR_INVALID_FILE As Integer = 296

    Private Class Clip
        Public Mode As String = "stopped"
        Public Length As Double         ' ms
        Public Played As Double         ' ms before the current run
        Public Started As DateTime
        Public Callback As IntPtr
        Public Timer As Threading.Timer
    End Class

    Private ReadOnly _clips As New Dictionary(Of String, Clip)(StringComparer.OrdinalIgnoreCase)

    Public Function mciSendString(ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As IntPtr) As Integer
        Dim words As String() = lpstrCommand.Trim().Split(" "c)
        Dim verb As String = words(0).ToLower()
        SyncLock _clips
            If verb = "open" Then
                Dim q As Integer = lpstrCommand.IndexOf(""""c)
                Dim file As String = lpstrCommand.Substring(q + 1, lpstrCommand.IndexOf(""""c, q + 1) - q - 1)
                Dim name As String = words(words.Length - 1)
                ' The alias is the command's last word, so an open with no alias clause is stored
                ' under whatever word ends it, where MCI names the device after the file.
                If _clips.ContainsKey(name) Then Return MCIERR_DUPLICATE_ALIAS
                If Not IO.File.Exists(file) Then Return MCIERR_FILE_NOT_FOUND
                Dim c As New Clip
                c.Length = Mp3Milliseconds(IO.File.ReadAllBytes(file))
                If c.Length <= 0 Then Return MCIERR_INVALID_FILE
                _clips(name) = c
                Return 0
            End If
            If words.Length < 2 OrElse Not _clips.ContainsKey(words(1)) Then Return MCIERR_INVALID_DEVICE_NAME
            Dim clp As Clip = _clips(words(1))
            Select Case verb
                Case "play"
                    ' Play always starts over from the beginning here, and from/to are ignored,
                    ' whereas MCI plays from the current position unless from is given.
                    clp.Callback = If(lpstrCommand.ToLower().Contains(" notify"), hwndCallback, IntPtr.Zero)
                    clp.Played = 0
                    Run(clp)
                Case "pause"
                    If clp.Mode = "playing" Then
                        clp.Timer.Dispose()
                        clp.Played += (DateTime.Now - clp.Started).TotalMilliseconds
                        clp.Mode = "paused"
                    End If
                Case "resume"
                    If clp.Mode = "paused" Then Run(clp)
                Case "stop"
                    If clp.Mode <> "stopped" Then Finish(clp, MCI_NOTIFY_ABORTED)
                Case "close"
                    If clp.Timer IsNot Nothing Then clp.Timer.Dispose()
                    _clips.Remove(words(1))
                Case "status"
                    ' The mode is written whatever item is asked for, unlike MCI, which also
                    ' answers position, length and other items.
                    WriteBack(clp.Mode, lpstrReturnString, uReturnLength)
                Case Else
                    ' Other verbs such as seek or setaudio give MCIERR_UNRECOGNIZED_COMMAND here,
                    ' though MCI supports them.
                    Return MCIERR_UNRECOGNIZED_COMMAND
            End Select
        End SyncLock
        Return 0
    End Function

    Public Function mciGetErrorString(ByVal dwError As Integer, ByVal lpstrBuffer As String, ByVal uLength As Integer) As Integer
        Dim text As String
        Select Case dwError
            Case MCIERR_UNRECOGNIZED_COMMAND : text = "The specified command is not recognized by MCI."
            Case MCIERR_INVALID_DEVICE_NAME : text = "The specified device is not open or is not recognized by MCI."
            Case MCIERR_FILE_NOT_FOUND : text = "Cannot find the specified file. Make sure the path and filename are correct."
            Case MCIERR_DUPLICATE_ALIAS : text = "The specified alias is already being used in this application. Use a unique alias."
            Case MCIERR_INVALID_FILE : text = "The specified file cannot be played on the specified MCI device. The file may be corrupt, or not in the correct format."
            ' Only these five codes have text here; MCI's own function knows many more.
            Case Else : Return 0
        End Select
        WriteBack(text, lpstrBuffer, uLength)
        Return 1
    End Function

    Private Sub Run(ByVal c As Clip)
        c.Mode = "playing"
        c.Started = DateTime.Now
        c.Timer = New Threading.Timer(Sub(o) Ended(c), Nothing, CInt(Math.Max(0, c.Length - c.Played)), Threading.Timeout.Infinite)
    End Sub

    Private Sub Ended(ByVal c As Clip)
        SyncLock _clips
            If c.Mode = "playing" Then Finish(c, MCI_NOTIFY_SUCCESSFUL)
        End SyncLock
    End Sub

    Private Sub Finish(ByVal c As Clip, ByVal flag As Integer)
        c.Timer.Dispose()
        c.Mode = "stopped"
        If c.Callback <> IntPtr.Zero Then user32.PostMessage(c.Callback, MM_MCINOTIFY, New IntPtr(flag), IntPtr.Zero)
        c.Callback = IntPtr.Zero
    End Sub

    ' Length of an MPEG audio layer III stream: the samples of its frames over the sample rate; 0 when none is found.
    Private Function Mp3Milliseconds(ByVal b As Byte()) As Double
        Dim rates1 As Integer() = {0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320}
        Dim rates2 As Integer() = {0, 8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160}
        Dim hz As Integer() = {44100, 48000, 32000}
        Dim i As Integer = 0
        Dim ms As Double = 0
        If b.Length > 10 AndAlso b(0) = 73 AndAlso b(1) = 68 AndAlso b(2) = 51 Then i = 10 + ((CInt(b(6)) << 21) Or (CInt(b(7)) << 14) Or (CInt(b(8)) << 7) Or b(9))
        Do While i + 4 <= b.Length
            Dim ver As Integer = (b(i + 1) >> 3) And 3      ' 3 = MPEG 1, 2 = MPEG 2, 0 = MPEG 2.5
            Dim rate As Integer = b(i + 2) >> 4
            Dim sr As Integer = (b(i + 2) >> 2) And 3
            If b(i) <> 255 OrElse (b(i + 1) And &HE6) <> &HE2 OrElse ver = 1 OrElse rate = 0 OrElse rate = 15 OrElse sr = 3 Then
                i += 1
                Continue Do
            End If
            Dim freq As Integer = hz(sr) >> If(ver = 3, 0, If(ver = 2, 1, 2))
            Dim kbps As Integer = If(ver = 3, rates1(rate), rates2(rate))
            Dim samples As Integer = If(ver = 3, 1152, 576)
            ms += samples * 1000.0 / freq
            i += (samples \ 8) * kbps * 1000 \ freq + ((b(i + 2) >> 1) And 1)
        Loop
        Return ms
    End Function
End Module
