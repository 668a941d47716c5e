''' <summary>
''' Waits until the main window's title ends with InitText.txt, then checks that its text box holds
''' exactly that file's text.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsMainWindowWithStarterText()
        Assert.True(App.WaitFor(Function() App.Main.Text.EndsWith("InitText.txt")))
        Dim text As String = App.Ui(Function() App.Main.RchText.Text)
        Assert.Equal(IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "InitText.txt")), text)
    End Sub
End Class
