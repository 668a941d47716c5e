''' <summary>
''' Tests whether a character position in a text lies inside a number or an abbreviation, and
''' whether a string holds only whitespace. IsAbblist gets the whitespace-bounded word around the
''' position from GetNearestWord and compares it with a fixed abbreviation list. IsStringUnreadable
''' checks each character against a whitespace list through IsInStrArray.
''' </summary>
Public Class CLSTestPrepare
    Public Function IsNumberPoint(ByVal pos As Integer, ByVal text As String) As Boolean
        ' Needs a character on both sides of pos; for "3.5" with pos 1, "3" and "5" are both
        ' numeric, so this returns True.
        If pos > 0 And pos < text.Length - 1 Then
            If IsNumeric(text.Substring(pos - 1, 1)) And IsNumeric(text.Substring(pos + 1, 1)) Then
                Return True
            End If
        End If

        Return False
    End Function

    Public Shared Function IsInStrArray(ByVal item As String, ByVal list As String()) As Boolean
        On Error Resume Next
        Dim str As String
        For Each str In list
            If item = str Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Shared Function IsStringUnreadable(ByVal str As String) As Boolean
        On Error Resume Next
        ' An empty string counts as unreadable, just like an all-whitespace one.
        If str = "" Then
            Return True
        End If
        Dim list() As String = New String(3) {" ", vbLf, vbCr, vbTab}
        Dim i As Integer
        ' Returns False at the first character outside the list, so " x" stops at "x".
        For i = 0 To Len(str) - 1
            If Not IsInStrArray(str.Substring(i, 1), list) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Function IsAbblist(ByVal pos As Integer, ByVal text As String) As Boolean
        On Error Resume Next
        ' A point at the first or last position never counts.
        If pos = 0 Or pos >= text.Length - 1 Then
            Return False
        End If
        ' A point right after a space is not attached to any word.
        If text.Substring(pos - 1, 1) = " " Then
            Return False
        End If
        Dim nearestWord As String = GetNearestWord(pos, text)
        Dim str As String
        ' Matching is exact and case-sensitive, so "mr." gives False.
        For Each str In New String(7) {"Mr.", "Dr.", "a.m.", "p.m.", "A.M.", "P.M.", "A.D.", "B.C."}
            If nearestWord = str Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Words start after a space, line feed or tab and end at one of these or a carriage return. For
    ''' "at 5 p.m. now" with pos on the second point, this returns "p.m.".
    ''' </summary>
    Private Function GetNearestWord(ByVal pos As Integer, ByVal text As String) As String
        On Error Resume Next
        Dim begin As Integer
        Dim i As Integer
        For i = pos To 0 Step -1
            If i = 0 Then
                begin = 0
                Exit For
            ElseIf text.Substring(i - 1, 1) = vbLf Or text.Substring(i - 1, 1) = " " Or text.Substring(i - 1, 1) = vbTab Then
                begin = i
                Exit For
            End If
        Next
        Dim [end] As Integer
        Dim j As Integer
        ' Runs one index past the end, so a word at the end of the text ends at text.Length.
        For j = pos To text.Length
            If j = text.Length Then
                [end] = text.Length
                Exit For
            ElseIf text.Substring(j, 1) = vbLf Or text.Substring(j, 1) = vbCr Or text.Substring(j, 1) = " " Or text.Substring(j, 1) = vbTab Then
                [end] = j
                Exit For
            End If
        Next
        ' An empty span returns Nothing, which matches no abbreviation.
        If begin < [end] Then
            Return text.Substring(begin, [end] - begin)
        Else
            Return Nothing
        End If
    End Function

End Class
