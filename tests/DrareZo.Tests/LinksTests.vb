''' <summary>
''' Clicks the help file and FAQ menu items and the feedback picture, then reads a link log to check
''' that these three clicks leave exactly two opened addresses.
''' </summary>
Public Class LinksTests
    <Fact>
    Public Sub HelpMenuAndPicturesOpenTheirPagesAndTheMissingHelpFileFailsQuietly()
        Dim log As String = IO.Path.GetTempFileName()
        ' The variable is set before the clicks, and the test reads each opened link back from
        ' this file, one per line.
        Environment.SetEnvironmentVariable("DALLARIX_LINK_LOG", log)
        App.Ui(Sub()
                   App.Main.HelpFileToolStripMenuItem.PerformClick()
                   App.Main.ToolStripMenuItem18.PerformClick()
               End Sub)
        App.Raise(App.Main, "picfeedback_Click")
        Assert.True(App.WaitFor(Function() IO.File.ReadAllLines(log).Length = 2))
        ' Sorting lets the check pass whatever order the links were logged in.
        Assert.Equal({"http://t.vendor.example/feedback.php?clientkey=nafree119", "http://www.vendor.example/faq.php"}, IO.File.ReadAllLines(log).OrderBy(Function(l) l).ToArray())
    End Sub
End Class
