Public Class frmpeup
    Inherits System.Windows.Forms.Form
End Class
