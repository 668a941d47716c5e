Public Class FrmFind

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        ' Any runtime error is shown in a message box and ends the handler.
        On Error GoTo ErrHandler
        '------------------------------
        'NOTE: Different versions OF
        'Richedit use different
        'constants for Find. The
        'values placed in these contants
        'work fine in Richedit 3.x. Check
        'msdn for the constant values.
        '------------------------------
        Dim findoption As Integer = Nothing
        ' These add RichTextBoxFinds flags: 2 is WholeWord and 4 is MatchCase, so both checked
        ' gives 6.
        If chkWholeWord.Checked Then findoption = findoption + RichTextBoxFinds.WholeWord
        If chkMatchCase.Checked Then findoption = findoption + RichTextBoxFinds.MatchCase
        ' " Finds first occurance of the text in TxtFind.Text.
        ' "Result is -1 if text is not found.
        Dim findResult As Long
        Dim findStart As Long
        ' The caption doubles as the search state. "&Find" searches from position 0 and any other
        ' caption continues, so changing the caption text changes this branch.
        If cmdFind.Text = "&Find" Then
            '    ' finds the first occurance of the text in TxtFind.Text. 
            findResult = FrmMain.RchText.Find(TxtFind.Text, 0, -1, CType(findoption, RichTextBoxFinds))
            If findResult = -1 Then
                MsgBox("Text not found.", MsgBoxStyle.OkOnly, "DallaRix")
                cmdFind.Text = "&Find"
            Else
                ' Mono's Find returns the place but leaves the selection as it was.
                FrmMain.RchText.Select(CInt(findResult), Len(TxtFind.Text))
                FrmMain.RchText.Focus()
                cmdFind.Text = "&Find Next"
            End If
        Else
            '     ' Finds the next occurance of the text in TxtFind.Text
            findStart = FrmMain.RchText.SelectionStart + FrmMain.RchText.SelectionLength
            findResult = FrmMain.RchText.Find(TxtFind.Text, CInt(findStart), -1, CType(findoption, RichTextBoxFinds))
            If findResult = -1 Then
                MsgBox("The specified region has been searched.", MsgBoxStyle.OkOnly, "DallaRix")
                ' Resetting the caption makes the next click search again from the start.
                cmdFind.Text = "&Find"
            Else
                ' Mono's Find returns the place but leaves the selection as it was.
                FrmMain.RchText.Select(CInt(findResult), Len(TxtFind.Text))
                FrmMain.RchText.Focus()
            End If
        End If
        Exit Sub
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "DallaRix")
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    Private Sub cmdReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplace.Click
        On Error GoTo ErrHandler
        ' 'If AT least one of the checkboxes are checked then
        ' 'you need to perform a check before find;
        ' 'Otherwise just clicking find enough would find the 
        ' 'matching text.
        If (chkMatchCase.Checked And FrmMain.RchText.SelectedText <> TxtFind.Text) Or (Not chkMatchCase.Checked And UCase(FrmMain.RchText.SelectedText) <> UCase(TxtFind.Text)) Then
            cmdFind_Click(sender, e)
        Else
            FrmMain.RchText.SelectedText = TxtReplace.Text
            cmdFind_Click(sender, e)
        End If

        Exit Sub
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "DallaRix")
    End Sub
    Private Sub cmdReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReplaceAll.Click
        On Error GoTo ErrHandler
        Dim replCount As Integer
        '----------------------------------
        'Make sure you don't enter an
        'infinite loop if the user tries
        'to replace empty text.
        '----------------------------------
        If TxtFind.Text = "" Then Exit Sub
        Dim start As Long
        Dim findoption As Integer = Nothing
        If chkWholeWord.Checked Then findoption = findoption + RichTextBoxFinds.WholeWord
        If chkMatchCase.Checked Then findoption = findoption + RichTextBoxFinds.MatchCase
        replCount = 0
        start = 0
        With FrmMain
            'Continue searching after the text that was just inserted
            Do While .RchText.Find(TxtFind.Text, CInt(start), -1, CType(findoption, RichTextBoxFinds)) <> -1
                replCount = replCount + 1
                .RchText.Select(.RchText.Find(TxtFind.Text, CInt(start), -1, CType(findoption, RichTextBoxFinds)), Len(TxtFind.Text))
                '---------------------------------
                'SelectedText will be the same
                'as TxtFind.Text (this is why you
                'don't really need a txtFind.Text
                'here.
                '---------------------------------
                FrmMain.RchText.SelectedText = TxtReplace.Text
                ' Setting SelectedText leaves the caret after the inserted text with no selection.
                ' The next search therefore skips the replacement, even if it contains the search
                ' text.
                start = .RchText.SelectionStart + .RchText.SelectionLength
            Loop
            ' When nothing was replaced, no message is shown.
            If replCount > 0 Then
                MsgBox("The specified region has been searched." & vbCrLf & replCount & " replacements have been made.", MsgBoxStyle.OkOnly, "DallaRix")
            End If
            ' 'Reset Find button caption
            cmdFind.Text = "&Find"
        End With

        Exit Sub
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "DallaRix")
    End Sub
    Private Sub FrmFind_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub
    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        ' Only the left button drags the borderless window.
        If MouseButtons = Windows.Forms.MouseButtons.Left Then Modglobal.DragForm(Me)
    End Sub
    Private Sub PictureBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.Image = Image.FromFile(Modglobal.g_AppPath + "/picture/na11_MP3_close02.png")
    End Sub
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = Image.FromFile(Modglobal.g_AppPath + "/picture/na11_MP3_close01.png")
    End Sub

End Class
