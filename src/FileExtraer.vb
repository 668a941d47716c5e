Public Module FileExtraer
    Public Function PDFExtraer(ByVal path As String) As String
        Return ""
    End Function
    Public Function OfficeExtraer(ByVal path As String) As String
        Return ""
    End Function
End Module
