Public Class WindowTests
    ''' <summary>
    ''' With a window manager (started here, as start.sh starts one), the maximize button fills the
    ''' screen and a second click gives the window back the size and place it was moved to before.
    ''' </summary>
    <Fact>
    Public Sub MaximizeThenRestorePutsTheWindowBack()
        Dim ready As String = IO.Path.GetTempFileName()
        IO.File.Delete(ready)
        Dim wm As Process = Process.Start("openbox", "--startup ""touch " & ready & """")
        Try
            Assert.True(App.WaitFor(Function() IO.File.Exists(ready)))
            Dim before As New Drawing.Rectangle(120, 70, App.Main.Width, App.Main.Height)
            App.Ui(Sub() App.Main.Location = before.Location)
            Assert.True(App.WaitFor(Function() App.Main.Bounds = before))
            App.Raise(App.Main, "Panel35_Click")
            Assert.True(App.WaitFor(Function() App.Main.Width = Screen.PrimaryScreen.Bounds.Width, 10))
            App.Raise(App.Main, "Panel35_Click")
            Assert.True(App.WaitFor(Function() App.Main.Bounds = before, 10))
        Finally
            ' The window manager hands its windows back as it leaves, so the other tests run as before.
            Process.Start("openbox", "--exit").WaitForExit()
            If Not wm.WaitForExit(10000) Then wm.Kill()
        End Try
    End Sub
End Class
