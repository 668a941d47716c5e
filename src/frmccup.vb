''' <summary>
''' Speaks each typed line at once with the current voice and speed through frmsystem, after g_PE
''' as reading does. A new line cuts off one still speaking.
''' </summary>
Public Class frmccup
    Dim strOldFrmName As String

    Private Sub frmccup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' frmsystem passes the voice events to the form g_FrmName names. While this dialog is open
        ' they go to no window, so the main window neither highlights nor reads on when a line ends.
        strOldFrmName = g_FrmName
        g_FrmName = "frmccup"
        AddHandler My.Forms.frmsystem.VoiceTotal.Limit, AddressOf VoiceTotal_Limit
        TxtLine.Text = ""
    End Sub

    ''' <summary>
    ''' frmsystem shows Frmupgrade on quota only for the main window and the floating bar, so this
    ''' dialog shows it for its own lines.
    ''' </summary>
    Private Sub VoiceTotal_Limit()
        Frmupgrade.ShowDialog()
    End Sub

    Private Sub cmdSpeak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpeak.Click
        Dim strLine As String = Trim(g_PE.InitReading(TxtLine.Text))
        TxtLine.Text = ""
        TxtLine.Focus()
        If strLine = "" Then Exit Sub
        If g_VoiceReaderflag = 1 Then
            ' As PicRead_Click starts an online reading: a fresh first sentence that plays once it
            ' arrives.
            bIsManMadeEnd = False
            My.Forms.frmsystem.VoiceTotal.VoiceStop()
            My.Forms.frmsystem.VoiceTotal.firstflag = True
            m_bSpeaking = True
            My.Forms.frmsystem.VoiceTotal.Speakstring(strLine, "", g_wReader, g_nSpeed)
        Else
            My.Forms.frmsystem.TTSSpeakString(strLine)
        End If
    End Sub

    ''' <summary>
    ''' Speech still running is stopped, and bIsManMadeEnd makes a late ended event end the main
    ''' window's reading state instead of reading its next passage.
    ''' </summary>
    Private Sub frmccup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        bIsManMadeEnd = True
        If g_VoiceReaderflag = 1 Then
            My.Forms.frmsystem.VoiceTotal.VoiceStop()
        Else
            My.Forms.frmsystem.VoiceLocal.TTSStop()
        End If
        m_bSpeaking = False
        RemoveHandler My.Forms.frmsystem.VoiceTotal.Limit, AddressOf VoiceTotal_Limit
        g_FrmName = strOldFrmName
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub PicClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.Click
        Me.Close()
    End Sub

    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        ' Only the left button drags the borderless window.
        If MouseButtons = Windows.Forms.MouseButtons.Left Then Modglobal.DragForm(Me)
    End Sub
End Class
