' Stand-in for the OpenNLP sentence detector (no model is served here): rule-based sentence starts.
Namespace OpenNLP.Tools.SentenceDetect
    Public Class MaximumEntropySentenceDetector
        Private Shared ReadOnly Abbreviations As String() = {"mr", "mrs", "ms", "dr", "st", "jr", "sr", "prof", "vs", "etc", "inc", "ltd", "co", "no", "e.g", "i.e", "mt", "gen", "col", "capt", "lt", "sgt", "rev", "fig", "jan", "feb", "mar", "apr", "jun", "jul", "aug", "sep", "sept", "oct", "nov", "dec"}

        ''' <summary>Ascending 0-based start of each sentence after the first.</summary>
        Public Function SentencePositionDetect(ByVal text As String) As Integer()
            Dim starts As New List(Of Integer)
            If text Is Nothing Then Return starts.ToArray()
            Dim i As Integer = 0
            While i < text.Length
                Dim c As Char = text(i)
                ' Sentence starts come from punctuation rules and an abbreviation list, not from a
                ' trained maximum-entropy model as in the library.
                If c = "."c OrElse c = "!"c OrElse c = "?"c Then
                    Dim j As Integer = i + 1
                    While j < text.Length AndAlso ".!?""')]".IndexOf(text(j)) >= 0
                        j += 1
                    End While
                    Dim k As Integer = j
                    While k < text.Length AndAlso Char.IsWhiteSpace(text(k))
                        k += 1
                    End While
                    If k > j AndAlso k < text.Length AndAlso Not (c = "."c AndAlso IsAbbreviation(text, i)) _
                        AndAlso Not Char.IsLower(text(k)) Then
                        starts.Add(k)
                    End If
                    i = j
                Else
                    i += 1
                End If
            End While
            Return starts.ToArray()
        End Function

        Public Function SentenceDetect(ByVal text As String) As String()
            Dim result As New List(Of String)
            Dim last As Integer = 0
            For Each p As Integer In SentencePositionDetect(text)
                result.Add(text.Substring(last, p - last).Trim())
                last = p
            Next
            If text IsNot Nothing AndAlso text.Substring(last).Trim() <> "" Then result.Add(text.Substring(last).Trim())
            Return result.ToArray()
        End Function

        Private Shared Function IsAbbreviation(ByVal text As String, ByVal dot As Integer) As Boolean
            Dim s As Integer = dot
            While s > 0 AndAlso (Char.IsLetter(text(s - 1)) OrElse text(s - 1) = "."c)
                s -= 1
            End While
            Dim word As String = text.Substring(s, dot - s).ToLowerInvariant()
            Return word.Length = 1 OrElse Array.IndexOf(Abbreviations, word) >= 0
        End Function
    End Class

    Public Class EnglishMaximumEntropySentenceDetector
        Inherits MaximumEntropySentenceDetector
        ''' <summary>
        ''' The model path is ignored and no file is read, unlike the library's detector, which
        ''' loads its model from it.
        ''' </summary>
        Public Sub New(ByVal modelPath As String)
        End Sub
    End Class
End Namespace

Namespace OpenNLP.Tools.Parser
End Namespace

Namespace OpenNLP.Tools.Util
End Namespace
