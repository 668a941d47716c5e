''' <summary>
''' On load, moves the form to the right edge of the primary screen, 40 pixels above the bottom; a
''' 300x100 form on 1920x1080 goes to (1620, 940).
''' </summary>
Public Class FrmNotifyExist
    Private Sub FrmNotifyExist_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cx As Integer
        Dim cy As Integer
        cx = SystemInformation.PrimaryMonitorSize.Width
        cy = SystemInformation.PrimaryMonitorSize.Height
        Me.Location = New Point(cx - Me.Width, cy - Me.Height - 40)
    End Sub

End Class
