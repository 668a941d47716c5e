' Reads the text of RchText aloud through one of two voice paths chosen by g_VoiceReaderflag. A
' value of 0 uses the local engine: g_PE picks and highlights a passage, and TTSSpeakString speaks
' the InitReading form of it. Any other value uses VoiceTotal.Speakstring, which takes a passage
' and an index string built by g_PE.nowStr. The read, previous, next, pause, resume and stop
' handlers share the flags isReading, m_bSpeaking, m_bPaused, bIsOperation, bIsManMadeEnd and
' bneterror, and they switch the buttons between OperationBtnState (reading) and StopBtnState
' (idle). When speech ends, VoiceTotal_VoiceEnded either closes the reading through ManMadeEnd or
' fetches and speaks the next passage, so reading continues passage by passage until a stop is
' requested or the text runs out, while VoiceTotal_HighLightSpokenWord maps each spoken offset
' back onto the text.
Imports System.ComponentModel
Imports System.IO
Imports OpenNLP.Tools.Parser
Imports OpenNLP.Tools.Util

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a reading from the caret. Any exception in the body is caught and ignored, so a
    ''' failure leaves isReading True and the other flags as reset at the top.
    ''' </summary>
    Public Sub PicRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicRead.Click

        isReading = True
        m_bPaused = False
        m_bHotkeyread = False
        bneterror = False
        RchText.Focus()
        bIsManMadeEnd = False
        Dim iStart As Long = Me.RchText.SelectionStart
        nocomboread = 1
        Dim strNow As String, strIndex As String

        Try
            ' A caret at the very end leaves no text after it: with 250 characters and
            ' SelectionStart 250, the reading restarts at 0.
            If RchText.SelectionStart = Len(RchText.Text) Then
                iStart = 0
            End If
            ' Right(text, Length - SelectionStart) is the text from the caret onward, measured
            ' from SelectionStart rather than iStart. If IsStringUnreadable reports True for it,
            ' the whole text is read from the start.
            If CLSTestPrepare.IsStringUnreadable(Microsoft.VisualBasic.Right(RchText.Text, RchText.Text.Length - RchText.SelectionStart)) Then
                iStart = 0
            End If
            g_PE.ClearHighlight(RchText)
            Select Case g_strReadBy
                Case "sentence"

                Case "paragraph"

            End Select

            Application.DoEvents()
            ' Both calls use "Backward". The first, with True, gives the passage to speak, and the
            ' second, with False, starts from g_PE.m_EndPos as it stands after the first call, so
            ' the two calls keep this order.
            strNow = g_PE.nowStr(Me.RchText, iStart, "Backward", True)
            strIndex = g_PE.nowStr(Me.RchText, g_PE.m_EndPos, "Backward", False)

            ' VoiceTotal.firstflag is set True before every new online passage started from a
            ' button, here and in the previous, next and resume handlers.
            My.Forms.frmsystem.VoiceTotal.firstflag = True
            g_oldreader = g_nSpeed
            g_oldreader = g_wReader
            ' Speech still running is stopped first. PicStop_Click sets isReading to False and
            ' bIsManMadeEnd to True, so both are set again for the new reading.
            If m_bSpeaking Then
                Call PicStop_Click(sender, e)
                Application.DoEvents()
                isReading = True
                bIsManMadeEnd = False
            End If
            ' Only the value 0 selects the local engine, and every other value takes the online
            ' branch.
            If g_VoiceReaderflag = 0 Then
                Call OperationBtnState()
                ' For the local voice, the passage comes from NowPassage, replacing the nowStr result
                ' above. strIndex is used only by the online voice.
                strNow = g_PE.NowPassage(Me.RchText, iStart)
                ' The highlight is painted and the UI pumped before TTSSpeakString, so the passage
                ' is marked when speech begins.
                g_PE.PaintHighlight(Me.RchText)
                Application.DoEvents()
                My.Forms.frmsystem.TTSSpeakString(g_PE.InitReading(strNow))
            Else
                ' Audio files that VoiceTotal kept from the last reading are cleared before a new
                ' online passage is requested.
                My.Forms.frmsystem.VoiceTotal.clearAllaudiofiles()
                ' An empty passage speaks nothing and leaves the buttons as they are. A reading
                ' that ended within Speakstring (a network error) is left idle.
                If strNow <> "" Then
                    m_bSpeaking = True
                    My.Forms.frmsystem.VoiceTotal.Speakstring(Trim(strNow), Trim(strIndex), g_wReader, g_nSpeed)
                    If m_bSpeaking Then Call OperationBtnState()
                End If
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Puts the buttons into the reading state that OperationBtnState uses for the local voice,
    ''' without touching Picprev, PicNext or any reading flag, and it also disables GTrackBar1.
    ''' </summary>
    Public Sub startread()
        Me.PicStop.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_stop01.png")
        Me.PicStop.Enabled = True
        Me.PicRead.Visible = False
        Me.PicResume.Visible = False
        Me.PicPause.Visible = True
        Me.Picmp3.Enabled = False
        Me.RchText.ReadOnly = True
        Me.Panel44.Enabled = False
        Me.Panel46.Enabled = False
        Me.picsetting.Enabled = False
        Me.PicA.Enabled = False
        Me.PicR.Enabled = False
        Me.Picmp3.Enabled = False
        Me.Panel33.Enabled = False
        Me.GTrackBar1.Enabled = False

    End Sub

    ''' <summary>
    ''' picwait is hidden before OperationBtnState runs, because its online branch enables Picprev
    ''' and PicNext only while picwait is not visible. In the reverse order, the buttons would stay
    ''' gray after the voice starts.
    ''' </summary>
    Public Sub VoiceTotal_VoiceStarted()
        Me.picwait.Visible = False
        Call OperationBtnState()
    End Sub

    Private Sub Picprev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Picprev.Click
        ' With On Error Resume Next, a failing step is skipped and the rest of the handler still
        ' runs.
        On Error Resume Next
        If g_VoiceReaderflag = 0 Then
            Me.RchText.Focus()
            ' The caret is captured before ForceEnd and ClearHighlight run, and the previous passage
            ' is located from it.
            Dim iSplStart As Long = Me.RchText.SelectionStart
            ' ForceEnd halts any running speech and, through ManMadeEnd, ends in StopBtnState, so
            ' OperationBtnState then puts the buttons back into the reading state before the
            ' previous passage is located.
            ForceEnd()
            OperationBtnState()
            Dim strPrev As String
            g_PE.ClearHighlight(Me.RchText)
            strPrev = g_PE.PrevPassage(Me.RchText, iSplStart)
            ' A blank or whitespace-only passage means there is nothing before the caret to read,
            ' so the window returns to idle.
            If Trim(strPrev) <> "" Then
                g_PE.PaintHighlight(Me.RchText)
                Application.DoEvents()
                My.Forms.frmsystem.TTSSpeakString(g_PE.InitReading(strPrev))
                isReading = True
            Else
                Call StopBtnState()
            End If
        Else
            Me.RchText.Focus()
            Dim iSplStart As Long = Me.RchText.SelectionStart
            ForceEnd()
            OperationBtnState()
            Dim strPrev As String
            g_PE.ClearHighlight(Me.RchText)
            strPrev = g_PE.PrevPassage(Me.RchText, iSplStart)
            ' strIndex starts from g_PE.m_EndPos as it stands after PrevPassage.
            Dim strIndex As String = g_PE.nowStr(Me.RchText, g_PE.m_EndPos, "Backward", False)
            If Trim(strPrev) <> "" Then
                g_PE.PaintHighlight(Me.RchText)
                Application.DoEvents()
                My.Forms.frmsystem.VoiceTotal.firstflag = True
                g_oldreader = g_nSpeed
                g_oldreader = g_wReader
                ' Unlike PicRead_Click, this path does not clear VoiceTotal's audio files before
                ' speaking.
                My.Forms.frmsystem.VoiceTotal.Speakstring(Trim(strPrev), Trim(strIndex), g_wReader, g_nSpeed)
                isReading = True
            Else
                Call StopBtnState()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Picprev_Click, but uses NextPassage to move forward from the caret. With On Error
    ''' Resume Next, failing steps are skipped.
    ''' </summary>
    Private Sub PicNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicNext.Click
        On Error Resume Next
        If g_VoiceReaderflag = 0 Then
            Me.RchText.Focus()
            Dim iSplStart As Long = Me.RchText.SelectionStart
            ForceEnd()
            OperationBtnState()
            Dim strNext As String
            g_PE.ClearHighlight(Me.RchText)
            strNext = g_PE.NextPassage(Me.RchText, iSplStart)
            If Trim(strNext) <> "" Then
                g_PE.PaintHighlight(Me.RchText)
                Application.DoEvents()
                My.Forms.frmsystem.TTSSpeakString(g_PE.InitReading(strNext))
                isReading = True
            Else
                Call StopBtnState()
            End If
        Else
            Me.RchText.Focus()
            Dim iSplStart As Long = Me.RchText.SelectionStart
            ForceEnd()
            OperationBtnState()
            Dim strNext As String
            g_PE.ClearHighlight(Me.RchText)
            ' NextPassage works from the caret captured before ForceEnd and ClearHighlight run.
            strNext = g_PE.NextPassage(Me.RchText, iSplStart)
            ' strIndex starts from g_PE.m_EndPos as it stands after NextPassage.
            Dim strIndex As String = g_PE.nowStr(Me.RchText, g_PE.m_EndPos, "Backward", False)
            ' An empty next passage means the end of the text has been reached, so StopBtnState
            ' ends the reading.
            If Trim(strNext) <> "" Then
                g_PE.PaintHighlight(Me.RchText)
                Application.DoEvents()
                My.Forms.frmsystem.VoiceTotal.firstflag = True
                g_oldreader = g_nSpeed
                g_oldreader = g_wReader
                If g_VoiceReaderflag = 0 Then
                    My.Forms.frmsystem.TTSSpeakString(g_PE.InitReading(strNext))
                Else
                    My.Forms.frmsystem.VoiceTotal.Speakstring(Trim(strNext), Trim(strIndex), g_wReader, g_nSpeed)
                End If
                isReading = True
            Else
                Call StopBtnState()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the reading as ended by the user through bIsManMadeEnd, which VoiceTotal_VoiceEnded
    ''' and ForceEnd check to end the reading instead of continuing to the next passage.
    ''' </summary>
    Public Sub PicStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicStop.Click
        If g_VoiceReaderflag = 0 Then
            isReading = False
            bIsManMadeEnd = True
            m_bSpeaking = False

            ' A paused local engine is resumed before TTSStop is called. The local branch leaves
            ' the buttons as they are, and only the online branch calls StopBtnState here.
            If Not My.Forms.frmsystem.VoiceLocal Is Nothing Then
                If m_bPaused Then
                    My.Forms.frmsystem.VoiceLocal.TTSResume()
                End If
                m_bPaused = False
                My.Forms.frmsystem.VoiceLocal.TTSResume()
                My.Forms.frmsystem.VoiceLocal.TTSStop()
            End If
        Else
            isReading = False
            bIsManMadeEnd = True
            bneterror = False

            m_bSpeaking = False
            bneterror = False
            If Not My.Forms.frmsystem.VoiceTotal Is Nothing Then
                If m_bPaused Then
                End If
                ' m_bPaused is cleared before StopBtnState, so StopBtnState disables the stop
                ' button and shows its gray image.
                m_bPaused = False
                g_PE.ClearHighlight(Me.RchText)
                My.Forms.frmsystem.VoiceTotal_VoiceStop("")
            End If
            Call StopBtnState()
        End If

    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsToolStripMenuItem.Click
        My.Forms.frmminisettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Leaves the main window for the floating bar. If the text has changed, the user is asked to
    ''' save first: Yes saves, Cancel stays here, and No discards the changes.
    ''' </summary>
    Public Sub PictureBox11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox11.Click

        Try


            If bIsTextChanged Then
                Dim nResult As Integer
                nResult = MsgBox("Do you need save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")

                Select Case nResult
                    Case MsgBoxResult.Yes
                        Try
                            ' The extension is lowercased, so "Notes.RTF" gives ".rtf" and goes to
                            ' SaveFile. A file with no name, the InitText.txt file under
                            ' g_AppPath, or any other extension goes to SaveAsFile instead.
                            Dim str As String = LCase(Path.GetExtension(m_Currentfile))
                            If m_Currentfile <> "" And m_Currentfile <> g_AppPath & "\InitText.txt" And (str = ".txt" Or str = ".rtf") Then
                                SaveFile()
                            ElseIf m_Currentfile = g_AppPath & "\InitText.txt" Then
                                SaveAsFile()
                            Else
                                SaveAsFile()
                            End If
                        Catch ex As Exception

                        End Try
                        ' A cancelled or failed save keeps the main window open.
                        If bIsTextChanged Then Exit Sub

                    Case MsgBoxResult.Cancel
                        Exit Sub
                    Case MsgBoxResult.No
                End Select
            End If

            ' The window flags are switched and g_BootWindow is set to 1 before the reading is
            ' stopped and the form closed.
            g_bMainFormFlag = False
            g_bMiniFormFlag = True

            g_BootWindow = 1
            ' PicStop_Click does not use its sender, so Nothing is passed.
            Call PicStop_Click(Nothing, EventArgs.Empty)
            Application.DoEvents()
            ' ConverttoMini is set before Close() runs, and the floating bar is shown only after
            ' it.
            ConverttoMini = True
            Close()
            g_bEscapeClipboard = False
            My.Forms.frmfloatingbar.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PictureBox16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox16.Click
        My.Forms.frmccup.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the window to idle: the read button is shown, pause and resume are hidden, Prev and
    ''' Next are disabled and gray, the text can be edited again, and the settings panels come back.
    ''' isReading, bIsOperation and g_isbackgroundcolor are all cleared.
    ''' </summary>
    Private Sub StopBtnState()
        isReading = False
        bIsOperation = False

        Me.PicRead.Visible = True
        Me.picwait.Visible = False

        Me.PicResume.Visible = False

        Me.PicPause.Visible = False
        ' The stop button stays enabled only while m_bPaused is set. An online pause therefore
        ' keeps a way to stop it, even though the rest of the window is idle.
        If Not m_bPaused Then
            Me.PicStop.Enabled = False
            Me.PicStop.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_stopgray.png")
        Else
            Me.PicStop.Enabled = True
            Me.PicStop.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_stop01.png")
        End If

        Me.Picmp3.Enabled = True

        Me.Picprev.Enabled = False
        Me.PicNext.Enabled = False
        Me.RchText.ReadOnly = False

        g_isbackgroundcolor = False
        Me.GTrackBar1.Enabled = True
        Me.Panel44.Enabled = True
        Me.Panel46.Enabled = True
        Me.picsetting.Enabled = True
        Me.PicA.Enabled = True
        Me.PicR.Enabled = True
        Me.Picmp3.Enabled = True
        Me.Panel33.Enabled = True

        Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pregray.png")
        Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_nextgray.png")
        g_isbackgroundcolor = False
    End Sub


    ''' <summary>
    ''' Puts the window into the reading state: stop is enabled, pause is shown, the text is
    ''' read-only, and the settings, panels and mp3 button are disabled. bIsOperation is set True,
    ''' and ForceEnd uses it to decide whether a voice needs stopping.
    ''' </summary>
    Private Sub OperationBtnState()
        If g_VoiceReaderflag = 0 Then
            Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pre01.png")
            Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_next01.png")
            Me.PicStop.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_stop01.png")
            bIsOperation = True
            Me.PicStop.Enabled = True
            Me.PicRead.Visible = False

            Me.PicResume.Visible = False

            Me.PicPause.Visible = True
            Me.Picmp3.Enabled = False
            Me.RchText.ReadOnly = True
            Me.Picprev.Enabled = True
            Me.PicNext.Enabled = True
            Me.Panel44.Enabled = False
            Me.Panel46.Enabled = False
            Me.picsetting.Enabled = False
            Me.PicA.Enabled = False
            Me.PicR.Enabled = False
            Me.Picmp3.Enabled = False
            Me.Panel33.Enabled = False
        Else
            ' While picwait shows that the online voice is waiting, as set by VoiceTotal_Needwait,
            ' Prev and Next stay gray and disabled. Otherwise they are enabled.
            If Me.picwait.Visible = True Then
                Me.Picprev.Enabled = False
                Me.PicNext.Enabled = False
                Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pregray.png")
                Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_nextgray.png")
                System.Windows.Forms.Application.DoEvents()
            Else
                Me.Picprev.Enabled = True
                Me.PicNext.Enabled = True
                Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pre01.png")
                Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_next01.png")
                System.Windows.Forms.Application.DoEvents()
            End If

            Me.PicStop.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_stop01.png")

            bIsOperation = True
            Me.PicStop.Enabled = True
            Me.PicRead.Visible = False
            Me.PicResume.Visible = False
            Me.PicPause.Visible = True
            Me.Picmp3.Enabled = False

            Me.RchText.ReadOnly = True
            Me.Panel44.Enabled = False
            Me.Panel46.Enabled = False
            Me.picsetting.Enabled = False
            Me.PicA.Enabled = False
            Me.PicR.Enabled = False
            Me.Picmp3.Enabled = False
            Me.Panel33.Enabled = False
            ' GTrackBar1 is disabled only in the online branch, and StopBtnState enables it again.
            Me.GTrackBar1.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns to idle and clears bIsManMadeEnd, without touching the highlight.
    ''' </summary>
    Private Sub pausemade()
        StopBtnState()
        bIsManMadeEnd = False
    End Sub

    ''' <summary>
    ''' Finishes a reading that was ended on purpose. It clears bIsManMadeEnd, so the next ended
    ''' event is treated as a normal end of passage.
    ''' </summary>
    Private Sub ManMadeEnd()
        If g_VoiceReaderflag = 0 Then
            g_PE.ClearHighlight(Me.RchText)
            StopBtnState()
            bIsManMadeEnd = False
        Else
            ' While paused, ClearHighlight is skipped, so the highlight still marks where reading
            ' stopped.
            If m_bPaused Then
            Else
                g_PE.ClearHighlight(Me.RchText)
            End If
            StopBtnState()
            bIsManMadeEnd = False
        End If
    End Sub

    ''' <summary>
    ''' Stops the current reading before Prev or Next starts another. The voice is stopped only when
    ''' bIsOperation shows that a reading is in progress.
    ''' </summary>
    Private Sub ForceEnd()
        If g_VoiceReaderflag = 0 Then
            bIsManMadeEnd = True
            If bIsOperation Then
                My.Forms.frmsystem.VoiceLocal.TTSStop()
                Application.DoEvents()
            End If
            ' If VoiceTotal_VoiceEnded runs during the DoEvents above, its ManMadeEnd call clears
            ' bIsManMadeEnd, and this check then skips a second ManMadeEnd. Otherwise ManMadeEnd
            ' runs here.
            If bIsManMadeEnd Then
                ManMadeEnd()
            End If
        Else
            bIsManMadeEnd = True
            bneterror = False
            If bIsOperation Then
                My.Forms.frmsystem.VoiceTotal.VoiceStop("")
                Application.DoEvents()
            End If
            If bIsManMadeEnd Then
                ManMadeEnd()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shown while the online voice is waiting: the wait picture replaces the read button, and Prev
    ''' and Next are disabled so they cannot be used until VoiceTotal_VoiceStarted hides picwait
    ''' again.
    ''' </summary>
    Public Sub VoiceTotal_Needwait()
        Me.PicRead.Visible = False
        Me.picwait.Visible = True
        Me.Picprev.Enabled = False
        Me.PicNext.Enabled = False
        Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pregray.png")
        Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_nextgray.png")
        System.Windows.Forms.Application.DoEvents()
    End Sub

#Region "Voice Ended Function"
    Public Sub VoiceTotal_VoiceEnded()
        ' Errors in this handler are skipped, so a failure in one step does not stop the reading
        ' from moving on.
        On Error Resume Next

        If g_VoiceReaderflag = 0 Then
            m_bSpeaking = False
            Dim strNext As String
            ' A hotkey reading re-enables the buttons here. It only continues into the next
            ' passage while the foreground window title contains "[DallaRix]".
            If m_bHotkeyread Then
                m_bHotkeyread = False
                Me.Picprev.Enabled = True
                Me.PicNext.Enabled = True
                Me.PicRead.Enabled = True
                Me.Picmp3.Enabled = True
                If bIsManMadeEnd Then
                    ManMadeEnd()
                    Exit Sub
                End If
                ' The buffer length is GetWindowTextLength plus one, so GetWindowText has room for
                ' the title and its terminating null.
                Dim Hwndx As IntPtr = New IntPtr(GetForegroundWindow())
                Dim strctemp As String = Space(GetWindowTextLength(Hwndx) + 1)
                GetWindowText(Hwndx, strctemp, strctemp.Length)
                If Not strctemp.Contains("[DallaRix]") Then
                    Exit Sub
                End If
            End If

            ' Speech that ended outside a reading (bIsOperation False) while g_bIsSpell is on
            ' returns here, with no change to the highlight or the buttons.
            If Not bIsOperation Then
                If g_bIsSpell Then
                    Exit Sub
                End If
            End If
            If bIsManMadeEnd Then
                ManMadeEnd()
            Else
                g_PE.ClearHighlight(Me.RchText)
                ' The local reading continues from g_PE.laststartpos, so each finished passage
                ' leads to the next one until NextPassage returns blank text.
                strNext = g_PE.NextPassage(Me.RchText, g_PE.laststartpos)
                If Trim(strNext) <> "" Then
                    g_PE.PaintHighlight(Me.RchText)
                    Application.DoEvents()
                    My.Forms.frmsystem.TTSSpeakString(g_PE.InitReading(strNext))
                    isReading = True
                    ' Only Picprev is enabled here, and PicNext keeps whatever state it had.
                    Me.Picprev.Enabled = True
                Else
                    Call StopBtnState()
                End If
            End If
        Else
            ' After a network error, the online reading goes idle. The highlight is kept if the
            ' reading was paused, as in ManMadeEnd.
            If bneterror Then
                If m_bPaused Then
                Else
                    g_PE.ClearHighlight(Me.RchText)
                End If
                StopBtnState()
            Else
                If bIsManMadeEnd Then
                    ManMadeEnd()
                ElseIf g_islimited Then
                    ManMadeEnd()
                Else
                    Me.RchText.Focus()
                    Dim iSplStart As Long = Me.RchText.SelectionStart

                    System.Windows.Forms.Application.DoEvents()
                    Dim strNow As String, strIndex As String
                    ' The next online passage starts at g_PE.m_EndPos, where the previous passage
                    ' ended, not at the caret. The index string is taken from m_EndPos after this
                    ' call, in the same order as in PicRead_Click.
                    strNow = g_PE.nowStr(Me.RchText, g_PE.m_EndPos, "Backward", True)
                    System.Windows.Forms.Application.DoEvents()
                    strIndex = g_PE.nowStr(Me.RchText, g_PE.m_EndPos, "Backward", False)
                    If strNow <> "" Then
                        My.Forms.frmsystem.VoiceTotal.Speakstring(Trim(strNow), Trim(strIndex), g_wReader, g_nSpeed)
                    Else
                        Call StopBtnState()
                    End If
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' p is the spoken offset and L the spoken length that the voice reports. Both are relative to
    ''' the passage, so g_PE.startpos is added to place the selection in the whole text.
    ''' </summary>
    Public Sub VoiceTotal_HighLightSpokenWord(ByVal p As Long, ByVal L As Long)

        ' Outside a reading, highlights stop once the text has been edited, because offsets into
        ' the old text would no longer match.
        If Not bIsOperation Then
            If bIsTextChanged Then
                Exit Sub
            End If
        End If
        ' During hotkey reading, the highlight only moves while the foreground window title
        ' contains "[DallaRix]". The buffer has one extra character for the terminating null
        ' that GetWindowText writes.
        Dim Hwnd As IntPtr = New IntPtr(GetForegroundWindow())
        Dim strctemp As String = Space(GetWindowTextLength(Hwnd) + 1)
        GetWindowText(Hwnd, strctemp, strctemp.Length)
        If m_bHotkeyread And Not strctemp.Contains("[DallaRix]") Then
            Exit Sub
        End If

        Dim iTempStart As Long = 0

        If g_PE.startpos = 0 Then
            iTempStart = g_PE.startpos
        Else
            iTempStart = g_PE.startpos
        End If
        showlimit(L)
        ' The notice is shown at most once, guarded by shownoticeflag, after g_nowreadchr passes
        ' 20, and only while g_isactive is False.
        If g_nowreadchr > 20 Then
            If Not shownoticeflag Then
                shownoticeflag = True
                If Not g_isactive Then
                    picnotice.Visible = True
                End If

            End If
        End If
        ' PosD holds the replaced words of the passage by spoken position Dpos, compared as Dpos -
        ' 1, and spoken length Lg. ReadNum indexes both PosD and pos, and it only moves forward
        ' within a passage.
        If Not g_PE.PosD Is Nothing Then
k1:
            ' For example, with Dpos 11 and Lg 6 the spoken span is 10 to 15. p = 10 selects the
            ' source word, and p from 11 to 15 leaves the highlight where it is.
            If p >= g_PE.PosD(g_PE.ReadNum).Dpos - 1 And p <= (g_PE.PosD(g_PE.ReadNum).Dpos + g_PE.PosD(g_PE.ReadNum).Lg - 1) Then
                If p = g_PE.PosD(g_PE.ReadNum).Dpos - 1 Then
                    RchText.SelectionStart = p - g_PE.g_ReplaceOffset + iTempStart
                    ' The length comes from the source word, because the text shows the source
                    ' word and not the spoken replacement.
                    RchText.SelectionLength = Len(g_PE.pos(g_PE.ReadNum).AbbWord.SourceWord)
                    ' g_ReplaceOffset grows by the length difference of each replacement passed. For
                    ' example, a 3-character source word spoken as a 6-character word adds 3, so a
                    ' later spoken offset of 40 maps to 37 plus iTempStart in the text.
                    g_PE.g_ReplaceOffset = g_PE.g_ReplaceOffset + Len(g_PE.pos(g_PE.ReadNum).AbbWord.ReplaceWord) - Len(g_PE.pos(g_PE.ReadNum).AbbWord.SourceWord)
                    Application.DoEvents()
                    Exit Sub
                Else
                    ' Later offsets inside the same replacement keep the source word selected
                    ' rather than selecting part of it.
                    Exit Sub
                End If
            Else
                ' An offset past the current entry advances ReadNum and is tested against the next
                ' entry. Past the last entry, it falls through to the plain mapping below with the
                ' accumulated g_ReplaceOffset.
                If p > (g_PE.PosD(g_PE.ReadNum).Dpos + g_PE.PosD(g_PE.ReadNum).Lg - 1) Then
                    If g_PE.ReadNum < UBound(g_PE.PosD) Then
                        g_PE.ReadNum = g_PE.ReadNum + 1
                        GoTo k1
                    End If
                End If
            End If
            ' Ordinary words map by subtracting the accumulated g_ReplaceOffset. The spoken length
            ' L is used as it stands.
            RchText.SelectionStart = p - g_PE.g_ReplaceOffset + iTempStart
            RchText.SelectionLength = L
        Else
            ' With no replacement table, the spoken offset maps straight onto the text.
            RchText.SelectionStart = p + iTempStart
            RchText.SelectionLength = L
        End If
    End Sub

    ''' <summary>
    ''' The local voice is really paused: the engine holds its place, Resume appears, and Prev and
    ''' Next are disabled. The online voice is instead stopped with m_bPaused set, so ManMadeEnd
    ''' keeps the highlight and StopBtnState keeps the stop button enabled.
    ''' </summary>
    Public Sub PicPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicPause.Click
        If g_VoiceReaderflag = 0 Then

            Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pregray.png")
            Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_nextgray.png")
            My.Forms.frmsystem.VoiceLocal.TTSPause()
            isReading = True
            m_bPaused = True

            bIsOperation = True
            Me.PicStop.Enabled = True
            Me.PicRead.Visible = False

            Me.PicResume.Visible = True
            Me.PicPause.Visible = False

            ' PicPause is hidden twice, and the second assignment has no further effect.
            Me.PicPause.Visible = False
            Me.Picmp3.Enabled = False

            Me.RchText.ReadOnly = True
            Me.Picprev.Enabled = False
            Me.PicNext.Enabled = False
        Else
            isReading = False
            bIsManMadeEnd = True
            m_bSpeaking = False
            If Not My.Forms.frmsystem.VoiceTotal Is Nothing Then
                m_bPaused = True
                My.Forms.frmsystem.VoiceTotal_VoiceStop("")
            End If
            Call StopBtnState()
        End If

    End Sub

    ''' <summary>
    ''' For the local voice, the engine carries on from where it paused. For the online voice, a new
    ''' reading is started from the caret, which VoiceTotal_HighLightSpokenWord moved to each spoken
    ''' word.
    ''' </summary>
    Public Sub PicResume_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicResume.Click
        If g_VoiceReaderflag = 0 Then
            Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pre01.png")
            Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_next01.png")
            My.Forms.frmsystem.VoiceLocal.TTSResume()
            isReading = True
            m_bPaused = False

            bIsOperation = True
            Me.PicStop.Enabled = True
            Me.PicRead.Visible = False

            Me.PicResume.Visible = False

            Me.PicPause.Visible = True
            Me.Picmp3.Enabled = False
            Me.RchText.ReadOnly = True
            Me.Picprev.Enabled = True
            Me.PicNext.Enabled = True
        Else
            Me.Picprev.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_pre01.png")
            Me.PicNext.Image = System.Drawing.Image.FromFile(g_AppPath & "/picture/main/button/na11_main_next01.png")

            isReading = True
            m_bPaused = False

            bIsOperation = True
            Me.PicStop.Enabled = True
            Me.PicRead.Visible = False
            Me.PicResume.Visible = False
            Me.PicPause.Visible = True
            Me.Picmp3.Enabled = False

            Me.RchText.ReadOnly = True
            Me.Picprev.Enabled = True
            Me.PicNext.Enabled = True
            bIsManMadeEnd = False
            ' iStart is an Integer here, while PicRead_Click uses a Long. The same rules apply: a
            ' caret at the end, or unreadable text after it, restarts from 0.
            Dim iStart As Integer = Me.RchText.SelectionStart
            Try
                If RchText.SelectionStart = Len(RchText.Text) Then
                    iStart = 0
                End If
                If CLSTestPrepare.IsStringUnreadable(Microsoft.VisualBasic.Right(RchText.Text, RchText.Text.Length - RchText.SelectionStart)) Then
                    iStart = 0
                End If
                Dim strNow As String, strIndex As String
                Select Case g_strReadBy
                    Case "sentence"

                    Case "paragraph"


                End Select

                Application.DoEvents()
                ' As in PicRead_Click, the index string starts from g_PE.m_EndPos as it stands
                ' after the passage call.
                strNow = g_PE.nowStr(Me.RchText, iStart, "Backward", True)
                strIndex = g_PE.nowStr(Me.RchText, g_PE.m_EndPos, "Backward", False)

                My.Forms.frmsystem.VoiceTotal.firstflag = True
                g_oldreader = g_nSpeed
                g_oldreader = g_wReader

                If strNow <> "" Then
                    My.Forms.frmsystem.VoiceTotal.Speakstring(Trim(strNow), Trim(strIndex), g_wReader, g_nSpeed)
                    ' If the passage is empty, nothing is spoken and the buttons stay in the
                    ' reading state set above. Exceptions are caught and ignored.
                    OperationBtnState()
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub RchText_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RchText.KeyDown
        ' g_bIsSpell and m_nReadMode follow the Tools menu flags before rchText_KeyPress reads them.
        GetKeyReadMode()
        GetReadMode()
    End Sub

    ''' <summary>
    ''' Replaces the word before the caret with the suggestion that has focus. Exceptions are
    ''' ignored, including the one raised when no item has focus.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ListView1.Click
        Try

            Me.ListView1.Focus()
            FString = Trim(spellword.GetSubword(RchText))
            Me.Panel45.Visible = False
            Me.RchText.Focus()
            ' The trimmed GetSubword result is taken as the text just before the caret. With the
            ' caret at 20 and FString "abc", characters 17 to 19 are selected.
            Me.RchText.SelectionStart = Me.RchText.SelectionStart - Len(FString)
            Me.RchText.SelectionLength = Len(FString)

            ' The selection is emptied first, and then the ClearWord form of the suggestion is
            ' inserted at the same place. SelectWordStr1 keeps the inserted word.
            Me.RchText.SelectedText = ""
            Dim sz As String = ClearWord(Me.ListView1.Items(ListView1.FocusedItem.Index).Text)
            Me.RchText.SelectedText = sz
            SelectWordStr1 = sz
            Me.RchText.SelectionLength = 0
            Me.RchText.Focus()
        Catch ex As Exception

        End Try

    End Sub

End Class
