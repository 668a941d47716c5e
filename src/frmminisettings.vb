''' <summary>
''' A small dialog for choosing a reading speed and a voice, either from the free-voice list or from
''' natural voices grouped by language, that writes the choice into shared globals. Loading fills
''' the voice-type combo, and that in turn refills the reader combos, while combflag keeps the
''' natural-voice handler quiet until loading ends. The OK picture copies the track bar and combo
''' choices into globals such as g_nSpeed, g_nReader and g_wReader, then updates the main window.
''' When g_isactive is false, natural voices can be browsed, but choosing one opens the login
''' dialog, and OK keeps the earlier reader.
''' </summary>
Public Class frmminisettings
    ''' <summary>
    ''' Stays 0 while the form loads and becomes 1 afterwards, so the natural-voice combo changes
    ''' made while filling the form never open the login dialog.
    ''' </summary>
    Dim combflag As Integer = 0
    Private Sub Label59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Label57 echoes the slider while the user drags it; g_nSpeed itself is only written when OK
    ''' is pressed.
    ''' </summary>
    Private Sub GTrackBar3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GTrackBar3.ValueChanged
        Label57.Text = GTrackBar3.Value
    End Sub
    ''' <summary>
    ''' Setting SelectedIndex here raises ComboSelect_SelectedIndexChanged, which fills and shows
    ''' the matching reader combos: a g_VoiceReaderflag of 0 picks free voices, and any other value
    ''' picks natural voices.
    ''' </summary>
    Private Sub addselectcombo()
        ComboSelect.Items.Clear()
        ComboSelect.Items.Add("Free Voices")
        ComboSelect.Items.Add("Natural Voices")
        If (g_VoiceReaderflag = 0) Then
            ComboSelect.SelectedIndex = 0
            cmbreader.Visible = True
            CMBLang.Visible = False
            CMBNetVoice.Visible = False
        Else
            ComboSelect.SelectedIndex = 1
            cmbreader.Visible = False
            CMBLang.Visible = True
            CMBNetVoice.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The order matters: combflag must be 0 before addselectcombo fills the combos, and set to 1
    ''' only after the combos and slider hold their starting values.
    ''' </summary>
    Private Sub frmminisettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        combflag = 0
        addselectcombo()
        GTrackBar3.Value = g_nSpeed
        Label57.Text = g_nSpeed
        combflag = 1
        ' The reader in use when the dialog opened is saved, so OK can restore it if an
        ' unactivated user leaves natural voices selected.
        g_noldreader = g_nReader
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked

    End Sub


    Private Sub ContextMenuStrip2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip2.ItemClicked

    End Sub

    ''' <summary>
    ''' Cancel closes without touching any global, so the speed and voice stay as they were.
    ''' </summary>
    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK handler. The speed is saved in every case, but the voice type and natural-voice indexes
    ''' change only when g_isactive is true.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        g_nSpeed = GTrackBar3.Value
        If g_isactive Then
            If (ComboSelect.SelectedIndex = 0) Then
                g_VoiceReaderflag = 0
            Else
                g_VoiceReaderflag = 1
            End If
            If (g_VoiceReaderflag = 0) Then
                g_nReader = cmbreader.SelectedIndex
            Else
                g_langindex = CMBLang.SelectedIndex
                g_netindex = CMBNetVoice.SelectedIndex
                ' g_Reader was rebuilt by CMBLang_SelectedIndexChanged in the same order as the
                ' CMBNetVoice items, so the combo index picks the matching voice's Key.
                g_wReader = g_Reader(CMBNetVoice.SelectedIndex).Key
            End If
        Else    'Not activated
            If (ComboSelect.SelectedIndex = 1) Then
                ' When not activated, a natural-voice choice is dropped: the reader saved on load
                ' comes back and g_VoiceReaderflag keeps its old value.
                g_nReader = g_noldreader
            Else
                g_nReader = cmbreader.SelectedIndex
            End If
        End If
        ' Set to 1 on every OK, whichever branch ran.
        g_noChangeComboflag = 1
        ' The main window shows the chosen voice and speed; the floating bar has neither, and
        ' FrmMain_Load reads them again when the main window comes back.
        If g_FrmName = "FrmMain" Then
            FrmMain.GTrackBar1.Value = g_nSpeed
            If g_VoiceReaderflag = 0 Then
                FrmMain.lblReader.Text = g_readers(g_nReader).name
            Else
                FrmMain.lblReader.Text = g_Reader(g_netindex).ShowName
            End If
        End If
        Me.Close()
    End Sub

    Private Sub PicClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.Click
        Me.Close()
    End Sub

    Private Sub PicClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.MouseEnter
        ' Each hover change loads the image file again from the picture folder under g_AppPath; 01
        ' is the normal image and 02 the hover image.
        PicClose.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_MP3_close02.png")
    End Sub

    Private Sub PicClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.MouseLeave
        PicClose.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_MP3_close01.png")
    End Sub

    ''' <summary>
    ''' Only a left-button press on this label starts moving the window through DragForm.
    ''' </summary>
    Private Sub Label2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseDown
        If (Control.MouseButtons = System.Windows.Forms.MouseButtons.Left) Then
            DragForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' The OK and cancel pictures use three images each: 03 while pressed, 02 under the mouse, and
    ''' 01 otherwise.
    ''' </summary>
    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox7.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_SET_OK03.png")
    End Sub

    Private Sub PictureBox7_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseEnter
        PictureBox7.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_SET_OK02.png")
    End Sub

    Private Sub PictureBox7_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseLeave
        PictureBox7.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_SET_OK01.png")
    End Sub

    Private Sub PictureBox8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseDown
        PictureBox8.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_SET_cancel03.png")
    End Sub

    Private Sub PictureBox8_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseEnter
        PictureBox8.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_SET_cancel02.png")
    End Sub

    Private Sub PictureBox8_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.MouseLeave
        PictureBox8.Image = Bitmap.FromFile(g_AppPath & "/picture/na11_SET_cancel01.png")
    End Sub

    ''' <summary>
    ''' Index 0 shows the free-voice combo and refills it; any other index hides it, shows the
    ''' language and natural-voice combos, and refills the language list. Both branches of the
    ''' g_isactive test do the same thing.
    ''' </summary>
    Private Sub ComboSelect_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSelect.SelectedIndexChanged
        If (g_isactive) Then
            If (ComboSelect.SelectedIndex = 0) Then
                InitComboReader(cmbreader)
                cmbreader.Visible = True
                CMBLang.Visible = False
                CMBNetVoice.Visible = False
            Else
                cmbreader.Visible = False
                CMBLang.Visible = True
                CMBNetVoice.Visible = True
                InitComboReaderlang(CMBLang)
            End If
        Else
            If (ComboSelect.SelectedIndex = 0) Then
                cmbreader.Visible = True
                CMBLang.Visible = False
                CMBNetVoice.Visible = False
                InitComboReader(cmbreader)
            Else
                cmbreader.Visible = False
                CMBLang.Visible = True
                CMBNetVoice.Visible = True
                InitComboReaderlang(CMBLang)
            End If
        End If
    End Sub

    Private Sub cmbreader_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbreader.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the natural-voice list for the chosen language. It fills g_Reader and CMBNetVoice
    ''' together, one entry per voice, so that the same index refers to the same voice in both.
    ''' </summary>
    Private Sub CMBLang_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBLang.SelectedIndexChanged
        Dim langName As String
        Dim langIndex = CMBLang.SelectedIndex
        CMBNetVoice.Items.Clear()
        ' ReDim without Preserve discards the previous language's entries, so g_Reader ends up
        ' holding exactly this language's voices.
        ReDim g_Reader(new_arrayVoice(langIndex).arrayVoice.Length - 1)
        For i = 0 To new_arrayVoice(langIndex).arrayVoice.Length - 1
            Select Case new_arrayVoice(langIndex).languages
                Case "en_us"
                    langName = "US English, "
                Case "en_uk"
                    langName = "UK English, "
                Case "de_de"
                    langName = "German, "
                Case "fr_fr"
                    langName = "French, "
                Case "ar_ar"
                    langName = "Arabic, "
                Case "fr_ca"
                    langName = "Canadian French, "
                Case "it_it"
                    langName = "Italian, "
                Case "pt_pt"
                    langName = "Portuguese, "
                Case "zh_cn"
                    langName = "Chinese, "
                Case "ja_jp"
                    langName = "Japanese, "
                Case "sv_se"
                    langName = "Swedish, "
                Case "es_us"
                    langName = "US Spanish, "
            End Select
            g_Reader(i).Key = new_arrayVoice(langIndex).arrayVoice(i).voiceindex
            g_Reader(i).FullName = new_arrayVoice(langIndex).arrayVoice(i).voicename
            ' Worked example: for de_de, a voicename of "Anna, HQ 22k, female" becomes "Anna,
            ' female" after the replaces. The split keeps "Anna", so ShowName is "German, Anna". A
            ' language code not listed leaves langName as Nothing, and only the name is shown.
            g_Reader(i).ShowName = langName & new_arrayVoice(langIndex).arrayVoice(i).voicename.Replace("DTNV 1.4", "").Replace("HQ 22k, ", "").Replace("HD 22k, ", "").Split(",")(0)
            g_Reader(i).Name = new_arrayVoice(langIndex).arrayVoice(i).voicename
            g_Reader(i).vlock = new_arrayVoice(langIndex).arrayVoice(i).vlock
            g_Reader(i).vgender = new_arrayVoice(langIndex).arrayVoice(i).vgender
            CMBNetVoice.Items.Add(g_Reader(i).ShowName)
        Next
        ' Returning to the language saved at the last OK restores the saved voice index; any other
        ' language starts at its first voice. Either assignment raises
        ' CMBNetVoice_SelectedIndexChanged.
        If Not CMBLang.SelectedIndex = g_langindex Then
            CMBNetVoice.SelectedIndex = 0
        Else
            CMBNetVoice.SelectedIndex = g_netindex
        End If
    End Sub

    ''' <summary>
    ''' Does nothing during loading, while free voices are selected, or for an activated user;
    ''' otherwise a natural-voice choice asks the user to log in.
    ''' </summary>
    Private Sub CMBNetVoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBNetVoice.SelectedIndexChanged
        If combflag = 0 Then Exit Sub
        If ComboSelect.SelectedIndex = 0 Then Exit Sub
        If g_isactive Then
        Else
            ' ShowDialog blocks this form until the login dialog closes, with this form as its
            ' owner.
            frmlogin.ShowDialog(Me)
        End If
    End Sub
End Class
