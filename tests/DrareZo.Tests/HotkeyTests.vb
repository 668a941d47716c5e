Public Class HotkeyTests
    ''' <summary>
    ''' The speed-down key, pressed in the main window, reaches frmsystem.DoFunctions as WM_HOTKEY:
    ''' the speed in settings.xml and the slider go down together.
    ''' </summary>
    <Fact>
    Public Sub SpeedDownKeyLowersSliderAndSetting()
        Dim settings As String = g_MyDocument & "\settings.xml"
        Dim before As Integer = CInt(App.Ui(Function() xmlConfigure.LoadXML(settings, "ReadSet", "Speed", "0")))
        Dim p As Drawing.Point = App.Ui(Function() App.Main.RchText.PointToScreen(New Drawing.Point(40, 40)))
        ' The X server may repeat a key held under load (each press moves both by one), or a busy
        ' machine may lose the modifiers around it: the key is pressed again until the slider moves.
        Dim until As Date = Now.AddSeconds(40)
        Do
            Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1 sleep 0.5 keydown ctrl+shift sleep 0.3 key Down sleep 0.3 keyup ctrl+shift").WaitForExit()
        Loop Until App.WaitFor(Function() App.Main.GTrackBar1.Value < before, 5) OrElse Now > until
        Assert.True(App.Ui(Function() App.Main.GTrackBar1.Value < before), "slider " & App.Ui(Function() App.Main.GTrackBar1.Value) & " from " & before)
        Assert.True(App.WaitFor(Function() xmlConfigure.LoadXML(settings, "ReadSet", "Speed", "") = CStr(App.Main.GTrackBar1.Value)))
    End Sub
End Class
