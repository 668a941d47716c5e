' Runs the typing side of the main editor window. A keystroke in RchText can drive word
' prediction: a popup list (Panel45 holding ListView1) is positioned under the caret, and digit
' keys pick an entry that replaces the partial word. Spoken feedback reads the letter, the
' finished word or the finished sentence, according to m_nReadMode. The voice comes from the
' reader context menu and the speed from GTrackBar1, both stored in shared globals. The rest swaps
' button images on hover and press, runs editing commands on RchText, changes the font size and
' folds a tool panel.
Option Explicit On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the partial word before the caret with a numbered prediction entry. It relies on
    ''' FString having been set by rchText_KeyPress just before, with the pressed digit as its last
    ''' character; the digit itself never reaches the text. Key codes other than digits do nothing,
    ''' and any failure, such as a list with fewer entries than the digit asks for, is swallowed so
    ''' the text stays unchanged.
    ''' </summary>
    Private Sub PicKeydown(ByVal Keycode As Integer)
        Dim sWord As String
        Try
            Select Case Keycode
                ' 48 to 57 are the character codes of "0" to "9", since the caller passes Asc of
                ' the typed digit.
                Case 48 To 57
                    RchText.Focus()
                    ' FString is one character longer than the word in the text, because it
                    ' includes the digit. Example: after typing "hel" the caret is at 10 and the
                    ' digit "2" gives FString "hel2" (length 4). SelectionStart becomes 10 + 1 - 4
                    ' = 7 and the length becomes 3, which selects "hel".
                    RchText.SelectionStart = RchText.SelectionStart + 1 - Len(FString)
                    RchText.SelectionLength = Len(FString) - 1
                    If Keycode = 48 Then
                        ' "0" stands for the tenth entry, so the list needs at least ten items for
                        ' this key to work.
                        sWord = ClearWord(ListView1.Items(9).Text)
                    Else
                        ' Keys "1" to "9" map to indexes 0 to 8. Example: code 51 gives Chr "3",
                        ' Val 3, index 2.
                        sWord = ClearWord(ListView1.Items(Val(Chr(Keycode)) - 1).Text)
                    End If
                    ' The partial word is deleted only once the list entry is read. If that
                    ' lookup throws, the Catch leaves the text as it was.
                    RchText.SelectedText = ""
                    RchText.SelectedText = sWord
                    ' SelectWordStr1 keeps the word that was inserted, and it is shared with other
                    ' code of the form.
                    SelectWordStr1 = sWord
                    ' Collapsing the selection leaves the caret just after the inserted word, so
                    ' the next key continues from there.
                    RchText.SelectionLength = 0
            End Select
        Catch EX As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text after the last "." in str. Each "." found overwrites sWord, so the last one
    ''' wins. Examples: "3.hello" gives "hello", "1.a.b" gives "b", and text with no "." or ending
    ''' in "." gives an empty string. PicKeydown uses this to strip the numbering from list entries.
    ''' </summary>
    Private Function ClearWord(ByVal str As String) As String
        Dim i As Integer
        Dim sTempWord As String
        Dim sWord As String
        sWord = ""
        Try
            For i = 1 To Len(str)
                sTempWord = Mid$(str, i, 1)
                If sTempWord = "." Then
                    ' Mid$ with a length past the end of the string returns the rest of the string
                    ' and does not fail.
                    sWord = Mid$(str, i + 1, Len(str))
                End If
            Next
        Catch Ex As Exception
        End Try

        Return sWord
    End Function

    ''' <summary>
    ''' The key has not been inserted into RchText yet when this runs. GetWord and GetSen therefore
    ''' see the text up to the caret without the new character, and SelectionStart is still the
    ''' position before it.
    ''' </summary>
    Private Sub rchText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RchText.KeyPress
        Dim sSay As String = ""
        If g_bWordPrediction Then
            ' The key is not in the text yet, so FString is the word with it; PicKeydown replaces
            ' all but its last character.
            FString = GetWord() & e.KeyChar
            ' A digit typed while the popup is visible picks an entry. Setting Handled keeps the
            ' digit out of the text and also skips the speech block below.
            If Panel45.Visible And Char.IsDigit(e.KeyChar) Then
                PicKeydown(Asc(e.KeyChar))
                e.Handled = True
                Panel45.Visible = False
            ElseIf ISWordFinish(e.KeyChar) Then
                Panel45.Visible = False
            Else
                ' WordHelpDown steps to page 0 and back to -1 when no word begins with FString.
                PageNum = -1
                WordHelpDown()
                ' GetPositionFromCharIndex is relative to RchText, so adding RchText.Left and Top
                ' moves it into the coordinates of RchText's container. This only lines up while
                ' Panel45 shares that container. The extra Font.Height puts the popup one text
                ' line below the caret.
                Panel45.Location = RchText.GetPositionFromCharIndex(RchText.SelectionStart) + New Size(RchText.Left, RchText.Top + RchText.Font.Height)
                Panel45.Visible = (PageNum = 0)
            End If
        End If
        ' Speech runs only when the key was not consumed as a prediction choice. The three checks
        ' run in order and each can overwrite sSay, so a sentence beats a word and a word beats a
        ' letter. Example in mode 4 with ".": sSay becomes ".", then the word before the caret,
        ' and finally the sentence from GetSen.
        If g_bIsSpell And Not e.Handled Then
            ' The letter in modes 0, 3, 4, 6; the finished word in 1, 3, 4, 5; the finished
            ' sentence in 2, 4, 5, 6.
            If m_nReadMode = 0 Or m_nReadMode = 3 Or m_nReadMode = 4 Or m_nReadMode = 6 Then sSay = e.KeyChar
            ' Because the delimiter is not in the text yet, GetWord returns the word just typed.
            ' If the previous character was also a delimiter, GetWord returns an empty string and
            ' nothing is spoken.
            If (m_nReadMode = 1 Or m_nReadMode = 3 Or m_nReadMode = 4 Or m_nReadMode = 5) And ISWordFinish(e.KeyChar) Then sSay = GetWord()
            ' m_nReadMode >= 4 covers modes 4, 5 and 6.
            If (m_nReadMode = 2 Or m_nReadMode >= 4) And ISSenfinish(e.KeyChar) Then sSay = GetSen()
            ' Trim drops keys that speak as blanks. For example, a space in mode 0 produces no
            ' speech.
            If Trim(sSay) <> "" Then
                ' g_VoiceReaderflag 0 selects the frmsystem TTS path. Any other value uses
                ' VoiceTotal with the reader key g_wReader and speed g_nSpeed, which
                ' ContextMenuStrip1_ItemClicked and GTrackBar1_ValueChanged set.
                If g_VoiceReaderflag = 0 Then
                    My.Forms.frmsystem.TTSSpeakString(Trim(sSay))
                Else
                    My.Forms.frmsystem.VoiceTotal.Speakstring(Trim(sSay), "", g_wReader, g_nSpeed)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the three spelling flags into the m_nReadMode number that rchText_KeyPress tests.
    ''' Letter alone gives 0, word alone 1, sentence alone 2, letter and word 3, all three 4, word
    ''' and sentence 5, letter and sentence 6. With all three flags False no branch matches, and
    ''' m_nReadMode keeps its previous value.
    ''' </summary>
    Private Sub GetReadMode()
        Try

            If g_bSpellLetter = True And g_bSpellWord = False And g_bSpellSen = False Then
                m_nReadMode = 0
            ElseIf g_bSpellLetter = False And g_bSpellWord = True And g_bSpellSen = False Then
                m_nReadMode = 1
            ElseIf g_bSpellLetter = False And g_bSpellWord = False And g_bSpellSen = True Then
                m_nReadMode = 2
            ElseIf g_bSpellLetter = True And g_bSpellWord = True And g_bSpellSen = False Then
                m_nReadMode = 3
            ElseIf g_bSpellLetter = True And g_bSpellWord = True And g_bSpellSen = True Then
                m_nReadMode = 4
            ElseIf g_bSpellLetter = False And g_bSpellWord = True And g_bSpellSen = True Then
                m_nReadMode = 5
            ElseIf g_bSpellLetter = True And g_bSpellWord = False And g_bSpellSen = True Then
                m_nReadMode = 6
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tells whether a character ends a word: period, space, semicolon, comma, question mark,
    ''' exclamation mark, double quote or carriage return. Line feed is not in the list, and GetWord
    ''' tests it separately.
    ''' </summary>
    Private Function ISWordFinish(ByVal chr As Char) As Boolean

        ' Indexes 0 to 6 are filled. These assignments sit outside the Try.
        Dim arrDelimiter(10) As String
        Dim i As Integer
        Dim bWordFinish As Boolean = False
        arrDelimiter(0) = "."
        arrDelimiter(1) = " "
        arrDelimiter(2) = ";"
        arrDelimiter(3) = ","
        arrDelimiter(4) = "?"
        arrDelimiter(5) = "!"
        arrDelimiter(6) = """"

        Try
            For i = 0 To 6
                ' The Char is compared with one-character strings. The carriage return test sits
                ' inside the loop, so it matches on the first pass for that character.
                If arrDelimiter(i) = chr Or chr = vbCr Then
                    bWordFinish = True
                    Exit For
                End If
            Next i

        Catch ex As Exception

        End Try
        Return bWordFinish
    End Function

    ''' <summary>
    ''' Tells whether a character ends a sentence: period, semicolon, comma, question mark,
    ''' exclamation mark or carriage return. A comma also counts, so sentence reading speaks each
    ''' clause. Space and double quote are not included.
    ''' </summary>
    Private Function ISSenfinish(ByVal chr As Char) As Boolean
        ' Indexes 0 to 4 are filled. As in ISWordFinish, the assignments are outside the Try.
        Dim arrDelimiter(10) As String
        Dim i As Integer
        Dim bSenFinish As Boolean = False
        arrDelimiter(0) = "."
        arrDelimiter(1) = ";"
        arrDelimiter(2) = ","
        arrDelimiter(3) = "?"
        arrDelimiter(4) = "!"

        Try
            For i = 0 To 4
                If arrDelimiter(i) = chr Or chr = vbCr Then
                    bSenFinish = True
                    Exit For
                End If
            Next i

        Catch ex As Exception

        End Try
        Return bSenFinish
    End Function

    ''' <summary>
    ''' Returns the text between the caret and the nearest earlier word delimiter or line feed,
    ''' excluding the delimiter. With no delimiter before the caret, it returns everything from the
    ''' start of the text. Errors are swallowed and give an empty string.
    ''' </summary>
    Private Function GetWord() As String
        Dim nStart As Integer
        Dim nCurrentPos As Integer = RchText.SelectionStart
        Dim x As String = ""
        Dim y As String
        Dim t As String
        Dim j As Integer
        t = RchText.Text
        ' A caret at the very start has no word before it, and returning here avoids reading index
        ' -1.
        If nCurrentPos = 0 Then
            Return ""
        End If

        Try
            ' j is a 1-based position, so the character examined is at index j - 1, the one just
            ' left of position j.
            For j = nCurrentPos To 1 Step -1
                y = t.Substring(j - 1, 1)
                ' A line feed directly before the caret is not treated as a boundary, and the scan
                ' carries on to earlier characters. Example: text "ab" followed by a line feed,
                ' caret 3, returns all three characters, including the line feed.
                If y = vbLf And j = nCurrentPos Then

                ElseIf y = vbLf Or ISWordFinish(y) Then
                    nStart = j
                    Exit For
                Else
                    ' Resetting to 0 on each non-delimiter means that, if the loop ends without a
                    ' match, the word starts at the beginning of the text.
                    nStart = 0
                End If
            Next j
            x = t.Substring(nStart, nCurrentPos - nStart)
        Catch ex As Exception

        End Try

        Return x
    End Function

    ''' <summary>
    ''' Works like GetWord but stops at sentence delimiters from ISSenfinish or a line feed. It
    ''' returns the text of the current sentence up to the caret.
    ''' </summary>
    Private Function GetSen() As String
        Dim nStart As Integer
        Dim nCurrentPos As Integer = RchText.SelectionStart
        Dim x As String = ""
        Dim y As String
        Dim t As String
        Dim j As Integer
        t = RchText.Text
        If nCurrentPos = 0 Then
            Return ""
        End If

        Try
            For j = nCurrentPos To 1 Step -1
                y = t.Substring(j - 1, 1)
                If y = vbLf And j = nCurrentPos Then

                ElseIf y = vbLf Or ISSenfinish(y) Then
                    nStart = j
                    Exit For
                Else
                    nStart = 0
                End If
            Next j
            ' Example: "Hi, you" with caret 7 stops at the comma at position 3 and returns " you".
            ' The leading space is removed by Trim in rchText_KeyPress.
            x = t.Substring(nStart, nCurrentPos - nStart)
        Catch ex As Exception

        End Try

        Return x
    End Function

    ''' <summary>
    ''' The clicked menu item's index is used as the voice index into g_Reader, so the menu
    ''' items must stay in the same order as g_Reader.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim j As Integer
        Dim i As Integer
        ' The loop compares by reference to find the clicked item's position. On a match it exits
        ' with j at that position.
        For i = 0 To ContextMenuStrip1.Items.Count - 1
            If ContextMenuStrip1.Items.Item(i) Is e.ClickedItem Then
                j = i
                Exit For
            Else
                j = -1
            End If
        Next

        ' j picks the voice. The label shows its Name and g_wReader keeps its Key, which
        ' rchText_KeyPress later passes to Speakstring.
        lblReader.Text = g_Reader(j).Name
        g_nReader = j
        g_wReader = g_Reader(g_nReader).Key

        Dim itemnolonger As ToolStripMenuItem
        ' lastreader must hold the index of the previously checked item so that its check mark can
        ' be cleared. Both lookups cast to ToolStripMenuItem, so every item at these indexes must
        ' be that type.
        itemnolonger = ContextMenuStrip1.Items(lastreader)
        itemnolonger.Checked = False
        lastreader = g_nReader
        Dim itemclickonce As ToolStripMenuItem
        itemclickonce = ContextMenuStrip1.Items(g_nReader)
        itemclickonce.Checked = True
    End Sub

    ''' <summary>
    ''' The value is shown in Label3 and becomes g_nSpeed, the speed passed with each VoiceTotal
    ''' request.
    ''' </summary>
    Private Sub GTrackBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GTrackBar1.ValueChanged
        Label3.Text = GTrackBar1.Value
        g_nSpeed = GTrackBar1.Value
    End Sub

    ''' <summary>
    ''' While g_isbackgroundcolor is True, text changes neither mark the document as modified nor
    ''' trigger the one-shot undo below.
    ''' </summary>
    Private Sub RchText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RchText.TextChanged
        If g_isbackgroundcolor = True Then
            Exit Sub
        End If

        bIsTextChanged = True
        Try
            ' An empty new document does not count as changed, so clearing a fresh file leaves
            ' bIsTextChanged False.
            If IsNewFile = True And RchText.Text = "" Then
                bIsTextChanged = False
            End If

            ' When UNDO is 1, this change is reverted once: UNDO goes back to 0 before the undo
            ' raises TextChanged again.
            If UNDO = 1 Then
                UNDO = 0
                RchText.Undo()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Try
            RchText.Copy()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Try
            ' Mono pastes a RichTextBox's copy as RTF, which Undo can't take back and which ends in a new line: the text is pasted.
            RchText.Paste(DataFormats.GetFormat(DataFormats.Text))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enlarges the whole control's font by two points. New Font with a name and size creates a
    ''' regular style, so bold or italic set on the control's font is not kept.
    ''' </summary>
    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        On Error Resume Next
        RchText.Font = New Font(RchText.Font.Name, RchText.Font.Size + 2)
        ' g_strFontSize is read back from the font actually applied, so it stays correct even when
        ' the assignment fails.
        g_strFontSize = RchText.Font.Size
    End Sub

    ''' <summary>
    ''' Shrinks the font by two points. At a size of 2, the next step asks for 0, which Font
    ''' rejects; On Error Resume Next then leaves the font at 2.
    ''' </summary>
    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        On Error Resume Next
        RchText.Font = New Font(RchText.Font.Name, RchText.Font.Size - 2)
        g_strFontSize = RchText.Font.Size
    End Sub

#Region "Èí¼þÉèÖÃƵ³ÝÌƼ"
    Private Sub picsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picsetting.Click
        frmminisettings.ShowDialog()
    End Sub

    Private Sub picsetting_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picsetting.MouseDown
        ' Each button has three images: 01 for normal, 02 for hover and 03 for pressed. Each is
        ' loaded from disk under g_AppPath on every event, and a missing file raises an exception
        ' from the handler.
        picsetting.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_setting03.png")
    End Sub

    Private Sub picsetting_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picsetting.MouseEnter
        picsetting.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_setting02.png")
    End Sub

    Private Sub picsetting_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picsetting.MouseLeave
        picsetting.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_setting01.png")
    End Sub

    Private Sub Picprev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picprev.MouseDown
        ' The previous, next and stop buttons only change their image while isReading is True, so
        ' they keep their current look when nothing is being read.
        If isReading Then
            Picprev.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_pre03.png")
        End If
    End Sub
    Private Sub Picprev_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picprev.MouseEnter
        If isReading Then
            Picprev.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_pre02.png")
        End If
    End Sub
    Private Sub Picprev_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picprev.MouseLeave
        If isReading Then
            Picprev.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_pre01.png")
        End If
    End Sub

    Private Sub PicNext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicNext.MouseDown
        If isReading Then
            PicNext.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_next03.png")
        End If
    End Sub
    Private Sub PicNext_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicNext.MouseEnter
        If isReading Then
            PicNext.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_next02.png")
        End If
    End Sub
    Private Sub PicNext_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicNext.MouseLeave
        If isReading Then
            PicNext.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_next01.png")
        End If
    End Sub

    Private Sub PicStop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicStop.MouseDown
        If isReading Then
            PicStop.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_stop03.png")
        End If
    End Sub
    Private Sub PicStop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicStop.MouseEnter
        If isReading Then
            PicStop.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_stop02.png")
        End If

    End Sub
    Private Sub PicStop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicStop.MouseLeave
        If isReading Then
            PicStop.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_stop01.png")
        End If
    End Sub

    Private Sub PicPause_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPause.MouseDown
        ' Pause, read and resume change their image whatever the reading state is. Read and resume
        ' share the same play images.
        PicPause.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_pause03.png")
    End Sub
    Private Sub PicPause_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPause.MouseEnter
        PicPause.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_pause02.png")
    End Sub
    Private Sub PicPause_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPause.MouseLeave
        PicPause.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_pause01.png")
    End Sub

    Private Sub PicRead_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicRead.MouseDown
        PicRead.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_play03.png")
    End Sub
    Private Sub PicRead_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicRead.MouseEnter
        PicRead.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_play02.png")
    End Sub
    Private Sub PicRead_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicRead.MouseLeave
        PicRead.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_play01.png")
    End Sub
    Private Sub PicResume_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicResume.MouseDown

        PicResume.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_play03.png")
    End Sub
    Private Sub PicResume_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicResume.MouseEnter
        PicResume.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_play02.png")
    End Sub
    Private Sub PicResume_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicResume.MouseLeave
        PicResume.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_play01.png")
    End Sub
#End Region

#Region "tools toolbar set"


    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        ' The tools bar loads its images from Application.StartupPath, not g_AppPath. The two have
        ' to point to folders with the same picture layout.
        PictureBox3.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_new01.png")
    End Sub

    ''' <summary>
    ''' MouseMove fires on every pointer movement over the button, so the hover image is reloaded
    ''' repeatedly and not once per entry.
    ''' </summary>
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        PictureBox3.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_new02.png")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_open01.png")
    End Sub

    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        PictureBox2.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_open02.png")
    End Sub

    Private Sub PictureBox7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_save01.png")
    End Sub

    Private Sub PictureBox7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseMove
        PictureBox7.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_save02.png")
    End Sub

    Private Sub PictureBox4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.MouseLeave
        PictureBox4.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_copy01.png")
    End Sub

    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        PictureBox4.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_copy02.png")
    End Sub

    Private Sub PictureBox14_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.MouseLeave
        PictureBox14.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_cut01.png")
    End Sub

    Private Sub PictureBox14_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseMove
        PictureBox14.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_cut02.png")
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_paste01.png")
    End Sub

    Private Sub PictureBox8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseMove
        PictureBox8.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_paste02.png")
    End Sub

    Private Sub PictureBox21_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.MouseLeave
        PictureBox21.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_undo01.png")
    End Sub

    Private Sub PictureBox21_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseMove
        PictureBox21.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_undo02.png")
    End Sub
    Private Sub PictureBox15_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.MouseLeave
        PictureBox15.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_replace01.png")
    End Sub

    Private Sub PictureBox15_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseMove
        PictureBox15.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_replace02.png")
    End Sub

    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseLeave
        PictureBox6.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_pe01.png")
    End Sub

    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseMove
        PictureBox6.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_pe02.png")
    End Sub

    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_r4_tye01.png")
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        PictureBox5.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_r4_tye02.png")
    End Sub

    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.MouseLeave
        PictureBox9.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_spehelper01.png")
    End Sub

    Private Sub PictureBox9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseMove
        PictureBox9.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_spehelper02.png")
    End Sub

    Private Sub PictureBox10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.MouseLeave
        ' The image shows the current word prediction setting, with on and off variants for both
        ' the normal and the hover state.
        If g_bWordPrediction Then
            PictureBox10.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_specheck_on01.png")
        Else
            PictureBox10.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_specheck_off01.png")
        End If
    End Sub

    Private Sub PictureBox10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseMove
        If g_bWordPrediction Then
            PictureBox10.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_specheck_on02.png")
        Else
            PictureBox10.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_specheck_off02.png")
        End If
    End Sub

    Private Sub PictureBox16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.MouseLeave
        PictureBox16.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_cc01.png")
    End Sub

    Private Sub PictureBox16_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseMove
        PictureBox16.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_cc02.png")
    End Sub

    Private Sub PictureBox22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        ' Toggles Panel44 between two left positions 180 pixels apart. With Panel11 900 wide and
        ' panelOffset "0", it sits at 385 when fully shown and at 565 when folded.
        If Panel44allshow = True Then
            ' Shows the unfold image while the panel is folded, and the fold image after it is
            ' shown fully again.
            PictureBox22.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_unfold01.png")
            Panel44allshow = False
            ' panelOffset is a String that Visual Basic adds as a number here, so it must hold numeric
            ' text or this assignment throws.
            Panel44.Left = Panel11.Width - 335 + panelOffset
        Else
            PictureBox22.Image = Image.FromFile(Application.StartupPath + "/picture/tools/na11_main_fold01.png")
            Panel44allshow = True
            Panel44.Left = Panel11.Width - 515 + panelOffset
        End If
    End Sub

    ''' <summary>
    ''' Cut, like copy and paste, acts on RchText's current selection. Errors such as an unavailable
    ''' clipboard are swallowed.
    ''' </summary>
    Private Sub PictureBox14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        Try
            RchText.Cut()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Undo raises TextChanged like any edit, and RchText_TextChanged then marks the document as
    ''' changed.
    ''' </summary>
    Private Sub PictureBox21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        Try
            RchText.Undo()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' FrmFind opens modally, so the main form waits until the dialog closes.
    ''' </summary>
    Private Sub PictureBox15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        Try
            FrmFind.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "FileBar"
    Private Sub Panel33_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel33.MouseEnter
        ' The help, minimize, maximize and close panels swap their background image between 01
        ' (normal) and 02 (hover), with no pressed state.
        Panel33.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_help02.png")
    End Sub

    Private Sub Panel33_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel33.MouseLeave
        Panel33.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_help01.png")
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

    End Sub

    Private Sub Panel34_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel34.MouseDown

    End Sub
    Private Sub Panel34_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel34.MouseEnter
        Panel34.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_min02.png")
    End Sub

    Private Sub Panel34_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel34.MouseLeave
        Panel34.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_min01.png")
    End Sub

    Private Sub Panel35_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel35.MouseEnter
        Panel35.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_max02.png")
    End Sub

    Private Sub Panel35_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel35.MouseLeave
        Panel35.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_max01.png")
    End Sub

    Private Sub Panel36_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel36.MouseEnter
        Panel36.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_close02.png")
    End Sub

    Private Sub Panel36_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel36.MouseLeave
        Panel36.BackgroundImage = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_close01.png")
    End Sub
#End Region

#Region "Picother"
    Private Sub Picmp3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picmp3.MouseEnter
        Picmp3.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_mp302.png")
    End Sub

    Private Sub Picmp3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Picmp3.MouseLeave
        Picmp3.Image = Image.FromFile(g_AppPath + "/picture/main/button/na11_main_mp301.png")
    End Sub
    Private Sub PicR_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicR.MouseEnter
        ' The hover effect for PicR only applies while currentpanel is 1, so its image is left
        ' alone in any other panel state.
        If currentpanel = 1 Then
            PicR.Image = Image.FromFile(g_AppPath + "/picture/main/na11_main_reader02.png")
        End If

    End Sub

    Private Sub PicR_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicR.MouseLeave
        If currentpanel = 1 Then
            PicR.Image = Image.FromFile(g_AppPath + "/picture/main/na11_main_reader01.png")
        End If
    End Sub

    Private Sub PicA_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicA.MouseEnter
        ' PicA reacts to hover only while currentpanel is 0, the opposite state from PicR.
        If currentpanel = 0 Then
            PicA.Image = Image.FromFile(g_AppPath + "/picture/main/na11_main_upgrade02.png")
        End If
    End Sub

    Private Sub PicA_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicA.MouseLeave
        If currentpanel = 0 Then
            PicA.Image = Image.FromFile(g_AppPath + "/picture/main/na11_main_upgrade01.png")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Limits the form's maximum size to the working area of the screen it is on, so a maximized
    ''' window leaves out the area the working area excludes, such as the taskbar.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MaximumSize = New System.Drawing.Size(System.Windows.Forms.Screen.GetWorkingArea(Me).Width, System.Windows.Forms.Screen.GetWorkingArea(Me).Height)
    End Sub

    Private Sub PictureBox11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseDown
        ' The PictureBox11 images sit directly in the picture folder, not in main/button, with the
        ' same 01, 02, 03 state numbering.
        PictureBox11.Image = Image.FromFile(g_AppPath + "/picture/na11_main_fbar03.png")
    End Sub
    Private Sub PictureBox11_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseEnter
        PictureBox11.Image = Image.FromFile(g_AppPath + "/picture/na11_main_fbar02.png")
    End Sub
    Private Sub PictureBox11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.MouseLeave
        PictureBox11.Image = Image.FromFile(g_AppPath + "/picture/na11_main_fbar01.png")
    End Sub

    Public teshuflag As Integer = 0
    Public nocomboread As Integer = 0
    Public ConverttoMini As Boolean = False
    Private exitflag As Boolean = False
    Private bIsMax As Boolean = False
    ''' <summary>
    ''' currentpanel decides which of PicR (1) and PicA (0) responds to hover.
    ''' </summary>
    Public currentpanel As Integer = 0
    Private _resizeDir As ResizeDirection = ResizeDirection.None
    Public readflag As Integer = 0
    ''' <summary>
    ''' True while Panel44 is fully shown. PictureBox22_Click flips it and moves the panel to match.
    ''' </summary>
    Private Panel44allshow As Boolean = True
    ''' <summary>
    ''' A String initialised from the number 0, so it holds "0". PictureBox22_Click adds it
    ''' numerically to the panel position.
    ''' </summary>
    Private panelOffset As String = 0

    Public g_sampleplay_1 As Boolean = False
    Public g_sampleplay_2 As Boolean = False
    Public g_sampleplay_3 As Boolean = False
    Public g_sampleplay_4 As Boolean = False
End Class
