Public Class UpdateNoticeTests
    ''' <summary>
    ''' The program's update check asks the service stand-in: the program's own version shows nothing;
    ''' an older one shows the notice with the service's version, and Download opens the address
    ''' through the program's link call and closes.
    ''' </summary>
    <Fact>
    Public Sub NoticeShowsOnlyForNewerVersionAndDownloadOpensAddress()
        Dim main As FrmMain = App.Main
        Dim version As String = App.Ui(Function() g_SoftVer)
        Assert.True(App.WaitFor(Function() Not main.Timer1.Enabled AndAlso Not main.BackgroundWorker1.IsBusy))
        Using New Service("9.9")
            ' The worker is started again when its answer was lost (the start's voice list shares its WebClient).
            Dim check As Action(Of String) = Sub(soft)
                                                 App.Ui(Sub() g_SoftVer = soft)
                                                 App.Ui(Sub() g_checkupdate = Nothing)
                                                 Assert.True(App.WaitFor(Function()
                                                                             If main.BackgroundWorker1.IsBusy Then Return False
                                                                             If g_checkupdate.subversion = "9.9" Then Return True
                                                                             main.BackgroundWorker1.RunWorkerAsync()
                                                                             Return False
                                                                         End Function))
                                             End Sub
            check("9.9")
            Assert.False(App.Ui(Function() App.Form(Of Frmcheckupdate)() IsNot Nothing))
            check(version)
        End Using
        Dim notice As Frmcheckupdate = App.Form(Of Frmcheckupdate)()
        Assert.Contains("9.9", App.Ui(Function() notice.lblUpdate.Text))
        App.Ui(Sub() notice.cmdDownload.PerformClick())
        Assert.True(notice.IsDisposed)
        Assert.EndsWith("http://www.vendor.example/download.php" & vbLf, IO.File.ReadAllText(shell32.LinkLogPath()))
    End Sub
End Class
