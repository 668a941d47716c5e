Imports System.IO
Imports System.Net

Public Class OnlineReadingTests
    ''' <summary>
    ''' An HD voice reads the starter text's two sentences through the online service stand-in (one
    ''' MP3 per sentence, each played to its end, its MCI device closed) and the buttons return to idle
    ''' after the last one; a text of one sentence then asks the service for that sentence alone.
    ''' </summary>
    <Fact>
    Public Sub HdVoiceReadsEachSentenceFromTheServiceToTheEnd()
        Dim main As FrmMain = App.Main
        Dim service As New Service()
        Dim text0 As String = App.Ui(Function() main.RchText.Text)
        Try
            Dim mp3s As Func(Of Integer) = Function()
                                               SyncLock service.Lines
                                                   Return service.Lines.FindAll(Function(l) l IsNot Nothing AndAlso l.Contains("/v2/tts?") AndAlso l.EndsWith("bytes of MP3")).Count
                                               End SyncLock
                                           End Function
            App.Ui(Sub() main.RchText.SelectionStart = 0)
            App.Raise(main, "lblReader_Click")
            App.Ui(Sub() main.CMBnetvoice.SelectedIndex = 1)
            App.Raise(main, "Pichdvoice_Click")
            Assert.Equal("US English, Matthew", App.Ui(Function() main.lblReader.Text))
            App.Raise(main, "PicRead_Click")
            Assert.True(App.WaitFor(Function() Not main.PicRead.Visible, 5))
            Assert.True(App.WaitFor(Function() mp3s() = 2 AndAlso main.PicRead.Visible, 40))
            Assert.Equal(2, mp3s())
            Assert.True(Directory.GetFiles(Path.Combine(g_MyDocument, "audiotemp"), "*.mp3").Length >= 2)
            ' No clip's MCI device is left open once it has played.
            Dim clips As Collections.ICollection = CType(GetType(winmm).GetField("_clips", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), Collections.ICollection)
            Assert.Equal(0, clips.Count)
            App.Ui(Sub()
                       main.RchText.Text = "Just one sentence here."
                       main.RchText.SelectionStart = 0
                   End Sub)
            App.Raise(main, "PicRead_Click")
            Assert.True(App.WaitFor(Function() mp3s() = 3 AndAlso main.PicRead.Visible, 40))
            Assert.False(App.WaitFor(Function() mp3s() > 3, 3))
        Finally
            App.Ui(Sub()
                       main.RchText.Text = text0
                       bIsTextChanged = False
                       g_VoiceReaderflag = 0
                   End Sub)
            service.Dispose()
        End Try
    End Sub

    ''' <summary>With the service not running, each Read ends the reading and gives Read back.</summary>
    <Fact>
    Public Sub HdVoiceWithTheServiceStoppedReturnsToIdleEachTime()
        Dim main As FrmMain = App.Main
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", App.FreePort())
        Try
            App.Raise(main, "lblReader_Click")
            App.Raise(main, "Pichdvoice_Click")
            For i As Integer = 1 To 3
                App.Ui(Sub() main.RchText.SelectionStart = 0)
                App.Raise(main, "PicRead_Click")
                Assert.True(App.WaitFor(Function() main.PicRead.Visible AndAlso Not main.RchText.ReadOnly, 20))
            Next
        Finally
            App.Ui(Sub() g_VoiceReaderflag = 0)
            WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub
End Class
