Imports System.IO

''' <summary>
''' Writes the main window's text, or the selection hotkey 11113 copied, as an audio file in the
''' Audio folder: WAV through a CLSVoice of its own for a local voice (so the main window's
''' reading events stay quiet), MP3 from the online service for an online voice.
''' </summary>
Public Class frmmp3update
    Dim strText As String

    Private Sub frmmp3update_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' g_bEscapeClipboard is only still set when frmsystem copied a selection for this dialog.
        ' The copy is taken and the clipboard gets back the text frmsystem saved before it.
        If g_bEscapeClipboard Then
            strText = Clipboard.GetText
            g_bEscapeClipboard = False
            If My.Forms.frmsystem.LastClipboardText <> "" Then Clipboard.SetText(My.Forms.frmsystem.LastClipboardText)
        Else
            strText = FrmMain.RchText.Text
        End If
        ' The current voice and speed are the starting choice.
        g_nMP3Reader = g_nReader
        g_nMP3Speed = g_nSpeed
        If g_VoiceReaderflag = 1 Then
            cmbVoice.Items.Clear()
            For i As Integer = 0 To g_Reader.Length - 1
                cmbVoice.Items.Add(g_Reader(i).ShowName)
                ' Reading uses g_wReader; the voice panel leaves g_nReader at the local voice's index.
                If g_Reader(i).Key = g_wReader Then g_nMP3Reader = i
            Next
            cmbVoice.SelectedIndex = If(g_nMP3Reader < cmbVoice.Items.Count, g_nMP3Reader, 0)
            lblExt.Text = ".mp3"
        Else
            InitComboReader(cmbVoice)
            lblExt.Text = ".wav"
        End If
        TrkSpeed.Value = g_nMP3Speed
        lblSpeedValue.Text = g_nMP3Speed
        TxtFile.Text = "DallaRix" & Format(Now, "yyyyMMddHHmmss")
        lblPath.Text = "Folder: " & g_myMp3path & "/Audio"
        cmdConvert.Enabled = True
    End Sub

    Private Sub TrkSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkSpeed.ValueChanged
        lblSpeedValue.Text = TrkSpeed.Value
    End Sub

    Private Sub cmdConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        If Trim(strText) = "" Then
            MsgBox("There is no text to convert.", MsgBoxStyle.OkOnly, "DallaRix")
            Exit Sub
        End If
        g_nMP3Reader = cmbVoice.SelectedIndex
        g_nMP3Speed = TrkSpeed.Value
        If Not Directory.Exists(g_myMp3path & "/Audio") Then Directory.CreateDirectory(g_myMp3path & "/Audio")
        Dim strFile As String = g_myMp3path & "/Audio/" & TxtFile.Text & lblExt.Text
        cmdConvert.Enabled = False
        lblPath.Text = "Converting..."
        Application.DoEvents()
        If g_VoiceReaderflag = 1 Then
            ' The answer arrives in getAudioCallback.
            dueeTTS.getAudioAsync(AddressOf getAudioCallback, My.Forms.frmsystem.VoiceTotal.EncodeForUrl(Trim(g_PE.InitReading(strText))), g_Reader(g_nMP3Reader).Key, g_nMP3Speed, strFile, g_requesttoken, g_EMcode, 30000)
        Else
            Dim VoiceMp3 As New CLSVoice
            VoiceMp3.SetSpeaker(CInt(g_readers(g_nMP3Reader).key))
            VoiceMp3.SetRate(g_nMP3Speed)
            ' Convert returns when the whole file is written.
            VoiceMp3.Convert(strFile, g_PE.InitReading(strText))
            cmdConvert.Enabled = True
            lblPath.Text = "Saved to: " & strFile
        End If
    End Sub

    Private Sub getAudioCallback(ByVal isAudio As Boolean, ByVal info As String)
        cmdConvert.Enabled = True
        If isAudio Then
            lblPath.Text = "Saved to: " & info
        Else
            lblPath.Text = ""
            ' Quota ends as reading does: Frmupgrade, or sign-in for a user not activated.
            If info = "{""rst"":""ERROR_NOENOUGHQUOTA""}" Then
                g_islimited = True
                If g_isactive Then Frmupgrade.ShowDialog() Else frmlogin.ShowDialog()
            Else
                MsgBox("Network connection errors", , "Dallarix")
            End If
        End If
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
