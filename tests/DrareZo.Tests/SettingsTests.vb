''' <summary>
''' Clicks the main window's settings picture to open frmminisettings, picks the second reader and
''' speed 4, confirms with PictureBox7, and checks that the reader label, the track bar and g_nSpeed
''' follow. The reader, track bar and label are saved first and put back last, so that later classes
''' find the main window as it was.
''' </summary>
Public Class SettingsTests
    ''' <summary>The settings button opens the settings dialog; OK puts the chosen voice and speed in the main window.</summary>
    <Fact>
    Public Sub OkShowsVoiceAndSpeedInMainWindow()
        Dim before = App.Ui(Function() Tuple.Create(g_nReader, App.Main.GTrackBar1.Value, App.Main.lblReader.Text))
        ' BeginInvoke lets the test thread go on while the click handler runs, so it can then wait
        ' for the dialog to appear.
        App.Main.BeginInvoke(New Action(Sub() App.Raise(App.Main, "picsetting_Click")))
        Assert.True(App.WaitFor(Function() App.Form(Of frmminisettings)() IsNot Nothing))
        Dim dlg As frmminisettings = App.Form(Of frmminisettings)()
        App.Ui(Sub()
                   dlg.cmbreader.SelectedIndex = 1
                   dlg.GTrackBar3.Value = 4
               End Sub)
        App.Raise(dlg, "PictureBox7_Click")
        Assert.True(App.WaitFor(Function() Not dlg.Visible))
        ' The speed set in the dialog, 4, is expected both on the main track bar and in g_nSpeed.
        Assert.Equal(Tuple.Create(g_readers(1).name, 4, 4), App.Ui(Function() Tuple.Create(App.Main.lblReader.Text, App.Main.GTrackBar1.Value, g_nSpeed)))
        App.Ui(Sub()
                   g_nReader = before.Item1
                   App.Main.GTrackBar1.Value = before.Item2
                   App.Main.lblReader.Text = before.Item3
               End Sub)
    End Sub
End Class
