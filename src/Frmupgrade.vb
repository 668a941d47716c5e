''' <summary>
''' Dialog for picking a reader from CombLocal, with a close button and a picture that opens a web
''' page. Load fills CombLocal through InitComboReader. Clicking picfreevoice stops playback on
''' whichever form g_FrmName names, copies the chosen item into g_nReader and FrmMain.lblReader, and
''' closes. PictureBox3 runs tj asynchronously while opening the page, and Label44 drags the window.
''' </summary>
Public Class Frmupgrade
    Dim nocomboread As Integer
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        ' The hover image is loaded from disk on every mouse enter, so a missing file under
        ' g_AppPath raises an error here.
        PictureBox1.Image = Image.FromFile(g_AppPath & "/picture/main/close_down.png")
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = Image.FromFile(g_AppPath & "/picture/main/close_on.png")
    End Sub

    Private Sub PictureBox3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter

    End Sub

    Private Sub PictureBox3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim upgrade As New upgradetongji(AddressOf tj)

        ' BeginInvoke runs tj on a pool thread so the click returns at once; no callback or state
        ' is passed.
        upgrade.BeginInvoke(Nothing, Nothing)
        ShellExecute(Me.Handle, "Open", "http://www.shop.example/order_pc.php?referp=pcbar", Nothing, Nothing, 0)
    End Sub

    Private Sub picfreevoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picfreevoice.Click
        Application.DoEvents()
        ' From here on, any error skips to the next statement instead of stopping the handler,
        ' including having no item selected in CombLocal.
        On Error Resume Next
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.PicStop_Click(Nothing, Nothing)
            Case "frmfloatingbar"
                frmfloatingbar.PicStop_Click(Nothing, Nothing)
        End Select
        FrmMain.lblReader.Text = CombLocal.Items(CombLocal.SelectedIndex).ToString()
        Application.DoEvents()
        g_VoiceReaderflag = 0
        g_nReader = CombLocal.SelectedIndex
        ' Both branches close the form; only the first pass after Load sets nocomboread to 1.
        If nocomboread = 0 Then
            nocomboread = 1
            Me.Close()
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub Frmupgrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        nocomboread = 0
        InitComboReader(CombLocal)
    End Sub

    Private Sub Label44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label44.Click

    End Sub

    Private Sub Label44_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label44.MouseDown
        If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            DragForm(Me)
        End If
    End Sub

End Class
