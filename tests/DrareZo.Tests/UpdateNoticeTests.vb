Public Class UpdateNoticeTests
    ''' <summary>
    ''' The update check's answer decides: "false" shows nothing; "true" shows the notice with the
    ''' new version, and Download opens the address through the program's link call and closes.
    ''' </summary>
    <Fact>
    Public Sub NoticeShowsOnlyForNewerVersionAndDownloadOpensAddress()
        Dim done As Reflection.MethodInfo = GetType(FrmMain).GetMethod("BackgroundWorker1_RunWorkerCompleted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim address As String = "http://www.vendor.example/download/" & Guid.NewGuid().ToString()
        Dim check As Action(Of String) = Sub(success) App.Ui(Sub()
                                                                 g_checkupdate = New WsVoiceSrv.checkupdate With {.success = success, .subversion = "9.9", .address = address}
                                                                 done.Invoke(App.Main, New Object() {Nothing, Nothing})
                                                             End Sub)
        check("false")
        Assert.False(App.Ui(Function() App.Form(Of Frmcheckupdate)() IsNot Nothing))
        check("true")
        Dim notice As Frmcheckupdate = App.Form(Of Frmcheckupdate)()
        Assert.Contains("9.9", App.Ui(Function() notice.lblUpdate.Text))
        App.Ui(Sub() notice.cmdDownload.PerformClick())
        Assert.True(notice.IsDisposed)
        Assert.Contains(address, IO.File.ReadAllText(shell32.LinkLogPath()))
    End Sub
End Class
