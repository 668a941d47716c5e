''' <summary>
''' Declares a form class whose body here holds no members.
''' </summary>
Public Class frmwait

End Class
