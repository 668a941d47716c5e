Public Class FloatingBarTests
    ''' <summary>
    ''' The main window's Floating Bar button closes it and shows the bar; Read speaks the clipboard
    ''' with the local voice, Pause and Resume hold and go on, the end of speech brings Read back,
    ''' and the back button shows the main window again. While the main window is closed the
    ''' program's UI thread is reached through frmsystem.
    ''' </summary>
    <Fact>
    Public Sub BarReadsClipboardAndGoesBackToMainWindow()
        Dim sys As frmsystem = App.Form(Of frmsystem)()
        App.Ui(Sub()
                   bIsTextChanged = False
                   Clipboard.SetText("One two three four five.")
                   App.Main.PictureBox11_Click(Nothing, EventArgs.Empty)
               End Sub)
        Dim bar As frmfloatingbar = App.Form(Of frmfloatingbar)()
        Assert.True(CBool(sys.Invoke(Function() bar.Visible AndAlso g_FrmName = "frmfloatingbar")))
        sys.Invoke(Sub() bar.PicRead.PerformClick())
        Assert.True(m_bSpeaking)
        sys.Invoke(Sub() bar.PicPause.PerformClick())
        Assert.True(CBool(sys.Invoke(Function() m_bPaused AndAlso bar.PicResume.Visible)))
        sys.Invoke(Sub() bar.PicResume.PerformClick())
        Dim until As Date = Now.AddSeconds(20)
        Do Until CBool(sys.Invoke(Function() bar.PicRead.Visible)) OrElse Now > until
            Threading.Thread.Sleep(100)
        Loop
        Assert.False(m_bSpeaking)
        sys.Invoke(Sub() bar.PicMain.PerformClick())
        Assert.True(App.WaitFor(Function() App.Main.Visible AndAlso g_FrmName = "FrmMain" AndAlso bar.IsDisposed))
    End Sub
End Class
