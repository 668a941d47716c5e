Public Class Frmcheckupdate
    Inherits System.Windows.Forms.Form
End Class
