''' <summary>
''' Sign-in dialog. Login with Facebook opens frmFblogin on Facebook's OAuth dialog; frmFblogin
''' hands the code back through AuthSuccess or AuthFailed and closes this dialog once signed in.
''' </summary>
Public Class frmlogin

    Private Sub cmdFacebook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFacebook.Click
        ' The redirect is the page frmFblogin waits for, and the one its getaccess sends with the
        ' code.
        frmFblogin.WebBrowser1.Navigate("https://www.facebook.com/dialog/oauth?client_id=YOUR_FACEBOOK_APP_ID&redirect_uri=https://www.facebook.com/connect/login_success.html")
        frmFblogin.ShowDialog(Me)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the code for frmFblogin.getaccess, which reads it in the same handler.
    ''' </summary>
    Public Sub AuthSuccess(ByVal code As String)
        fbcode = code
    End Sub

    Public Sub AuthFailed()
        MsgBox("Sign in with Facebook failed.", , "DallaRix")
    End Sub
End Class
