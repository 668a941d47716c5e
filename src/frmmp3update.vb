Public Class frmmp3update
    Inherits System.Windows.Forms.Form
End Class
