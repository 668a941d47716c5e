Public Class LoginTests
    ''' <summary>
    ''' The main window's sign-in picture opens the sign-in dialog, whose Facebook button opens the
    ''' Facebook window without an error; the code frmFblogin hands back is kept in fbcode.
    ''' </summary>
    <Fact>
    Public Sub FacebookButtonOpensFacebookWindow()
        App.Main.BeginInvoke(New Action(Sub() App.Raise(App.Main, "PictureBox17_Click")))
        Assert.True(App.WaitFor(Function() App.Form(Of frmlogin)() IsNot Nothing))
        Dim login As frmlogin = App.Form(Of frmlogin)()
        App.Main.BeginInvoke(New Action(Sub() login.cmdFacebook.PerformClick()))
        Assert.True(App.WaitFor(Function() App.Form(Of frmFblogin)() IsNot Nothing))
        App.Ui(Sub()
                   login.AuthSuccess("c0de")
                   App.Form(Of frmFblogin)().Close()
                   login.Close()
               End Sub)
        Assert.Equal("c0de", fbcode)
        Assert.True(App.WaitFor(Function() Not login.Visible))
    End Sub
End Class
