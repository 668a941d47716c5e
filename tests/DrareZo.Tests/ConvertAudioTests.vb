Public Class ConvertAudioTests
    ''' <summary>To MP3 with a local voice writes the main window's text as a WAV in the Audio folder and says where.</summary>
    <Fact>
    Public Sub LocalVoiceWritesTheTextAsWavInTheAudioFolder()
        Dim said As String = App.Ui(Function()
                                        Dim f As frmmp3update = DrareZo.My.Forms.frmmp3update
                                        f.Show()
                                        f.TxtFile.Text = "test"
                                        f.cmdConvert.PerformClick()
                                        f.Close()
                                        Return f.lblPath.Text
                                    End Function)
        Dim file As String = g_myMp3path & "/Audio/test.wav"
        Assert.Equal("Saved to: " & file, said)
        Dim wav() As Byte = IO.File.ReadAllBytes(file)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(wav, 0, 4))
        ' Both sentences of the starter text last several seconds at 22 kHz, 16 bits.
        Assert.True(wav.Length > 5 * 44100)
    End Sub

    ''' <summary>
    ''' After a free voice of index 3 and then Matthew are picked in the voice panel, To MP3 starts on
    ''' Matthew and Convert writes his MP3 (r=2) from the online service stand-in; a file that cannot
    ''' be written is told and gives Convert back.
    ''' </summary>
    <Fact>
    Public Sub HdVoicePickedInThePanelWritesItsMp3()
        Dim main As FrmMain = App.Main
        Dim service As New Service()
        Dim f As frmmp3update = Nothing
        Try
            App.Raise(main, "lblReader_Click")
            App.Ui(Sub() main.CombLocal.SelectedIndex = 3)
            App.Raise(main, "picfreevoice_Click")
            App.Raise(main, "lblReader_Click")
            App.Ui(Sub() main.CMBnetvoice.SelectedIndex = 1)
            App.Raise(main, "Pichdvoice_Click")
            f = App.Ui(Function()
                           Dim d As frmmp3update = DrareZo.My.Forms.frmmp3update
                           d.Show()
                           d.TxtFile.Text = "hd"
                           Return d
                       End Function)
            Assert.Equal("US English, Matthew", App.Ui(Function() f.cmbVoice.Text))
            App.Ui(Sub() f.cmdConvert.PerformClick())
            Assert.True(App.WaitFor(Function() f.lblPath.Text.StartsWith("Saved to:"), 30))
            Dim mp3() As Byte = IO.File.ReadAllBytes(g_myMp3path & "/Audio/hd.mp3")
            Assert.True(mp3(0) = &HFF AndAlso mp3(1) >= &HE0 OrElse Text.Encoding.ASCII.GetString(mp3, 0, 3) = "ID3")
            SyncLock service.Lines
                Assert.Contains(service.Lines, Function(l) l IsNot Nothing AndAlso l.Contains("/v2/tts?") AndAlso l.Contains("&r=2&"))
            End SyncLock
            ' A name in a folder that does not exist: the failure is told and Convert comes back.
            App.Ui(Sub()
                       f.TxtFile.Text = "missing/hd"
                       f.cmdConvert.PerformClick()
                   End Sub)
            Dim box As Form = Nothing
            Assert.True(App.WaitFor(Function()
                                        box = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                        Return box IsNot Nothing
                                    End Function, 30))
            App.Ui(Sub() box.DialogResult = DialogResult.OK)
            Assert.True(App.WaitFor(Function() f.cmdConvert.Enabled))
        Finally
            App.Ui(Sub()
                       If f IsNot Nothing Then f.Close()
                   End Sub)
            App.Raise(main, "lblReader_Click")
            App.Ui(Sub() main.CombLocal.SelectedIndex = 0)
            App.Raise(main, "picfreevoice_Click")
            service.Dispose()
        End Try
    End Sub
End Class
