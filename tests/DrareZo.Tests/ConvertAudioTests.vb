Imports System.IO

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
End Class
