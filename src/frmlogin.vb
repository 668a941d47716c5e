Public Class frmlogin
    Inherits System.Windows.Forms.Form
    Public Sub AuthSuccess(ByVal code As String)
    End Sub
    Public Sub AuthFailed()
    End Sub
End Class
