Public Class frmccup
    Inherits System.Windows.Forms.Form
End Class
