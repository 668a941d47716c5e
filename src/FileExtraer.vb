''' <summary>
''' Text of the documents Open hands over: PDF through PdfPig, .rtf through a RichTextBox, Word 97 (.doc) through Debian's antiword, Word (.docx) through the Open XML SDK.
''' </summary>
Public Module FileExtraer

    ''' <summary>
    ''' The text of every page, one after another. ErrPDFflag stays set when the file can't be read (the exception goes on to the caller).
    ''' </summary>
    Public Function PDFExtraer(ByVal path As String) As String
        ErrPDFflag = True
        Dim sb As New System.Text.StringBuilder
        Using doc As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(path)
            For Each page As UglyToad.PdfPig.Content.Page In doc.GetPages()
                sb.AppendLine(UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor.ContentOrderTextExtractor.GetText(page))
            Next
        End Using
        ErrPDFflag = False
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The text of an .rtf, or of a Word document one paragraph a line. A file antiword or the Open XML SDK can't read throws.
    ''' </summary>
    Public Function OfficeExtraer(ByVal path As String) As String
        If LCase(System.IO.Path.GetExtension(path)) = ".rtf" Then
            Using rtb As New RichTextBox
                rtb.LoadFile(path, RichTextBoxStreamType.RichText)
                Return rtb.Text
            End Using
        End If
        If LCase(System.IO.Path.GetExtension(path)) = ".doc" Then
            ' A binary Word 97 .doc is no Open XML package: antiword writes its text, unwrapped, in UTF-8.
            Dim info As New ProcessStartInfo("antiword", "-w 0 -m UTF-8.txt """ & path & """")
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            info.StandardOutputEncoding = System.Text.Encoding.UTF8
            Using pr As Process = Process.Start(info)
                Dim text As String = pr.StandardOutput.ReadToEnd()
                pr.WaitForExit()
                If pr.ExitCode <> 0 Then Throw New System.IO.InvalidDataException("antiword: " & path)
                Return text
            End Using
        End If
        Dim sb As New System.Text.StringBuilder
        Using doc As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(path, False)
            For Each para As DocumentFormat.OpenXml.Wordprocessing.Paragraph In doc.MainDocumentPart.Document.Body.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph)()
                sb.AppendLine(para.InnerText)
            Next
        End Using
        Return sb.ToString()
    End Function
End Module
