''' <summary>
''' Drives the conversation form on the program's UI thread while listening to frmsystem's local
''' voice, counting word highlights and end-of-speech events to check that typed lines are spoken
''' one by one and an empty line is skipped.
''' </summary>
Public Class ConversationTests
    ''' <summary>Each typed line is spoken when entered, an empty one is not, and the main window does not read on.</summary>
    <Fact>
    Public Sub TypedLinesAreSpokenOneAfterTheOther()
        Dim words As New List(Of String), ended, n As Integer, line As String = ""
        Dim f As frmccup = Nothing, voice As CLSVoice = Nothing
        ' The handler slices the loop variable, so it cuts each highlight from the line being
        ' spoken; the loop waits for that line's end before the variable changes.
        Dim onWord As CLSVoice.VoiceWordHighLightEventHandler = Sub(p, l) words.Add(line.Substring(p, l))
        Dim onEnd As CLSVoice.VoiceEndedEventHandler = Sub() ended += 1
        App.Ui(Sub()
                   f = DrareZo.My.Forms.frmccup
                   voice = DrareZo.My.Forms.frmsystem.VoiceLocal
                   AddHandler voice.VoiceWordHighLight, onWord
                   AddHandler voice.VoiceEnded, onEnd
                   f.Show()
               End Sub)
        For Each line In {"Hello there.", "", "How are you?"}
            App.Ui(Sub()
                       f.TxtLine.Text = line
                       f.cmdSpeak.PerformClick()
                   End Sub)
            ' Here n counts the non-empty lines, so the targets run 1, 1, 2; after the empty line
            ' the wait holds only if no extra end event came.
            If line <> "" Then n += 1
            Assert.True(App.WaitFor(Function() ended = n, 20))
        Next
        App.Ui(Sub()
                   f.Close()
                   RemoveHandler voice.VoiceWordHighLight, onWord
                   RemoveHandler voice.VoiceEnded, onEnd
               End Sub)
        Assert.Equal(Split("Hello there How are you"), words.ToArray())
        Assert.Equal(2, ended)
        Assert.True(App.Ui(Function() App.Main.PicRead.Visible))
    End Sub
End Class
