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

    ''' <summary>An empty text speaks nothing and gives the window back: Read shows and typing works.</summary>
    <Fact>
    Public Sub ReadOnAnEmptyTextReturnsToIdle()
        Dim text As String = App.Ui(Function() App.Main.RchText.Text)
        Try
            App.Ui(Sub()
                       App.Main.RchText.Text = ""
                       App.Main.PicRead_Click(Nothing, EventArgs.Empty)
                   End Sub)
            Assert.True(App.WaitFor(Function() App.Main.PicRead.Visible AndAlso Not App.Main.RchText.ReadOnly, 10))
        Finally
            App.Ui(Sub()
                       App.Main.RchText.Text = text
                       bIsTextChanged = False
                   End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Two paragraphs with no sentence mark (so no sentence boundary): Prev from the second and Next
    ''' from the first go on reading the other paragraph, then reading ends by itself.
    ''' </summary>
    <Fact>
    Public Sub PrevAndNextGoOnReadingATextWithNoSentenceBoundary()
        Dim text As String = App.Ui(Function() App.Main.RchText.Text)
        Try
            For Each button As String In {"Picprev_Click", "PicNext_Click"}
                App.Ui(Sub()
                           App.Main.RchText.Text = "the first paragraph has no end mark" & vbLf & "and the second one has none either so it goes on"
                           App.Main.RchText.SelectionStart = If(button = "Picprev_Click", 40, 0)
                           App.Main.PicRead_Click(Nothing, EventArgs.Empty)
                       End Sub)
                App.Raise(App.Main, button)
                Assert.False(App.Ui(Function() App.Main.PicRead.Visible), button)
                Assert.True(App.WaitFor(Function() App.Main.PicRead.Visible, 30), button)
            Next
        Finally
            App.Ui(Sub()
                       App.Main.RchText.Text = text
                       bIsTextChanged = False
                   End Sub)
        End Try
    End Sub
End Class
