' Stand-in for winmm.dll's MCI string interface (mciSendString), which this machine lacks.
Public Module winmm
    Public Function mciSendString(ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As IntPtr) As Integer
        Return 0
    End Function
    Public Function mciGetErrorString(ByVal dwError As Integer, ByVal lpstrBuffer As String, ByVal uLength As Integer) As Integer
        Return 0
    End Function
End Module
