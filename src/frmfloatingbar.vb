''' <summary>
''' Small always-on-top bar that reads the clipboard's text with the current voice through
''' frmsystem, as the hotkey reading does. While g_FrmName is "frmfloatingbar", frmsystem passes
''' the voice events here and showlimit, FormAD and Frmupgrade pause, resume and stop this bar.
''' </summary>
Public Class frmfloatingbar

    Private Sub frmfloatingbar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        g_FrmName = Me.Name
        m_bPaused = False
        StopBtnState()
    End Sub

    ''' <summary>
    ''' Reads the clipboard's text (or the selection copied into it). An empty clipboard speaks
    ''' nothing. The online voice shows the wait state until VoiceTotal_VoiceStarted.
    ''' </summary>
    Private Sub PicRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicRead.Click
        Dim strNow As String = Trim(g_PE.InitReading(Clipboard.GetText))
        If strNow = "" Then Exit Sub
        m_bPaused = False
        m_bHotkeyread = False
        bIsManMadeEnd = False
        If g_VoiceReaderflag = 0 Then
            ReadBtnState()
            My.Forms.frmsystem.TTSSpeakString(strNow)
        Else
            VoiceTotal_Needwait()
            m_bSpeaking = True
            bneterror = False
            My.Forms.frmsystem.VoiceTotal.firstflag = True
            m_sens = Sd.SentenceDetect(strNow)
            m_sen = 0
            SpeakSentence()
        End If
    End Sub

    ''' <summary>
    ''' The online voice reads the clipboard text's sentences (the detector FrmMain uses) one after
    ''' another, given as FrmMain gives its own: the current one and the next.
    ''' </summary>
    Private m_sens() As String, m_sen As Integer
    Private Sub SpeakSentence()
        My.Forms.frmsystem.VoiceTotal.Speakstring(Trim(m_sens(m_sen)), If(m_sen < UBound(m_sens), Trim(m_sens(m_sen + 1)), ""), g_wReader, g_nSpeed)
    End Sub

    Public Sub PicPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicPause.Click
        If g_VoiceReaderflag = 0 Then
            My.Forms.frmsystem.VoiceLocal.TTSPause()
        Else
            My.Forms.frmsystem.VoiceTotal.VoicePause("")
        End If
        m_bPaused = True
        PicPause.Visible = False
        PicResume.Visible = True
    End Sub

    Public Sub PicResume_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicResume.Click
        If g_VoiceReaderflag = 0 Then
            My.Forms.frmsystem.VoiceLocal.TTSResume()
        Else
            My.Forms.frmsystem.VoiceTotal.VoiceResume("")
        End If
        m_bPaused = False
        PicResume.Visible = False
        PicPause.Visible = True
    End Sub

    ''' <summary>
    ''' bIsManMadeEnd is set so that a pending online download is dropped; a paused local voice is
    ''' resumed before it is stopped, as FrmMain does.
    ''' </summary>
    Public Sub PicStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PicStop.Click
        bIsManMadeEnd = True
        m_bSpeaking = False
        If g_VoiceReaderflag = 0 Then
            If Not My.Forms.frmsystem.VoiceLocal Is Nothing Then
                If m_bPaused Then
                    My.Forms.frmsystem.VoiceLocal.TTSResume()
                End If
                My.Forms.frmsystem.VoiceLocal.TTSStop()
            End If
        Else
            My.Forms.frmsystem.VoiceTotal_VoiceStop("")
        End If
        m_bPaused = False
        StopBtnState()
    End Sub

    Private Sub picsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picsetting.Click
        frmminisettings.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Back to the main window: reading stops, FrmMain shows again and takes the voice events.
    ''' </summary>
    Private Sub PicMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicMain.Click
        Call PicStop_Click(Nothing, EventArgs.Empty)
        Application.DoEvents()
        g_BootWindow = 0
        g_bMainFormFlag = True
        g_bMiniFormFlag = False
        g_FrmName = "FrmMain"
        FrmMain.Show()
        Me.Close()
    End Sub

    Private Sub lblDrag_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblDrag.MouseDown
        ' The bar has no border, so this label is where it is dragged from.
        If (Control.MouseButtons = System.Windows.Forms.MouseButtons.Left) Then
            DragForm(Me)
        End If
    End Sub

    Public Sub VoiceTotal_VoiceEnded()
        If Not bIsManMadeEnd AndAlso Not bneterror AndAlso m_sen < UBound(m_sens) Then
            m_sen += 1
            SpeakSentence()
        Else
            StopBtnState()
        End If
    End Sub

    Public Sub VoiceTotal_VoiceStarted()
        picwait.Visible = False
        ReadBtnState()
    End Sub

    ''' <summary>
    ''' Shows the wait text in place of Read; Pause comes with VoiceTotal_VoiceStarted.
    ''' </summary>
    Public Sub VoiceTotal_Needwait()
        PicRead.Visible = False
        PicPause.Visible = False
        picwait.Visible = True
        PicStop.Enabled = True
        picsetting.Enabled = False
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Sub VoiceLocal_VoiceEnded()
        m_bSpeaking = False
        StopBtnState()
    End Sub

    ''' <summary>
    ''' The bar shows no text, so each spoken word is only counted against the trial limit.
    ''' </summary>
    Public Sub VoiceLocal_HighLightSpokenWord(ByVal P As Long, ByVal l As Long)
        showlimit(l)
    End Sub

    Private Sub ReadBtnState()
        PicRead.Visible = False
        PicResume.Visible = False
        PicPause.Visible = True
        PicStop.Enabled = True
        picsetting.Enabled = False
    End Sub

    Private Sub StopBtnState()
        PicRead.Visible = True
        picwait.Visible = False
        PicPause.Visible = False
        PicResume.Visible = False
        PicStop.Enabled = False
        picsetting.Enabled = True
    End Sub
End Class
