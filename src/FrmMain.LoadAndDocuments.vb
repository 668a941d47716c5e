' Runs the main editor window: startup, the word-suggestion list, layout on resize, switching
' between the two views, and the new, open and save commands for the document. The path of the
' open document is held in m_Currentfile and the unsaved-changes state in bIsTextChanged. New,
' open and save read and write both values, so the change prompts work only if every load or save
' keeps them in step. The load handler starts a one-shot timer for an update check on a
' BackgroundWorker, plus two plain threads. The suggestion pages are assembled from two word
' sources that share the PageNum and BasNum counters.
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports System.Drawing.Printing
Imports System.Text
Imports OpenNLP.Tools.SentenceDetect

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once when the form loads. It picks the document to show, fills the editor, sets images
    ''' and panel visibility from the global flags, and finally starts the update timer and two
    ''' worker threads.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns off the framework check that would otherwise throw when a control is touched from
        ' a thread other than the one that created it.
        Control.CheckForIllegalCrossThreadCalls = False
        ' Adds CS_DROPSHADOW to the window class style, which gives the borderless window a drop
        ' shadow.
        SetClassLong(Me.Handle, GCL_STYLE, GetClassLong(Me.Handle, GCL_STYLE) Or CS_DROPSHADOW)
        isReading = False
        g_bMainFormFlag = True
        bIsManMadeEnd = False
        g_BootWindow = 0
        g_FrmName = Me.Name

        showtools(2)

        ' With no remembered document, or one that no longer exists, the bundled InitText.txt is
        ' opened instead. File.Exists returns False for an empty path, so evaluating both sides of
        ' Or is harmless.
        If g_strLastDoc = "" Or Not File.Exists(g_strLastDoc) Then
            m_Currentfile = g_AppPath + "\InitText.txt"
        Else
            m_Currentfile = g_strLastDoc
        End If

        Me.Text = "[DallaRix] " + m_Currentfile
        Dim ext1 As String = System.IO.Path.GetExtension(m_Currentfile).ToLower()
        ' Only .txt and .rtf are reloaded directly. Any other remembered extension, such as a PDF
        ' or Word file, falls back to InitText.txt.
        If ext1 = ".txt" Or ext1 = ".rtf" Then
            RchText.Text = System.IO.File.ReadAllText(m_Currentfile, Encoding.Default)
            ' Text takes RTF as plain characters: an .rtf is read as rich text.
            If ext1 = ".rtf" Then RchText.LoadFile(m_Currentfile, RichTextBoxStreamType.RichText)
        Else
            m_Currentfile = g_AppPath + "\InitText.txt"
            Me.Text = "[DallaRix] " + m_Currentfile
            RchText.Text = System.IO.File.ReadAllText(m_Currentfile, Encoding.Default)
        End If

        If g_bWordPrediction Then
            PictureBox10.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/tools/na11_main_specheck_on01.png")
        Else
            PictureBox10.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/tools/na11_main_specheck_off01.png")
        End If

        Try
            ' Shows the reader view on startup, exactly as a click on its tab would. Any failure
            ' is ignored so that loading continues.
            PicR_Click(sender, Nothing)
        Catch ex As Exception

        End Try
        ' Cleared so that the text just loaded counts as unchanged and does not trigger a save
        ' prompt.
        bIsTextChanged = False
        addvoicepanel()

        Try
            Button3.Image = System.Drawing.Image.FromFile(g_AppPath + "/picture/Buttons/previous.jpg")
            Button4.Image = System.Drawing.Image.FromFile(g_AppPath + "/picture/Buttons/next.jpg")
            If g_bWordPrediction Then
                PictureBox10.Image = System.Drawing.Image.FromFile(g_AppPath + "/picture/tools/na11_main_specheck_on01.png")
            Else
                PictureBox10.Image = System.Drawing.Image.FromFile(g_AppPath + "/picture/tools/na11_main_specheck_off01.png")
            End If

            ' The panels are shaped by BmpRgn from their bitmaps, with magenta (255,0,255) passed
            ' as the key colour.
            PanelVoice.Region = BmpRgn(New Bitmap(g_AppPath + "/picture/main/voicepanel.png"), Color.FromArgb(255, 0, 255))
            picnotice.Region = BmpRgn(New Bitmap(g_AppPath + "/picture/main/try.png"), Color.FromArgb(255, 0, 255))
        Catch ex As Exception
        End Try

        Label3.Text = g_nSpeed
        Me.Opacity = 1
        StopBtnState()
        RchText.Focus()
        nocomboread = 0
        InitComboReader(CombLocal)
        System.Windows.Forms.Application.DoEvents()
        ' A flag value of 0 takes the reader name from the local list g_readers at g_nReader. Any
        ' other value takes it from the network list g_Reader at g_netindex.
        If g_VoiceReaderflag = 0 Then
            lblReader.Text = g_readers(g_nReader).name
        Else
            lblReader.Text = g_Reader(g_netindex).ShowName
        End If
        GTrackBar1.Value = g_nSpeed

        SetFont()
        PictureBox22.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/tools/na11_main_unfold01.png")
        Panel44allshow = False
        ' Puts Panel44 335 pixels in from Panel11's width, shifted by panelOffset.
        Panel44.Left = (Panel11.Width - 335) + panelOffset
        ' Registered copies see the network voice panel, and limited ones also get the notice and
        ' purchase button in place of the HD voice icon. Unregistered copies see the registration
        ' panel instead. lblReader_Click repeats the same choice.
        If g_isactive Then
            Panelnetvoice.Visible = True
            Panelnoreg.Visible = False
            If g_islimited Then
                Lbltishi.Visible = True
                picpurchase.Visible = True
                Pichdvoice.Visible = False
            Else
                Lbltishi.Visible = False
                picpurchase.Visible = False
                Pichdvoice.Visible = True
            End If
        Else
            Panelnetvoice.Visible = False
            Panelnoreg.Visible = True
            PictureBox18.Visible = True
        End If
        InitComboReaderlang(CMBlang)
        ' Timer1 starts the update check once the form is up; see Timer1_Tick.
        Timer1.Enabled = True
        Dim tcard As New Threading.Thread(AddressOf getcard)
        tcard.Start()

        ' Cleared again after every setup step above, immediately before the network-voice thread
        ' starts.
        bIsTextChanged = False
        Dim ThreadNetVoice As New System.Threading.Thread(AddressOf WriteNetvoice)

        ThreadNetVoice.Start()
    End Sub
    '检查更新
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer first makes the check run only once per start. On Error Resume Next
        ' also swallows the exception RunWorkerAsync throws if the worker is still busy.
        On Error Resume Next
        Timer1.Enabled = False
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread and stores the update-check reply in g_checkupdate, which
        ' RunWorkerCompleted reads back on the UI thread.
        On Error Resume Next
        g_checkupdate = WsVoiceSrv.checkupdatebyphp("105", g_SoftVer)

    End Sub

    ''' <summary>
    ''' A reply with no success value is ignored. The update window opens only when success reads
    ''' "true" in any letter case.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        On Error Resume Next
        If g_checkupdate.success Is Nothing Then
            Return
        End If
        If (g_checkupdate.success.ToLower = "true") Then
            Frmcheckupdate.Show()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            WordHelpUp()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            WordHelpDown()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Steps the suggestion list back one page of 10; on page 0 it does nothing. Each page is
    ''' filled from the WordTotalAdBs source first, then topped up from WordTotalAd.
    ''' </summary>
    Private Sub WordHelpUp()
        Try
            Dim strMoreWords As String
            If PageNum > 0 Then
                PageNum = PageNum - 1
                Dim strBasWords As String = spellword.GetSpellWordHelper(spellword.WordTotalAdBs, spellword.g_WordNBas, FString, PageNum * 10, 10, 1)
                ' UBound of the split gives the word count minus one. For 7 words, UBound is 6 and
                ' BasNum is 4. An empty result splits to one empty item, so BasNum is 10 and the
                ' second source is asked for 10 words.
                BasNum = 10 - (UBound(Split(Trim(strBasWords), " ")))
                If UBound(Split(Trim(strBasWords), " ")) < 9 Then
                    ' The second source is read at offset PageNum*10 - BasNum. For example,
                    ' PageNum 2 with BasNum 4 reads 4 words from offset 16.
                    strMoreWords = spellword.GetSpellWordHelper(spellword.WordTotalAd, spellword.g_WordN, FString, (PageNum * 10) - BasNum, BasNum, 2)
                Else
                    strMoreWords = ""
                End If


                Dim Strwh As String = Trim(strBasWords & " " & strMoreWords)
                System.Windows.Forms.Application.DoEvents()
                If Trim(Strwh) <> "" Then
                    AddTotalList(Strwh)
                End If
            End If

            RchText.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Steps the suggestion list forward one page. When the new page turns out empty, PageNum is
    ''' put back, so the list and the counter stay on the last page that had words.
    ''' </summary>
    Private Sub WordHelpDown()
        Try
            Dim strMoreWords As String
            PageNum = PageNum + 1
            Dim strBasWords As String = spellword.GetSpellWordHelper(spellword.WordTotalAdBs, spellword.g_WordNBas, FString, PageNum * 10, 10, 1)
            BasNum = 10 - (UBound(Split(Trim(strBasWords), " ")))
            If UBound(Split(Trim(strBasWords), " ")) < 9 Then
                ' Going forward, the second source is read at BasNum + PageNum*10. For PageNum 1
                ' with BasNum 4, it reads 4 words from offset 14.
                strMoreWords = spellword.GetSpellWordHelper(spellword.WordTotalAd, spellword.g_WordN, FString, BasNum + (PageNum * 10), BasNum, 2)
            Else
                strMoreWords = ""
            End If

            Dim Strwh As String = Trim(strBasWords & " " & strMoreWords)
            System.Windows.Forms.Application.DoEvents()
            If Trim(Strwh) <> "" Then
                AddTotalList(Strwh)
            Else
                PageNum = PageNum - 1
            End If
            RchText.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills ListView1 with at most the first 10 space-separated words of Wordstr.
    ''' </summary>
    Private Sub AddTotalList(ByVal Wordstr As String)
        Try

            Dim nStr() As String = Split(Wordstr, " ")
            Dim DisNum As Long
            ' DisNum is the last index to show. For 4 words it is 3; for 12 words it is capped at
            ' 9.
            If UBound(nStr) < 9 Then
                DisNum = UBound(nStr)
            Else
                DisNum = 9
            End If
            ' Clear removes the columns as well as the items, so the single column is added back
            ' each time.
            ListView1.Clear()
            ListView1.Columns.Add("单词", 200, HorizontalAlignment.Left)
            Dim n As Long
            For n = 0 To DisNum
                Dim LItem As New ListViewItem
                ' The first nine items are labelled 1. to 9. and the tenth is labelled 0.
                If n = 9 Then
                    LItem.Text = "0" & "." & nStr(n)
                Else
                    LItem.Text = (n + 1).ToString & "." & nStr(n)
                End If
                ListView1.Items.Add(LItem)
            Next
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim hRegion As Integer
        ' The rounded region is rebuilt at the new size on every resize. 12 sets the width
        ' and height of the corner ellipse.
        hRegion = CreateRoundRectRgn(0, 0, Me.Width, Me.Height, 12, 12)
        SetWindowRgn(Me.Handle, hRegion, True)
    End Sub

    ''' <summary>
    ''' Recomputes the editor layout from the form height. For example, a height of 600 with
    ''' Panel40.Top at 100 gives Panel40 a height of 484, and RchText then ends 70 pixels above
    ''' Panel40's bottom.
    ''' </summary>
    Private Sub FrmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Panel40.Left = Panel11.Left
        Panel40.Width = Panel11.Width
        Panel40.Height = Me.Height - 16 - Panel40.Top
        RchText.Height = Panel40.Height - 70 - RchText.Top
        PictureBox12.Top = Panel40.Height - 48
        PictureBox13.Top = Panel40.Height - 48
        ' Keeps the bottom buttons at a fixed distance from Panel40's lower edge, whatever the
        ' window height.
        PictureBox11.Top = Panel40.Height - 57
        Panel41.Left = Panel11.Left

        Panel41.Width = Panel11.Width
        Panel41.Height = Panel40.Height
        Panel42.Height = Panel41.Height - 6


    End Sub

    Private Sub PicOCR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicOCR.Click
        ' Opens the menu directly below the button; PictureBox7 and PictureBox5 use the same
        ' placement.
        ContextMenuStrip3.Show(PicOCR, 0, PicOCR.Height)
    End Sub

    ''' <summary>
    ''' Switches to the reader view. The tab images change and the reader panels are shown while
    ''' Panel39 and Panel41 are hidden. currentpanel 0 records which view is active.
    ''' </summary>
    Private Sub PicR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicR.Click
        Panel44.Visible = True
        PicR.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/main/na11_main_reader03.png")
        PicA.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/main/na11_main_upgrade01.png")
        Panel40.Visible = True
        Panel41.Visible = False
        Panel39.Visible = False
        Panel4.Visible = True
        Panel5.Visible = True
        Panel46.Visible = True
        Panel48.Visible = True
        currentpanel = 0
    End Sub


    ''' <summary>
    ''' Mirror of PicR_Click for the second view, which sets currentpanel to 1.
    ''' </summary>
    Private Sub PicA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicA.Click
        Panel44.Visible = False
        PicR.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/main/na11_main_reader01.png")
        PicA.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/main/na11_main_upgrade03.png")
        Panel39.Visible = True
        Panel4.Visible = False
        Panel5.Visible = False
        Panel40.Visible = False
        Panel41.Visible = True
        Panel46.Visible = False
        currentpanel = 1
        Panel48.Visible = False
    End Sub

    ''' <summary>
    ''' Starts a new, empty document, first offering to save unsaved changes. IsNewFile is set
    ''' before the prompt and put back to False on Cancel; SaveFile and SaveAsFile also set it
    ''' False.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        IsNewFile = True
        Try
            If bIsTextChanged Then
                Dim nRet As Integer
                nRet = MsgBox("Do you need save the file?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton1, "DallaRix")
                If nRet = MsgBoxResult.Cancel Then '=2
                    IsNewFile = False
                    Exit Sub

                ElseIf nRet = MsgBoxResult.Yes Then '=6
                    Try

                        Dim inext As String = LCase(System.IO.Path.GetExtension(m_Currentfile))
                        ' A real .txt or .rtf path is saved in place. Anything else, including the
                        ' bundled initial text and text extracted from a PDF or Word file, goes
                        ' through Save As.
                        If m_Currentfile <> "" And m_Currentfile <> g_AppPath + "\InitText.txt" And (inext = ".txt" Or inext = ".rtf") Then
                            SaveFile()
                        ElseIf m_Currentfile = g_AppPath + "\InitText.txt" Then
                            SaveAsFile()
                        Else
                            SaveAsFile()
                        End If
                    Catch ex As Exception 'Save if current document is not untitled...
                    End Try
                    ' A cancelled or failed save leaves the document changed, and it stays.
                    If bIsTextChanged Then Exit Sub
                    m_Currentfile = ""
                    RchText.Text = ""

                    bIsTextChanged = False
                ElseIf nRet = MsgBoxResult.No Then
                    RchText.Text = ""
                    m_Currentfile = ""
                    bIsTextChanged = False
                End If

            Else
                m_Currentfile = ""
                RchText.Text = ""
                bIsTextChanged = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the editor to m_Currentfile. With no path it returns at once, which leaves
    ''' bIsTextChanged set.
    ''' </summary>
    Public Sub SaveFile() '保存文件

        IsNewFile = False
        If m_Currentfile = "" Then

            Exit Sub
        End If

        Try

            ' The format is chosen from the last three characters, in any case. "notes.RTF" is
            ' saved as RTF, and every other name as plain text in the system default ANSI
            ' encoding.
            If UCase(Microsoft.VisualBasic.Right(m_Currentfile, 3)) = "RTF" Then
                RchText.SaveFile(m_Currentfile, RichTextBoxStreamType.RichText) 'Serializes the rich text box contents to RTF,保存为RTF格式

            Else
                ' Mono's plain-text SaveFile ends a line at every wrap and writes ASCII: the text is written as it is.
                System.IO.File.WriteAllText(m_Currentfile, RchText.Text, Encoding.Default) '保存为TXT格式
            End If
            bIsTextChanged = False '保存后，确定文档内容未更改。
        Catch ex As Exception
            ' On failure the message is shown and bIsTextChanged stays True, which makes the
            ' callers keep the document open.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DallaRix")
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a file name and saves under it, and the name becomes the current document.
    ''' </summary>
    Public Sub SaveAsFile()

        IsNewFile = False


        Me.SaveFileDialog1.Filter = "RTF Files (*.rtf)|*.rtf|Text files (*.txt)|*.txt"
        ' The name is blanked before the dialog opens, so a cancelled dialog leaves it empty and
        ' the method leaves without saving.
        Me.SaveFileDialog1.FileName = ""
        Me.SaveFileDialog1.ShowDialog()
        If SaveFileDialog1.FileName = "" Then Exit Sub
        m_Currentfile = SaveFileDialog1.FileName

        Try
            If UCase(Microsoft.VisualBasic.Right(m_Currentfile, 3)) = "RTF" Then
                RchText.SaveFile(m_Currentfile, RichTextBoxStreamType.RichText) 'Serializes the rich text box contents to RTF,保存为RTF格式

            Else
                ' Mono's plain-text SaveFile ends a line at every wrap and writes ASCII: the text is written as it is.
                System.IO.File.WriteAllText(m_Currentfile, RchText.Text, Encoding.Default) '保存为TXT格式
            End If

            bIsTextChanged = False


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DallaRix")
        End Try
    End Sub

    ''' <summary>
    ''' Opens a file into the editor after offering to save changes. g_strLastDoc is set to the
    ''' document being left, before the new one is chosen.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Try

            If bIsTextChanged Then
                Dim nRet As Integer
                nRet = MsgBox("Do you want to save the file?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton1, "DallaRix")
                If nRet = MsgBoxResult.Cancel Then '=2
                    Exit Sub
                ElseIf nRet = MsgBoxResult.Yes Then '=6
                    Try

                        Dim inext As String = LCase(System.IO.Path.GetExtension(m_Currentfile))
                        If m_Currentfile <> "" And m_Currentfile <> g_AppPath + "\InitText.txt" And (inext = ".txt" Or inext = ".rtf") Then
                            SaveFile()
                        ElseIf m_Currentfile = g_AppPath + "\InitText.txt" Then
                            SaveAsFile()
                        Else
                            SaveAsFile()
                        End If
                    Catch ex As Exception 'Save if current document is not untitled...
                    End Try
                    ' A cancelled or failed save leaves the document changed, and it stays open.
                    If bIsTextChanged Then Exit Sub
                    g_strLastDoc = m_Currentfile
                ElseIf nRet = MsgBoxResult.No Then
                    g_strLastDoc = m_Currentfile

                End If

            End If
            OpenFileDialog1.Filter = "All supported files|*.rtf;*.txt;*.pdf;*.doc;*.docx|RTF Files (*.rtf)|*.rtf|text files|*.txt|PDF Files(*.pdf)|*.pdf|Word(*.doc,*.docx)|*.doc;*.docx"
            OpenFileDialog1.FileName = ""
            Dim DGTmp As System.Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog()
            Try

                If OpenFileDialog1.FileName = "" Then Exit Sub
                If DGTmp = DialogResult.OK Then

                    Dim oFilePath As String = OpenFileDialog1.FileName

                    ' PDFs go through PDFExtraer. An empty result while ErrPDFflag is False is
                    ' reported as a file without text, and the previous document stays loaded.
                    If LCase(System.IO.Path.GetExtension(oFilePath)) = ".pdf" Then

                        frmwait.Show(Me)
                        Application.DoEvents()
                        Dim tmpstr As String = FileExtraer.PDFExtraer(oFilePath)
                        If Trim(tmpstr) = "" And ErrPDFflag = False Then
                            MsgBox("Sorry, no text. This PDF file may be a scanned document, or it is protected by copyright. ", MsgBoxStyle.OkOnly, "DallaRix")
                            frmwait.Close()
                            Exit Sub
                        End If
                        If Trim(tmpstr) <> "" Then RchText.Text = tmpstr
                        frmwait.Close()

                    ElseIf UCase(Microsoft.VisualBasic.Right(OpenFileDialog1.FileName, 3)) = "TXT" Then

                        RchText.LoadFile(OpenFileDialog1.FileName, RichTextBoxStreamType.PlainText)

                    Else
                        frmwait.Show(Me)
                        Application.DoEvents()
                        RchText.Text = FileExtraer.OfficeExtraer(oFilePath)
                        frmwait.Close()
                    End If

                End If

                ' Assigning Font applies it to the whole text, so the loaded content ends up in
                ' one face and size. The +1 then -1 pair returns it to the original size.
                RchText.Font = New Font(RchText.Font.Name, RchText.Font.Size + 1)
                RchText.Font = New Font(RchText.Font.Name, RchText.Font.Size - 1)
                Application.DoEvents()

            Catch ex As Exception
                MsgBox("Invalid file format.", MsgBoxStyle.OkOnly, "DallaRix")
                frmwait.Close()
                Exit Sub
            End Try
            ' A PDF or Word path becomes the current file too. Its extension is neither .txt nor
            ' .rtf, so a later save goes through Save As.
            m_Currentfile = OpenFileDialog1.FileName
            bIsTextChanged = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ContextMenuStrip8.Show(PictureBox7, 0, PictureBox7.Height)
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        frmpeup.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the spell menu and ticks the letter, word and sentence items whose global flags are
    ''' on. This handler only ever ticks items; it never unticks them.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ContextMenuStrip6.Show(PictureBox5, 0, PictureBox5.Height)
        Dim letter = CType(ContextMenuStrip6.Items.Item(0), ToolStripMenuItem)
        If g_bSpellLetter = True Then
            letter.Checked = True
        End If
        Dim word = CType(ContextMenuStrip6.Items.Item(1), ToolStripMenuItem)
        If g_bSpellWord = True Then
            word.Checked = True
        End If
        Dim sentence = CType(ContextMenuStrip6.Items.Item(2), ToolStripMenuItem)
        If g_bSpellSen = True Then
            sentence.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Flips word prediction and shows the matching on or off icon.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        If g_bWordPrediction Then
            PictureBox10.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/tools/na11_main_specheck_off01.png")
            g_bWordPrediction = False
        Else
            PictureBox10.Image = System.Drawing.Image.FromFile(System.Windows.Forms.Application.StartupPath + "/picture/tools/na11_main_specheck_on01.png")
            g_bWordPrediction = True
        End If
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
    End Sub

    ''' <summary>
    ''' Opens or closes the voice panel. Each click also hides the notice, resets
    ''' g_noChangeComboflag, and reapplies the registered or unregistered panel choice made at load.
    ''' </summary>
    Private Sub lblReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReader.Click
        g_noChangeComboflag = 0
        picnotice.Visible = False
        If g_isactive Then
            Panelnoreg.Visible = False
            Panelnetvoice.Visible = True
            If g_islimited Then
                Lbltishi.Visible = True
                picpurchase.Visible = True
                Pichdvoice.Visible = False
            Else
                Lbltishi.Visible = False
                picpurchase.Visible = False
                Pichdvoice.Visible = True
            End If
        Else
            Panelnoreg.Visible = True
            Panelnetvoice.Visible = False
        End If
        If PanelVoice.Visible Then
            PanelVoice.Visible = False
        Else
            PanelVoice.Visible = True
        End If
    End Sub
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The dialog is modal, so the main window waits until it closes.
    ''' </summary>
    Private Sub Picmp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picmp3.Click
        frmmp3update.ShowDialog()
    End Sub

#Region " Win. Designer Generated Code "

#End Region

End Class
