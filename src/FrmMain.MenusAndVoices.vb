' Handles the main form's menu, context-menu and hover events: picture boxes swap between two
' image files on mouse enter and leave, edit items forward to the RichTextBox RchText, and help,
' order and feedback items open the help file or web pages. Voice choice runs through shared
' state: a language pick in CMS_languages or CMBlang rebuilds the g_Reader array from
' new_arrayVoice for that language and fills CMS_readers or CMBnetvoice, and a reader pick then
' sets g_nReader and g_wReader from that array. Reader menus are ignored while isReading is set,
' and del_fb and del_nb stop reading through PicStop_Click before switching voice.
Imports System.IO


Imports System.Security.AccessControl
Imports System.Management

Imports System.Net

Imports Microsoft.Win32
Imports System.Data.OleDb

Imports System.Web


Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    '//0818



    Private Sub PictureBox12_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.MouseEnter
        ' Each hover pair loads the image ending in 02 on enter and the one ending in 01 on leave,
        ' reading the file from disk on every event; these paths are built from g_AppPath.
        Me.PictureBox12.Image = Image.FromFile(g_AppPath & "/picture/NR_Reader_zoomin02.png")
    End Sub

    Private Sub PictureBox12_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.MouseLeave
        Me.PictureBox12.Image = Image.FromFile(g_AppPath & "/picture/NR_Reader_zoomin01.png")
    End Sub

    Private Sub PictureBox13_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseEnter
        Me.PictureBox13.Image = Image.FromFile(g_AppPath & "/picture/NR_Reader_zoomout02.png")
    End Sub

    Private Sub PictureBox13_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.MouseLeave
        Me.PictureBox13.Image = Image.FromFile(g_AppPath & "/picture/NR_Reader_zoomout01.png")
    End Sub

    Private Sub AboutUsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutUsToolStripMenuItem.Click
        About.ShowDialog(Me)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

    End Sub

    ''' <summary>
    ''' Toggles the spelling flags: item 0 drives g_bSpellLetter, item 1 g_bSpellWord and item 2
    ''' g_bSpellSen, and the item's check mark always ends up matching its flag.
    ''' </summary>
    Private Sub ContextMenuStrip6_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip6.ItemClicked

        Dim sel As Integer
        Dim i, its As Integer

        Dim clickedItem As System.Windows.Forms.ToolStripMenuItem

        its = ContextMenuStrip6.Items.Count
        ' Finds the clicked item's index.
        For i = 0 To ContextMenuStrip6.Items.Count - 1
            If ContextMenuStrip6.Items(i) Is e.ClickedItem Then
                sel = i
                Exit For
            End If
            sel = -1
        Next

        clickedItem = ContextMenuStrip6.Items(sel)

        ' A checked item is unchecked and its flag cleared; an unchecked one sets its flag first
        ' and is then checked, so items past index 2 only flip their check mark.
        If clickedItem.Checked = True Then

            clickedItem.Checked = False

            Select Case sel

                Case 0
                    g_bSpellLetter = False
                Case 1
                    g_bSpellWord = False
                Case 2
                    g_bSpellSen = False

            End Select

        Else

            Select Case sel

                Case 0
                    g_bSpellLetter = True
                Case 1
                    g_bSpellWord = True
                Case 2
                    g_bSpellSen = True
            End Select


            clickedItem.Checked = True

        End If

    End Sub

    ''' <summary>
    ''' Starts the help file beside the executable with its associated program; any failure, such as
    ''' a missing file, is swallowed and the item does nothing.
    ''' </summary>
    Private Sub HelpFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpFileToolStripMenuItem.Click

        Try
            System.Diagnostics.Process.Start(g_AppPath & "\DallaRix.CHM")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub VisitDallaRixWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitDallaRixWebsiteToolStripMenuItem.Click
        ' Opens the page by handing the address to explorer.exe through Shell, so the system's
        ' default handling of the address applies.
        Shell("explorer.exe " & "http://www.vendor.example", AppWinStyle.NormalFocus)
    End Sub

    Private Sub AddMoreVoicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMoreVoicesToolStripMenuItem.Click
        Shell("explorer.exe " & "http://www.vendor.example/order_information.php#voices", AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' The image depends on Panel44allshow: fold images while it is set, unfold images otherwise;
    ''' these paths use Application.StartupPath instead of g_AppPath.
    ''' </summary>
    Private Sub PictureBox22_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox22.MouseEnter
        If Panel44allshow Then
            PictureBox22.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/picture/tools/na11_main_fold02.png")
        Else
            PictureBox22.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/picture/tools/na11_main_unfold02.png")
        End If
    End Sub

    Private Sub PictureBox22_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox22.MouseLeave
        If Panel44allshow Then
            PictureBox22.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/picture/tools/na11_main_fold01.png")
        Else
            PictureBox22.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/picture/tools/na11_main_unfold01.png")
        End If
    End Sub

    Private Sub lblReader_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblReader.MouseLeave
        lblReader.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/picture/na11_main_speaker01.png")
    End Sub

    ''' <summary>
    ''' MouseMove, unlike MouseEnter, fires on every pointer movement, so the speaker02 image is
    ''' reloaded from disk each time; MouseLeave restores speaker01.
    ''' </summary>
    Private Sub lblReader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblReader.MouseMove
        lblReader.Image = Image.FromFile(System.Windows.Forms.Application.StartupPath & "/picture/na11_main_speaker02.png")
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Try
            ' Under Mono SelectAll selects nothing when the caret stands after the text's closing new line (a click below the text, or a Select All before).
            RchText.Select(0, RchText.TextLength)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Undo, Cut and Copy below share the same pattern: any exception from RchText is swallowed so
    ''' the menu click has no visible effect.
    ''' </summary>
    Private Sub ContoolUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContoolUndo.Click
        Try
            RchText.Undo()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ContoolPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContoolPaste.Click
        Try
            ' Mono pastes a RichTextBox's copy as RTF, which Undo can't take back and which ends in a new line: the text is pasted.
            RchText.Paste(DataFormats.GetFormat(DataFormats.Text))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ConToolCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConToolCut.Click
        Try
            RchText.Cut()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ConToolCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConToolCopy.Click
        Try
            RchText.Copy()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves in place only when the current file has a name, isn't InitText.txt in the application
    ''' folder, and has a .txt or .rtf extension (compared after LCase, so "notes.RTF" counts);
    ''' "book.pdf", an empty name or InitText.txt go to SaveAsFile.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click

        '//0609
        'other save as
        Try
            Dim extname As String
            extname = LCase(System.IO.Path.GetExtension(m_Currentfile))

            ' VB's And evaluates every operand; with m_Currentfile empty, GetExtension yields an
            ' empty extension, so the test simply fails.
            If m_Currentfile <> "" And m_Currentfile <> (g_AppPath & "\InitText.txt") And (extname = ".txt" Or extname = ".rtf") Then

                SaveFile()

            ElseIf m_Currentfile = g_AppPath & "\InitText.txt" Then

                ' Both remaining branches call SaveAsFile, so InitText.txt is never overwritten
                ' from here.
                SaveAsFile()

            Else

                SaveAsFile()

            End If

        Catch ex As Exception

        End Try


    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ' Always prompts for a new name, whatever m_Currentfile holds.
        SaveAsFile()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    ''' <summary>
    ''' Sends one status request whose query carries k2 "110" and v1 the getmd5 of getnetcode; the
    ''' reply is discarded, and On Error Resume Next lets network or hashing errors pass without
    ''' effect.
    ''' </summary>
    Public Sub getcard()

        On Error Resume Next

        Dim server As String

        Dim client As New Net.WebClient()

        server = "http://api.vendor.example/fame/tick?k1=clientstat&k2="

        client.DownloadString(server + "110" + "&v1=" & getmd5(getnetcode()))


    End Sub


    ''' <summary>
    ''' Opens CMS_readers 34 pixels below the label's top-left corner and sets g_VoiceReaderflag to
    ''' 1, the same value del_nb sets; del_fb sets it to 0.
    ''' </summary>
    Private Sub Lbl_readers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_readers.Click
        If isReading = True Then Exit Sub
        CMS_readers.Show(Lbl_readers, 0, 34)
        g_VoiceReaderflag = 1


    End Sub

    Private Sub Lbl_languages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_languages.Click

        If isReading = True Then Exit Sub

        CMS_languages.Show(Lbl_languages, 0, 34)

    End Sub

    ''' <summary>
    ''' Finds the clicked language by its Selected (highlighted) state, bolds and checks it and
    ''' clears the others; j keeps that index and stays 0 if no item reports Selected.
    ''' </summary>
    Private Sub CMS_languages_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CMS_languages.ItemClicked
        Dim i, j, k As Integer

        Dim menuItem As ToolStripMenuItem

        For i = 0 To CMS_languages.Items.Count - 1

            menuItem = CMS_languages.Items(i)

            If menuItem.Selected = True Then

                menuItem.Checked = True
                menuItem.Font = New Font(menuItem.Font, FontStyle.Bold)
                j = i

            Else

                menuItem.Font = New Font(menuItem.Font, FontStyle.Regular)
                menuItem.Checked = False

            End If

        Next i

        ' Picking the language already in xlanguages returns here, so the current reader list and
        ' reader choice are kept.
        If xlanguages = j Then Exit Sub


        xlanguages = j

        CMS_readers.Items.Clear()

        ' ReDim without Preserve drops the previous readers; menu item k is built from
        ' g_Reader(k), and CMS_readers_ItemClicked relies on that matching order.
        ReDim g_Reader(new_arrayVoice(j).arrayVoice.Length - 1)

        For k = 0 To new_arrayVoice(j).arrayVoice.Length - 1 Step 1


            g_Reader(k).Key = new_arrayVoice(j).arrayVoice(k).voiceindex
            g_Reader(k).FullName = new_arrayVoice(j).arrayVoice(k).voicename

            ' ShowName strips the fixed tags and keeps the text before the first comma: "Name, HQ
            ' 22k, Extra" becomes "Name, Extra" after Replace and "Name" after Split.
            g_Reader(k).ShowName = new_arrayVoice(j).arrayVoice(k).voicename.Replace("DTNV 1.4", "").Replace("HQ 22k, ", "").Replace("HD 22k, ", "").Split(",")(0)
            g_Reader(k).Name = new_arrayVoice(j).arrayVoice(k).voicename
            g_Reader(k).vlock = new_arrayVoice(j).arrayVoice(k).vlock
            g_Reader(k).vgender = new_arrayVoice(j).arrayVoice(k).vgender

            Dim newReader1 As New ToolStripMenuItem()

            ' Gender 0 takes menu image 0 and the large PB_reader image 4; any other value takes
            ' images 2 and 5.
            If g_Reader(k).vgender = 0 Then
                newReader1.Image = ImageList2.Images(0)
            Else
                newReader1.Image = ImageList2.Images(2)
            End If


            newReader1.Text = g_Reader(k).ShowName

            ' The first voice of the new language becomes current: g_nReader 0, g_wReader its Key,
            ' and its item is shown bold and checked.
            If k = 0 Then

                Lbl_readers.Text = g_Reader(k).ShowName
                If g_Reader(k).vgender = 0 Then
                    PB_reader.Image = ImageList2.Images(4)
                Else
                    PB_reader.Image = ImageList2.Images(5)
                End If
                g_nReader = 0
                g_wReader = g_Reader(k).Key
                'select frist item

                newReader1.Font = New Font(newReader1.Font, FontStyle.Bold)
                newReader1.Checked = True

            End If

            ' Voices with vlock 0 are greyed; CMS_readers_ItemClicked sends clicks on them to
            ' frmlogin.
            If g_Reader(k).vlock = 0 Then
                newReader1.ForeColor = Color.Silver
            End If

            CMS_readers.Items.Add(newReader1)

        Next k

        ' The language icon is taken by the same index j, so ImageList3's order follows
        ' new_arrayVoice's order.
        Lbl_languages.Image = ImageList3.Images(j)
    End Sub

    ''' <summary>
    ''' Locates the clicked reader by Selected state, makes it the current reader and closes
    ''' PanelVoice; j stays 0 if no item reports Selected.
    ''' </summary>
    Private Sub CMS_readers_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CMS_readers.ItemClicked
        Dim i, j As Integer
        Dim cuit As ToolStripMenuItem

        For i = 0 To CMS_readers.Items.Count - 1

            cuit = CMS_readers.Items(i)


            If cuit.Selected = True Then

                ' A locked voice (vlock 0) is not selected: the current g_nReader item is checked
                ' again, frmlogin is shown modally, and the handler returns before g_nReader,
                ' g_wReader or the label change.
                If g_Reader(i).vlock = 0 Then

                    Dim aResultToolStryp As ToolStripMenuItem

                    aResultToolStryp = CMS_readers.Items(g_nReader)
                    aResultToolStryp.Checked = True

                    frmlogin.ShowDialog()

                    Exit Sub
                End If


                cuit.Font = New Font(cuit.Font, FontStyle.Bold)
                cuit.Checked = True
                j = i

            Else

                cuit.Font = New Font(cuit.Font, FontStyle.Regular)
                cuit.Checked = False

            End If

        Next i

        Lbl_readers.Text = g_Reader(j).ShowName

        g_nReader = j
        ' g_wReader carries the voice's Key from new_arrayVoice, not its menu position; lastreader
        ' records the position.
        g_wReader = g_Reader(g_nReader).Key


        If g_Reader(g_nReader).vgender = 0 Then
            PB_reader.Image = ImageList2.Images(4)
        Else
            PB_reader.Image = ImageList2.Images(5)
        End If
        lastreader = g_nReader

        PanelVoice.Visible = False
    End Sub

    Private Sub PictureBox17_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseEnter
        PictureBox17.Image = Image.FromFile(g_AppPath & "/picture/signup/sign_down.png")
    End Sub

    Private Sub PictureBox17_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.MouseLeave
        PictureBox17.Image = Image.FromFile(g_AppPath & "/picture/signup/sign_on.png")
    End Sub

    ''' <summary>
    ''' frmlogin is shown modally from several controls in this file; only Picsignup passes the form
    ''' as owner.
    ''' </summary>
    Private Sub PictureBox17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        frmlogin.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        Shell("explorer.exe " & "http://www.vendor.example/faq.php", AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Switches to the voice chosen in CombLocal; DoEvents first lets pending window messages run,
    ''' and g_noChangeComboflag 1 makes the call a no-op.
    ''' </summary>
    Public Sub del_fb()
        Application.DoEvents()
        If g_noChangeComboflag = 1 Then Exit Sub
        ' teshuflag is set before PicStop_Click is called directly with no sender, so reading
        ' stops before the voice changes.
        If isReading = True Then
            teshuflag = 1
            PicStop_Click(Nothing, Nothing)
        End If

        lblReader.Text = CombLocal.Items(CombLocal.SelectedIndex).ToString
        Application.DoEvents()
        PanelVoice.Visible = False

        g_VoiceReaderflag = 0

        ' The CombLocal index goes straight into g_nReader, and g_VoiceReaderflag 0 marks the
        ' local voice as chosen.
        g_nReader = CombLocal.SelectedIndex


        '0818
        If nocomboread = 0 Then

            ' nocomboread only ever moves from 0 to 1 here; no path in this file resets it.
            nocomboread = 1

        End If

    End Sub

    ''' <summary>
    ''' Applies the CMBlang/CMBnetvoice choice only when g_isactive is set; otherwise frmlogin is
    ''' shown and nothing changes.
    ''' </summary>
    Public Sub del_nb()

        If g_isactive = True Then

            If isReading = True Then
                teshuflag = 1
                PicStop_Click(Nothing, Nothing)
            End If

            PanelVoice.Visible = False
            g_VoiceReaderflag = 1
            ' Takes the voice from CMBlang's language, as CMBlang_SelectedIndexChanged listed it:
            ' a language menu pick may since have rebuilt g_Reader for CMS_readers.
            lblReader.Text = CMBnetvoice.Text
            g_wReader = new_arrayVoice(CMBlang.SelectedIndex).arrayVoice(CMBnetvoice.SelectedIndex).voiceindex

            ' Saving both indexes lets CMBlang_SelectedIndexChanged reselect this voice when the
            ' same language is shown again.
            g_langindex = CMBlang.SelectedIndex
            g_netindex = CMBnetvoice.SelectedIndex

            PanelVoice.Visible = False
            Application.DoEvents()

        Else
            frmlogin.ShowDialog()
        End If


    End Sub

    Private Sub CombLocal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombLocal.SelectedIndexChanged

    End Sub

    Private Sub picfeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfeedback.Click
        ' ShellExecute opens the feedback page with show command 0, leaving the program that
        ' handles the address to display itself.
        ShellExecute(Me.Handle, "Open", "http://t.vendor.example/feedback.php?clientkey=nafree119", Nothing, Nothing, 0)
    End Sub

    Private Sub picfeedback_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picfeedback.MouseEnter
        picfeedback.Image = Image.FromFile(g_AppPath & "/picture/reg/feedback_down.png")
    End Sub

    Private Sub picfeedback_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picfeedback.MouseLeave
        picfeedback.Image = Image.FromFile(g_AppPath & "/picture/reg/feedback_on.png")
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        frmlogin.ShowDialog()

    End Sub

    Private Sub Picsignup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picsignup.Click
        frmlogin.ShowDialog(Me)

    End Sub

    Private Sub picfreevoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfreevoice.Click
        del_fb()

    End Sub

    ''' <summary>
    ''' Refills CMBnetvoice and g_Reader for the selected language, prefixing each ShowName with the
    ''' language's English name.
    ''' </summary>
    Private Sub CMBlang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBlang.SelectedIndexChanged

        Dim langstring As String

        Dim i As Integer
        Dim j As Integer
        j = CMBlang.SelectedIndex

        CMBnetvoice.Items.Clear()


        ReDim g_Reader(new_arrayVoice(j).arrayVoice.Length - 1)

        For i = 0 To new_arrayVoice(j).arrayVoice.Length - 1 Step 1

            ' langstring is declared in this handler, so a language code not listed leaves it
            ' Nothing and the name gets no prefix; for "de_de" and "Name, HQ 22k, X" the entry
            ' reads "German, Name".
            Select Case new_arrayVoice(j).languages

                Case "en_us"
                    langstring = "US English, "
                Case "en_uk"
                    langstring = "UK English, "
                Case "de_de"
                    langstring = "German, "
                Case "fr_fr"
                    langstring = "French, "
                Case "ar_ar"
                    langstring = "Arabic, "
                Case "fr_ca"
                    langstring = "Canadian French, "
                Case "it_it"
                    langstring = "Italian, "
                Case "pt_pt"
                    langstring = "Portuguese, "
                Case "zh_cn"
                    langstring = "Chinese, "
                Case "ja_jp"
                    langstring = "Japanese, "
                Case "sv_se"
                    langstring = "Swedish, "
                Case "es_us"
                    langstring = "US Spanish, "

            End Select


            g_Reader(i).Key = new_arrayVoice(j).arrayVoice(i).voiceindex
            g_Reader(i).FullName = new_arrayVoice(j).arrayVoice(i).voicename
            g_Reader(i).ShowName = langstring & new_arrayVoice(j).arrayVoice(i).voicename.Replace("DTNV 1.4", "").Replace("HQ 22k, ", "").Replace("HD 22k, ", "").Split(",")(0)
            g_Reader(i).Name = new_arrayVoice(j).arrayVoice(i).voicename
            g_Reader(i).vlock = new_arrayVoice(j).arrayVoice(i).vlock
            g_Reader(i).vgender = new_arrayVoice(j).arrayVoice(i).vgender

            CMBnetvoice.Items.Add(g_Reader(i).ShowName)

        Next

        ' A different language from the one saved by del_nb starts at its first voice; returning
        ' to the saved language restores g_netindex.
        If Not CMBlang.SelectedIndex = g_langindex Then

            CMBnetvoice.SelectedIndex = 0

        Else

            CMBnetvoice.SelectedIndex = g_netindex

        End If

    End Sub

    Private Sub Pichdvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pichdvoice.Click

        del_nb()

    End Sub


    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub picpurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picpurchase.Click

        ' tj runs through the upgradetongji delegate's BeginInvoke on a pool thread, so opening
        ' the order page doesn't wait for it; its result and exceptions aren't collected here.
        Dim runuploadtongji As New upgradetongji(AddressOf tj)
        runuploadtongji.BeginInvoke(Nothing, Nothing)

        ShellExecute(Me.Handle, "Open", "http://www.vendor.example/order_pc.php?referp=pcbar", Nothing, Nothing, 0)
    End Sub

    ''' <summary>
    ''' None plus the four edges and four corners, numbered 1 to 8 clockwise from Left.
    ''' </summary>
    Public Enum ResizeDirection As Integer
        None = 0
        Left = 1
        TopLeft = 2
        Top = 3
        TopRight = 4
        Right = 5
        BottomRight = 6
        Bottom = 7
        BottomLeft = 8
    End Enum

End Class
