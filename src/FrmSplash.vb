''' <summary>
''' Declares the frmsplash class; the code here gives it no members or behavior of its own.
''' </summary>
Public Class frmsplash

End Class
