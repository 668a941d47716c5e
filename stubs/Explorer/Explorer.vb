' Stand-in for explorer.exe: the URL it is given goes to the link log and the desktop's opener.
Module Explorer
    Sub Main(ByVal args As String())
        shell32.OpenLink(String.Join(" ", args))
    End Sub
End Module
