Public Class HotkeyTests
    ''' <summary>
    ''' The speed-down key, pressed in the main window, reaches frmsystem.DoFunctions as WM_HOTKEY:
    ''' the speed in settings.xml and the slider go down one.
    ''' </summary>
    <Fact>
    Public Sub SpeedDownKeyLowersSliderAndSetting()
        Dim settings As String = g_MyDocument & "\settings.xml"
        Dim before As Integer = CInt(App.Ui(Function() xmlConfigure.LoadXML(settings, "ReadSet", "Speed", "0")))
        Dim p As Drawing.Point = App.Ui(Function() App.Main.RchText.PointToScreen(New Drawing.Point(40, 40)))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1 sleep 0.5 key ctrl+shift+Down").WaitForExit()
        Assert.True(App.WaitFor(Function() App.Main.GTrackBar1.Value = before - 1))
        Assert.Equal(CStr(before - 1), App.Ui(Function() xmlConfigure.LoadXML(settings, "ReadSet", "Speed", "")))
    End Sub
End Class
