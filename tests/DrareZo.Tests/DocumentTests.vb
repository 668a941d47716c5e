Imports System.IO
Imports System.Reflection
Imports UglyToad.PdfPig.Writer

Public Class DocumentTests
    Private ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "dallarix-docs-" & Process.GetCurrentProcess().Id)).FullName

    ''' <summary>Runs a form's handler on the UI thread without waiting for it, as a click does when it opens a modal window.</summary>
    Private Sub Click(ByVal f As Form, ByVal handler As String)
        Dim m As MethodInfo = f.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        App.Main.BeginInvoke(New Action(Sub() m.Invoke(f, New Object() {f, EventArgs.Empty})))
    End Sub

    ''' <summary>Waits for the modal window the program shows, answers it (OK unless told how) and returns its type name.</summary>
    Private Function Answer(Optional ByVal how As Action(Of Form) = Nothing) As String
        Dim dlg As Form = Nothing
        Assert.True(App.WaitFor(Function()
                                    dlg = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                    Return dlg IsNot Nothing
                                End Function))
        App.Ui(Sub()
                   If how Is Nothing Then dlg.DialogResult = DialogResult.OK Else how(dlg)
               End Sub)
        Assert.True(App.WaitFor(Function() Not dlg.Visible))
        Return dlg.GetType().Name
    End Function

    ''' <summary>Types a path into the Open dialog, as a user does, and presses Open.</summary>
    Private Sub OpenFile(ByVal file As String)
        Click(App.Main, "PictureBox2_Click")
        Answer(Sub(d)
                   d.ActiveControl.Text = file
                   d.AcceptButton.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Gives the document text and file to the other tests as they were.</summary>
    Private Sub Restore(ByVal text As String, ByVal file As String)
        App.Ui(Sub()
                   App.Main.RchText.Text = text
                   m_Currentfile = file
                   bIsTextChanged = False
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenShowsBothPagesOfAPdfAndRefusesAFakeOne()
        Dim b As New PdfDocumentBuilder()
        Dim font = b.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
        b.AddPage(UglyToad.PdfPig.Content.PageSize.A6).AddText("Page one.", 10, New UglyToad.PdfPig.Core.PdfPoint(20, 200), font)
        b.AddPage(UglyToad.PdfPig.Content.PageSize.A6).AddText("Page two.", 10, New UglyToad.PdfPig.Core.PdfPoint(20, 200), font)
        Dim pdf As String = Path.Combine(Dir, "two.pdf"), fake As String = Path.Combine(Dir, "fake.pdf")
        File.WriteAllBytes(pdf, b.Build())
        File.WriteAllText(fake, "no pdf")
        Dim text0 As String = App.Ui(Function() App.Main.RchText.Text), file0 As String = m_Currentfile
        Try
            OpenFile(pdf)
            Assert.True(App.WaitFor(Function() m_Currentfile = pdf))
            Assert.Equal("Page one." & vbLf & "Page two.", App.Ui(Function() App.Main.RchText.Text).Trim())

            OpenFile(fake)
            ' "Invalid file format.": the text and the current file stay.
            Assert.Equal("MessageBoxForm", Answer())
            Assert.True(ErrPDFflag)
            Assert.Equal(pdf, m_Currentfile)
            Assert.Equal("Page one." & vbLf & "Page two.", App.Ui(Function() App.Main.RchText.Text).Trim())
        Finally
            Restore(text0, file0)
        End Try
    End Sub

    <Fact>
    Public Sub OpenShowsTheTextOfAWord97DocAndRefusesAFakeOne()
        ' Word97.doc: two paragraphs in the smallest Word 97 file antiword reads (its header and one piece of text).
        Dim doc As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Word97.doc"), fake As String = Path.Combine(Dir, "fake.doc")
        File.WriteAllText(fake, "no doc")
        Dim text0 As String = App.Ui(Function() App.Main.RchText.Text), file0 As String = m_Currentfile
        Try
            OpenFile(doc)
            Assert.True(App.WaitFor(Function() m_Currentfile = doc))
            Assert.Equal("First paragraph." & vbLf & "Second paragraph.", App.Ui(Function() App.Main.RchText.Text).Trim())
            ' Right-click Select All takes the whole text, the caret after its closing new line as a click below the text leaves it.
            App.Ui(Sub() App.Main.RchText.Select(App.Main.RchText.TextLength, 0))
            App.Raise(App.Main, "ToolStripMenuItem12_Click")
            Assert.Equal(App.Ui(Function() App.Main.RchText.Text), App.Ui(Function() App.Main.RchText.SelectedText))

            OpenFile(fake)
            Assert.Equal("MessageBoxForm", Answer())
            Assert.Equal(doc, m_Currentfile)
        Finally
            Restore(text0, file0)
        End Try
    End Sub

    <Fact>
    Public Sub SaveWritesTheTextAsItIsAndAnRtfReadsBack()
        ' Longer than a line of the box, so it wraps on screen.
        Dim typed As String = "Café " & String.Join(" ", Enumerable.Repeat("wrapping words", 30)) & vbLf & "End."
        Dim text0 As String = App.Ui(Function() App.Main.RchText.Text), file0 As String = m_Currentfile
        Try
            For Each ext As String In {".txt", ".rtf"}
                Dim f As String = Path.Combine(Dir, "saved" & ext)
                App.Ui(Sub()
                           App.Main.RchText.Text = typed
                           m_Currentfile = f
                       End Sub)
                App.Raise(App.Main, "ToolStripMenuItem5_Click")
                Assert.False(bIsTextChanged)
                Assert.Equal(typed, If(ext = ".txt", File.ReadAllText(f), App.Ui(Function() FileExtraer.OfficeExtraer(f)).TrimEnd(vbLf(0))))
            Next
        Finally
            Restore(text0, file0)
        End Try
    End Sub

    ''' <summary>New and Open answered Yes to saving: a save that fails or is cancelled keeps the text.</summary>
    <Fact>
    Public Sub NewAndOpenKeepTheTextWhenItsSaveFailsOrIsCancelled()
        Dim text0 As String = App.Ui(Function() App.Main.RchText.Text), file0 As String = m_Currentfile
        Dim gone As String = Path.Combine(Dir, "no-such-folder", "notes.txt")
        Try
            For Each f As String In {gone, ""}
                App.Ui(Sub()
                           App.Main.RchText.Text = "Unsaved words."
                           m_Currentfile = f
                           bIsTextChanged = True
                       End Sub)
                Click(App.Main, If(f = "", "PictureBox2_Click", "PictureBox3_Click"))
                Assert.Equal("MessageBoxForm", Answer(Sub(d) d.DialogResult = DialogResult.Yes))
                ' The error of the failed save, or the Save As dialog, cancelled.
                Answer(Sub(d) d.DialogResult = If(f = "", DialogResult.Cancel, DialogResult.OK))
                Assert.False(App.WaitFor(Function() Application.OpenForms.OfType(Of Form)().Any(Function(x) x.Modal AndAlso x.Visible), 2))
                Assert.Equal("Unsaved words.", App.Ui(Function() App.Main.RchText.Text))
                Assert.Equal(f, m_Currentfile)
                Assert.True(bIsTextChanged)
            Next
        Finally
            Restore(text0, file0)
        End Try
    End Sub

    <Fact>
    Public Sub FindSelectsTheMatchAndReplaceAllReplacesEach()
        Dim text0 As String = App.Ui(Function() App.Main.RchText.Text)
        Try
            Dim find As FrmFind = App.Ui(Function()
                                             App.Main.RchText.Text = "A cat, the Cat and a cat."
                                             DrareZo.My.Forms.FrmFind.TxtFind.Text = "cat"
                                             DrareZo.My.Forms.FrmFind.TxtReplace.Text = "dog"
                                             Return DrareZo.My.Forms.FrmFind
                                         End Function)
            App.Raise(find, "cmdFind_Click")
            Assert.Equal("2 3", App.Ui(Function() App.Main.RchText.SelectionStart & " " & App.Main.RchText.SelectionLength))
            Click(find, "cmdReplaceAll_Click")
            Assert.Equal("MessageBoxForm", Answer())
            Assert.Equal("A dog, the dog and a dog.", App.Ui(Function() App.Main.RchText.Text))
        Finally
            Restore(text0, m_Currentfile)
        End Try
    End Sub
End Class
