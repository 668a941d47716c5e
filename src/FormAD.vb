''' <summary>
''' Shows a timed hold screen that keeps the continue image disabled while a countdown runs on
''' Timer1, then lets the user resume. Load starts the countdown, each tick updates the button text
''' until the limit is reached, and clicking the continue image resumes whichever form g_FrmName
''' names. The order images call tj on a background delegate, open a web page through ShellExecute,
''' stop that same form and close this one.
''' </summary>
Public Class FormAD
    ''' <summary>
    ''' Counts ticks since load; it is reset to 0 when the countdown ends.
    ''' </summary>
    Dim nHoldSeconds As Integer
    Sub New()
        nHoldSeconds = 0
        InitializeComponent()
    End Sub
    Private Sub FormAD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Updates two shared globals once per load, before the countdown starts.
        g_nowreadcishu += 1
        g_nowreadchr = 0
        cmdContinue.Text = "Wait " + CStr(HOLDTIMELIMITED - nHoldSeconds) + " second(s)"
        cmdContinue.Visible = True
        ' Keeps the continue image unclickable until the tick handler enables it again.
        PictureBox2.Enabled = False
        System.Windows.Forms.Application.DoEvents()
        Timer1.Start()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With HOLDTIMELIMITED = 5, load shows "Wait 5", ticks one to four show 4 down to 1, and
        ' the fifth tick finds nHoldSeconds = 4 and takes the Else branch.
        If nHoldSeconds < HOLDTIMELIMITED - 1 Then
            nHoldSeconds = nHoldSeconds + 1
            cmdContinue.Text = "Wait " + CStr(HOLDTIMELIMITED - nHoldSeconds) + " second(s)"
            Application.DoEvents()
        Else
            ' Unlocks the form: hides the text button, enables the continue image, resets the
            ' counter and stops the timer so no more ticks fire.
            cmdContinue.Visible = False
            cmdContinue.Text = "Continue"
            PictureBox2.Enabled = True
            nHoldSeconds = 0
            Timer1.Stop()
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Only "FrmMain" and "frmfloatingbar" are resumed; for any other g_FrmName this form just
        ' closes.
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.PicResume_Click(Nothing, Nothing)
            Case "frmfloatingbar"
                frmfloatingbar.PicResume_Click(Nothing, Nothing)
        End Select
        Me.Close()

    End Sub

    Private Sub picorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picorder.Click
        ' BeginInvoke runs tj on a thread-pool thread without waiting, so the page opens at once.
        Dim ad As New upgradetongji(AddressOf tj)
        ad.BeginInvoke(Nothing, Nothing)
        Dim hd As Integer = Me.Handle
        ShellExecute(hd, "Open", "http://www.shop.example/order_pc.php?referp=pcbar", Nothing, Nothing, 0)
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.PicStop_Click(Nothing, Nothing)
            Case "frmfloatingbar"
                frmfloatingbar.PicStop_Click(Nothing, Nothing)
        End Select
        Me.Close()
    End Sub

    Private Sub picorder_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picorder.MouseEnter
        ' Loads the image from disk on every hover, using a path built on g_AppPath.
        picorder.Image = System.Drawing.Bitmap.FromFile(g_AppPath + "/picture/order_down.png")
    End Sub

    Private Sub picorder_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picorder.MouseLeave
        picorder.Image = System.Drawing.Bitmap.FromFile(g_AppPath + "/picture/order_on.png")
    End Sub

    Private Sub Picturebox2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.Image = System.Drawing.Bitmap.FromFile(g_AppPath + "/picture/continue_down.png")
    End Sub

    Private Sub PictureBox2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = System.Drawing.Bitmap.FromFile(g_AppPath + "/picture/continue_on.png")
    End Sub

    ''' <summary>
    ''' Repeats the steps of picorder_Click, so keep the two handlers in step when changing either.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim ad As New upgradetongji(AddressOf tj)
        ad.BeginInvoke(Nothing, Nothing)
        Dim hd As Integer = Me.Handle
        ShellExecute(hd, "Open", "http://www.shop.example/order_pc.php?referp=pcbar", Nothing, Nothing, 0)
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.PicStop_Click(Nothing, Nothing)
            Case "frmfloatingbar"
                frmfloatingbar.PicStop_Click(Nothing, Nothing)
        End Select
        Me.Close()

    End Sub
End Class
