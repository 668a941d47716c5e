Public Class LocalReadingTests
    <Fact>
    Public Sub ReadHighlightsEachWordThroughBothParagraphsThenReturnsToIdle()
        Dim seen As New List(Of String)
        App.Ui(Sub()
                   App.Main.RchText.SelectionStart = 0
                   ' Runs after the program's own highlight handler, so it sees the word it selected.
                   AddHandler DrareZo.My.Forms.frmsystem.VoiceLocal.VoiceWordHighLight, Sub(p, l) seen.Add(App.Main.RchText.SelectedText)
                   App.Main.PicRead_Click(Nothing, EventArgs.Empty)
               End Sub)
        Assert.False(App.Ui(Function() App.Main.PicRead.Visible))
        Assert.True(App.WaitFor(Function() App.Main.PicRead.Visible, 30))
        Assert.Equal(Split("Welcome to DallaRix Type or paste your text here then press Read to hear it aloud"), seen.ToArray())
    End Sub
End Class
