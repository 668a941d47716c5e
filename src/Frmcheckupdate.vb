''' <summary>
''' Shown by FrmMain's update check when the service answers success "true": tells the version in
''' g_checkupdate.subversion, Download opens g_checkupdate.address in the browser, Later closes.
''' </summary>
Public Class Frmcheckupdate

    Private Sub Frmcheckupdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUpdate.Text = "A new version of DallaRix (" & g_checkupdate.subversion & ") is available."
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        ShellExecute(Me.Handle, "Open", g_checkupdate.address, Nothing, Nothing, 0)
        Me.Close()
    End Sub

    Private Sub cmdLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLater.Click
        Me.Close()
    End Sub
End Class
