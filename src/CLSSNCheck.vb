''' <summary>
''' Validates a 16-character serial number and derives a software type code from it, both kept in
''' the public fields and in settings.xml under the user documents folder. CheckSN compares
''' characters in four groups of four against values computed from other characters, and returns 111
''' only when every check passes. GetVerBySN maps the ninth character to a type code. The
''' constructor loads the stored serial and derives its type, and setserialnumber stores a new
''' serial and then re-derives the type.
''' </summary>
Public Class CLSSNCheck
    Public SoftwareType As String = ""
    Public serialnumber As String
    Public Function CheckSN(ByVal SN As String) As Integer
        On Error GoTo L0
        Dim CSN() As String, s4() As String, s7() As String, slast() As String
        ' Only indices 1 to 4 of each array are used, each holding one character of a group of
        ' four. Any runtime error, such as Asc("") on a serial shorter than 16 characters or a
        ' non-digit where a digit is expected, jumps to L0 and returns 0.
        ReDim CSN(5), s4(5), s7(5), slast(5) : CheckSN = 0
        CSN(2) = CDbl(CSN(2)) : CSN(1) = LCase(Mid(SN, 1, 1)) : s4(1) = LCase(Mid(SN, 5, 1)) : s7(1) = LCase(Mid(SN, 9, 1)) : slast(1) = LCase(Mid(SN, 13, 1))
        CSN(2) = LCase(Mid(SN, 2, 1)) : s4(2) = LCase(Mid(SN, 6, 1)) : s7(2) = LCase(Mid(SN, 10, 1)) : slast(2) = LCase(Mid(SN, 14, 1))
        CSN(3) = LCase(Mid(SN, 3, 1)) : s4(3) = LCase(Mid(SN, 7, 1)) : s7(3) = LCase(Mid(SN, 11, 1)) : slast(3) = LCase(Mid(SN, 15, 1))
        CSN(4) = LCase(Mid(SN, 4, 1)) : s4(4) = LCase(Mid(SN, 8, 1)) : s7(4) = LCase(Mid(SN, 12, 1)) : slast(4) = LCase(Mid(SN, 16, 1))
        ' A Chr(x Mod 26 + 97) expression always yields a lowercase letter, so those positions
        ' must be letters. The Mod 10 comparisons force digits.
        If s4(2) <> CInt((Asc(s7(3)) * 37 + 13) / 10) Mod 10 Or s4(3) <> Chr((Asc(CSN(1)) * Asc(slast(2)) + s4(2) * 2 + 7) Mod 26 + 97) Then Exit Function

        If s7(2) <> Chr((Asc(slast(3)) + slast(4) + 14 + Asc(s7(4))) Mod 26 + 97) Then Exit Function
        If CSN(3) <> Chr((Asc(CSN(4)) * 2 + Int(slast(4)) + Asc(slast(2)) * 3 + 17) Mod 26 + 97) Then Exit Function

        If slast(2) <> Chr((Asc(s7(2)) * 5 + slast(4) + 11) Mod 26 + 97) Or CSN(2) <> (Asc(s7(2)) * Asc(s7(1)) + Asc(CSN(1))) Mod 10 Then Exit Function

        If slast(4) <> CInt(Asc(slast(3)) * Asc(s7(4)) * 29 / 10) Mod 10 Or slast(1) <> Chr((Asc(s7(2)) + slast(4) + Asc(slast(2))) Mod 26 + 97) Then Exit Function

        If s4(1) <> Chr((Asc(CSN(1)) + CInt(s4(4)) + Asc(s7(2)) * 3) Mod 26 + 97) Then Exit Function
        If CSN(1) <> Chr((Asc(slast(1)) + Int(s4(4)) + 9 + Asc(s7(2)) * 5) Mod 26 + 97) Then Exit Function

        Return 111
L0:
        Return 0
    End Function
    Public Function GetVerBySN(ByVal SN As String) As String

        ' An empty serial gives "ENFR". An unlisted ninth character leaves the previous
        ' SoftwareType in place.
        If UCase(Mid(SN, 1, 1)) = "" Then
            SoftwareType = "ENFR"
        ElseIf UCase(Mid(SN, 9, 1)) = "N" Then
            SoftwareType = "ENET"
        ElseIf UCase(Mid(SN, 9, 1)) = "S" Then
            SoftwareType = "ENEDUP"
        ElseIf UCase(Mid(SN, 9, 1)) = "G" Then
            SoftwareType = "ENEDUE"
        ElseIf UCase(Mid(SN, 9, 1)) = "W" Then
            SoftwareType = "ENLV"
        ElseIf UCase(Mid(SN, 9, 1)) = "P" Then
            SoftwareType = "ENKIDDEMO"
        ElseIf UCase(Mid(SN, 9, 1)) = "Q" Then
            SoftwareType = "ENPR"
        ElseIf UCase(Mid(SN, 9, 1)) = "X" Then
            SoftwareType = "ENUL"
        End If
        Return SoftwareType
    End Function

    Sub setserialnumber(ByVal Str1 As String)
        serialnumber = Str1
        ' The serial is persisted without a CheckSN call.
        xmlConfigure.SetXML(g_MyDocument & "\settings.xml", "FrmSet", "SN", serialnumber)
        xmlConfigure.SetXML(g_MyDocument & "\settings.xml", "FrmSet", "VN", SoftwareType)
        Call GetVerBySN(serialnumber)
    End Sub

    Public Sub New()
        ' The empty default makes GetVerBySN choose "ENFR" when no serial is stored.
        serialnumber = xmlConfigure.LoadXML(g_MyDocument & "\settings.xml", "FrmSet", "SN", "")
        Call GetVerBySN(serialnumber)
    End Sub
End Class
