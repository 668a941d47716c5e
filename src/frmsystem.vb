' Hidden system form that starts the program, owns the local and network speech objects, and
' handles global hotkeys. Load prepares the document folder and the default settings files, then
' enables TmrWait. The TmrWait tick creates both voice objects, loads data, registers hotkeys and
' shows the main window. Hotkeys arrive in WndProc as WM_HOTKEY messages, and DoFunctions acts on
' them by id. Several of them simulate Ctrl+C and let Timer1 or Timer3 pick up the copied text a
' moment later. Voice events go to whichever form g_FrmName names, while m_bSpeaking and m_bPaused
' track playback state shared with those forms.
Imports System.IO
Imports System.ComponentModel

Public Class frmsystem
    Public WithEvents VoiceTotal As ClsATOVoice
    ''' <summary>
    ''' Modifier flags for RegisterHotKey, OR-ed together per hotkey in SetHotkeys.
    ''' </summary>
    Private Const MOD_ALT = &H1
    Private Const MOD_CONTROL = &H2
    Private Const MOD_SHIFT = &H4
    Private Const PM_REMOVE = &H1
    ''' <summary>
    ''' Message id that WndProc intercepts to dispatch registered hotkeys to DoFunctions.
    ''' </summary>
    Private Const WM_HOTKEY = &H312
    Dim m_lastClipboardText As String
    Dim Check As Boolean = False
    ''' <summary>
    ''' Holds the clipboard text to put back after a simulated Ctrl+C, taken from
    ''' m_lastClipboardText just before the copy.
    ''' </summary>
    Private m_strClipTmp As String
    Public WithEvents VoiceLocal As CLSVoice
    Private strIniFilePath As String
    Dim vid As String


    ''' <summary>
    ''' Exposes the clipboard snapshot taken at startup. The copy hotkeys later restore this text
    ''' after grabbing the selection.
    ''' </summary>
    Public Property LastClipboardText() As String
        Get
            Return m_lastClipboardText
        End Get
        Set(ByVal Value As String)
            m_lastClipboardText = Value
        End Set
    End Property

 
    ''' <summary>
    ''' Returns True when the cursor lies inside the window rectangle widened by 20 px on the left,
    ''' 30 px above, and 70 px to the right and below. For a window with Left 100, Top 100, Right
    ''' 300 and Bottom 200, x must be 80 to 370 and y must be 70 to 270.
    ''' </summary>
    Public Function GetMouseOver(ByVal hwnd As Long) As Boolean
        On Error Resume Next
        Dim cursorPos As POINTAPI
        GetCursorPos(cursorPos) ' get cursor position 
        Dim windowRect As RECT
        GetWindowRect(hwnd, windowRect) 'get window position 


        If (cursorPos.x <= windowRect.Right + 70) And _
            (cursorPos.x >= windowRect.Left - 20) And _
            (cursorPos.y <= (windowRect.Bottom + 70)) And _
            (cursorPos.y >= (windowRect.Top - 30)) Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Saves data and the ini hash before killing the current process. The kill ends the program at
    ''' once, so nothing after it in the close sequence runs.
    ''' </summary>
    Private Sub frmsystem_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
        savedata()
        xmlConfigure.SaveIni(g_tempHASH)
        Diagnostics.Process.GetCurrentProcess.Kill()
    End Sub

    ''' <summary>
    ''' Creates the local voice on first use. Before each speak call it applies the current speed
    ''' and the key of the reader selected by g_nReader in g_readers. m_bSpeaking is set before
    ''' speaking starts, so hotkeys treat the voice as busy from then on.
    ''' </summary>
    Public Sub TTSSpeakString(ByVal TxtStr As String)
        GC.Collect()
        If VoiceLocal Is Nothing Then
            VoiceLocal = New CLSVoice
        End If
        VoiceLocal.SetRate(g_nSpeed)
        VoiceLocal.SetSpeaker(CInt(g_readers(g_nReader).key))
        m_bSpeaking = True
        VoiceLocal.TTSSpeak(TxtStr, False, False)
    End Sub

    Public Sub SpeakString(ByVal Str As String)
        VoiceTotal.downcomflag = True
    End Sub

    Private Sub frmsystem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns off the WinForms cross-thread check, so the voice event handlers below that touch
        ' other forms' controls are not stopped by it.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False


        ' A second copy shows a notice and closes itself. Closing runs FormClosing, which saves
        ' and kills this process.
        If PrevInstance() = True Then
            FrmNotifyExist.ShowDialog()
            Me.Close()
            Exit Sub
        End If

        ' The document folder comes from the registry and falls back to the startup folder when
        ' empty. A trailing backslash is trimmed so later "\name" concatenations do not double it;
        ' for example "C:\Docs\" becomes "C:\Docs".
        g_MyDocument = GetPathbyReg()
        g_myMp3path = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If g_MyDocument = "" Then
            g_MyDocument = Application.StartupPath
        End If
        If Mid(g_MyDocument, Len(g_MyDocument), 1) = "\" Then
            g_MyDocument = Mid(g_MyDocument, 1, Len(g_MyDocument) - 1)
        End If

        If Mid(g_myMp3path, Len(g_myMp3path), 1) = "\" Then
            g_myMp3path = Mid(g_myMp3path, 1, Len(g_myMp3path) - 1)
        End If
        g_myMp3path = g_myMp3path + "/VelteRel"

        g_AppPath = Application.StartupPath
        If Mid(g_AppPath, Len(g_AppPath), 1) = "\" Then
            g_AppPath = Mid(g_AppPath, 1, Len(g_AppPath) - 1)
        End If


        If Directory.Exists(g_MyDocument) Then
        Else
            Directory.CreateDirectory(g_MyDocument)
        End If

        ' The Audio and Settings subfolders are created when absent.
        If Directory.Exists(g_MyDocument & "\Audio") Then
        Else
            Directory.CreateDirectory(g_MyDocument & "\Audio")
        End If
        If Directory.Exists(g_MyDocument & "\Settings") Then
        Else
            Directory.CreateDirectory(g_MyDocument & "\Settings")
        End If

        If Directory.Exists(g_MyDocument) Then
        Else
            Directory.CreateDirectory(g_MyDocument)
       
        End If
        ' Default XML files are copied from the program folder only when missing, so a user's
        ' edited copies are never overwritten.
        If File.Exists(g_MyDocument + "\settings.xml") Then
        Else
            File.Copy(g_AppPath & "\settings.xml", g_MyDocument + "\settings.xml")
        End If
        If File.Exists(g_MyDocument + "\PE.xml") Then
        Else
            File.Copy(g_AppPath & "\PE.xml", g_MyDocument + "\PE.xml")
        End If
        If File.Exists(g_MyDocument + "\netvoices.xml") Then
        Else
            File.Copy(g_AppPath & "\netvoices.xml", g_MyDocument + "\netvoices.xml")
        End If


        xmlConfigure.SettingFilePath = g_MyDocument
        g_nForeColor = -16777216


        ' The word-help data loads from the program folder, not the document folder.
        spellword.AppPath = Application.StartupPath
        spellword.LoadWordHelp()
        ' Speed and reader index start at zero here, and later code reads or overwrites them.
        g_nSpeed = 0
        g_nReader = 0

        strIniFilePath = g_MyDocument & "\settings.xml"

        g_xmlConfigurePath = strIniFilePath
        SoftVer = "ENET"
        g_EMcode = GetMachineCode()
        g_requesttoken = getrequesttoken()
        g_isactive = True

        g_SoftVer = xmlConfigure.LoadXML(strIniFilePath, "ReadSet", "ver", "1.93")
        ' The heavier setup runs in TmrWait_Tick after this handler returns, while the splash form
        ' is showing.
        TmrWait.Enabled = True

        g_SoftVer = "1.93"
        frmsplash.Show()
    End Sub

    ''' <summary>
    ''' Validates the stored serial with CLSSNCheck. An empty serial disables TmrWait and returns.
    ''' Any CheckSN result other than 111 clears the serial, sets the demo type and also disables
    ''' TmrWait. Only a passing check re-enables TmrWait and shows the splash. Timer4 is enabled
    ''' once a serial exists, whether or not it passes.
    ''' </summary>
    Private Sub CheckVer()
        clsvadidation = New CLSSNCheck
        If clsvadidation.serialnumber = "" Then
            TmrWait.Enabled = False

            Exit Sub
           
        End If
        Timer4.Enabled = True
        If clsvadidation.CheckSN(clsvadidation.serialnumber) <> 111 Then
            clsvadidation.setserialnumber("")
            clsvadidation.SoftwareType = "ENKIDDEMO"
            TmrWait.Enabled = False

            Exit Sub

        End If
        TmrWait.Enabled = True
        frmsplash.Show()

    End Sub
    ''' <summary>
    ''' Raised by the network voice. It marks the session limited and shows the upgrade dialog,
    ''' owned by the floating bar when that is the current form. On the main form it first swaps the
    ''' visible labels and pictures.
    ''' </summary>
    Private Sub VoiceTotal_Limit() Handles VoiceTotal.Limit
        g_islimited = True
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.Lbltishi.Visible = True
                FrmMain.Pichdvoice.Visible = False


                FrmMain.picpurchase.Visible = True

                Frmupgrade.ShowDialog()
            Case "frmfloatingbar"
                Frmupgrade.ShowDialog(frmfloatingbar)
        End Select

    End Sub

    ''' <summary>
    ''' Clears the shared speaking flag, then lets the current form update its own controls.
    ''' </summary>
    Private Sub VoiceTotal_VoiceEnded() Handles VoiceTotal.VoiceEnded
        m_bSpeaking = False

        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.VoiceTotal_VoiceEnded()
            Case "frmfloatingbar"
                frmfloatingbar.VoiceTotal_VoiceEnded()
            Case "FrmEditor"

        End Select

    End Sub

    ''' <summary>
    ''' Sets isPlaying and forwards the start to the current form. The vid argument is not used.
    ''' </summary>
    Private Sub VoiceTotal_VoiceStarted(ByVal vid As String) Handles VoiceTotal.VoiceStarted
        isPlaying = True
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.VoiceTotal_VoiceStarted()
            Case "frmfloatingbar"
                frmfloatingbar.VoiceTotal_VoiceStarted()
            Case "FrmEditor"

        End Select

    End Sub

    Private Sub VoiceTotal_VoiceReady(ByVal vid As String) Handles VoiceTotal.VoiceReady

    End Sub
 
    ''' <summary>
    ''' Public entry for stopping the network voice. It passes the optional id, empty by default,
    ''' straight to VoiceStop.
    ''' </summary>
    Public Sub VoiceTotal_VoiceStop(Optional ByVal vid As String = "")
        VoiceTotal.VoiceStop(vid)
    End Sub


    ''' <summary>
    ''' Releases all seven hotkey ids this form registers. Errors, such as an id not registered, are
    ''' skipped.
    ''' </summary>
    Public Sub UnregisterHotkeys()
        On Error Resume Next
        UnRegisterHotKey(Me.Handle, 11112)
        UnRegisterHotKey(Me.Handle, 11113)
        UnRegisterHotKey(Me.Handle, 11114)
        UnRegisterHotKey(Me.Handle, 11115)
        UnRegisterHotKey(Me.Handle, 11116)
        UnRegisterHotKey(Me.Handle, 11117)
        UnRegisterHotKey(Me.Handle, 11118)
    End Sub
    ''' <summary>
    ''' Reads HotKey1 to HotKey7 from the settings file and registers each one under a fixed id.
    ''' HotKey1 maps to 11114, 2 to 11113, 3 to 11112, 4 to 11115, 5 to 11116, 6 to 11117 and 7 to
    ''' 11118. The arrays have 11 slots, but only indexes 1 to 7 are used.
    ''' </summary>
    Public Sub SetHotkeys()
        On Error Resume Next
        '定义变体字符串变量   
        Dim strHotKeyValue(10) As String
        Dim strHotKeyItem(10) As String
        Dim nKeyMask(10) As Int32
        '定义键码   
        Dim strHotKey(10) As String
        Dim nKey(10) As Int32

        '获取热键选项   
        For i = 1 To 7 Step 1
            '获得热键值，如：Ctrl+Shift+Alt+F1   
            strHotKeyValue(i) = xmlConfigure.LoadXML(g_xmlConfigurePath, "ReadSet", "HotKey" & i, "")
            ' The text after the last "+" is the main key, and the text before it is the modifier
            ' prefix. For "Ctrl+Shift+F5" the item is "F5", the prefix is "Ctrl+Shift", and the
            ' mask is 2 Or 4 = 6.
            strHotKeyItem(i) = Split(strHotKeyValue(i), "+")(UBound(Split(strHotKeyValue(i), "+")))

            ' An empty setting makes Left get a negative length and Asc get an empty string. On
            ' Error Resume Next skips both failures, so that hotkey keeps mask 0 and key 0.
            strHotKey(i) = Microsoft.VisualBasic.Left(strHotKeyValue(i), Len(strHotKeyValue(i)) - Len(strHotKeyItem(i)) - 1)
            '注册掩码   
            If InStr(strHotKeyValue(i), "Ctrl") Then nKeyMask(i) = nKeyMask(i) Or MOD_CONTROL
            If InStr(strHotKeyValue(i), "Shift") Then nKeyMask(i) = nKeyMask(i) Or MOD_SHIFT
            If InStr(strHotKeyValue(i), "Alt") Then nKeyMask(i) = nKeyMask(i) Or MOD_ALT

            '获得用户设定的热键中对应的主键   
            If strHotKeyItem(i) = "Add" Then
                nKey(i) = Keys.Add
            ElseIf strHotKeyItem(i) = "Subtract" Then
                nKey(i) = Keys.Subtract
            ElseIf strHotKeyItem(i) = "Left" Then
                nKey(i) = Keys.Left
            ElseIf strHotKeyItem(i) = "Up" Then
                nKey(i) = Keys.Up
            ElseIf strHotKeyItem(i) = "Right" Then
                nKey(i) = Keys.Right
            ElseIf strHotKeyItem(i) = "Down" Then
                nKey(i) = Keys.Down
            ElseIf strHotKeyItem(i) = "PageUp" Then
                nKey(i) = Keys.PageUp
            ElseIf strHotKeyItem(i) = "PageDown" Then
                nKey(i) = Keys.PageDown
            ElseIf strHotKeyItem(i).Length > 1 And Microsoft.VisualBasic.Left(strHotKeyItem(i), 1) = "F" Then
                nKey(i) = CInt(Microsoft.VisualBasic.Right(strHotKeyItem(i), Len(strHotKeyItem(i)) - 1)) + 111
            Else
                ' A single-character key uses its character code; "A" gives 65, which equals
                ' Keys.A.
                nKey(i) = Asc(strHotKeyItem(i))
            End If

        Next   '注册热键   
        ' Everything is unregistered first, so calling this again after a settings change does not
        ' leave old bindings behind. When g_bHotKeyEnable is off, ids 11115 to 11117 also stay
        ' unregistered.
        UnregisterHotkeys()
        If g_bHotKeyEnable Then
            RegisterHotKey(Me.Handle, 11115, nKeyMask(4), nKey(4))
            RegisterHotKey(Me.Handle, 11116, nKeyMask(5), nKey(5))
            RegisterHotKey(Me.Handle, 11117, nKeyMask(6), nKey(6))
        End If
        RegisterHotKey(Me.Handle, 11114, nKeyMask(1), nKey(1))
        RegisterHotKey(Me.Handle, 11113, nKeyMask(2), nKey(2))
        RegisterHotKey(Me.Handle, 11112, nKeyMask(3), nKey(3))
        RegisterHotKey(Me.Handle, 11118, nKeyMask(7), nKey(7))
    End Sub

    ''' <summary>
    ''' Acts on a hotkey id received through WndProc. Ids outside 11112 to 11118 fall through with
    ''' no effect. Errors in any branch are skipped, so a missing voice object or form only leaves
    ''' that step undone.
    ''' </summary>
    Public Sub DoFunctions(ByVal wk_id As Long)
        On Error Resume Next
        '定义   
        Dim nS As Integer
        Dim ptr As System.IntPtr


        '判断热键代码，根据不同热键，完成不同任务   
        Select Case (wk_id)

            Case 11112 To 11118
                Select Case (wk_id)
                    ' Stops current speech on the main form, then advances the reader index with
                    ' wrap-around. g_Reader is used when g_VoiceReaderflag is 1 and g_readers
                    ' otherwise; with three entries, index 2 goes back to 0. Away from the main
                    ' form, the network reader key is also copied to g_wReader, which Timer1 uses
                    ' when speaking.
                    Case 11117
                        If g_FrmName = "FrmMain" Then
                            bIsManMadeEnd = True
                            If g_VoiceReaderflag = 1 Then
                                VoiceTotal.VoiceStop()
                            Else
                                VoiceLocal.TTSStop()
                            End If
                            If g_VoiceReaderflag = 1 Then
                                If g_nReader < g_Reader.Length - 1 Then
                                    g_nReader = g_nReader + 1
                                Else
                                    g_nReader = 0
                                End If
                                FrmMain.lblReader.Text = g_Reader(g_nReader).ShowName
                            Else
                                If g_nReader < g_readers.Length - 1 Then
                                    g_nReader = g_nReader + 1
                                Else
                                    g_nReader = 0
                                End If
                                FrmMain.lblReader.Text = g_readers(g_nReader).name
                            End If
                        Else
                            If g_VoiceReaderflag = 1 Then
                                If g_nReader < g_Reader.Length - 1 Then
                                    g_nReader = g_nReader + 1
                                Else
                                    g_nReader = 0
                                End If
                                g_wReader = g_Reader(g_nReader).Key
                            Else
                                If g_nReader < g_readers.Length - 1 Then
                                    g_nReader = g_nReader + 1
                                Else
                                    g_nReader = 0
                                End If
                            End If
                        End If

                        '静音键静音/取消静音
                    Case 11112
                        If g_FrmName = "frmfloatingbar" Then
                            Exit Sub

                        End If
                        FrmMain.PictureBox11_Click(Nothing, System.EventArgs.Empty)

                    ' Clears the clipboard and simulates Ctrl+C. The last pair of calls passes the
                    ' key-up flag, releasing C and then Ctrl. Timer3 then shows the update dialog
                    ' once the copy has had time to land.
                    Case 11113
                        m_bHotkeyread = True
                        System.Windows.Forms.Clipboard.Clear()
                        g_bEscapeClipboard = True
                        System.Windows.Forms.Application.DoEvents()
                        m_strClipTmp = m_lastClipboardText
                        keybd_event(Keys.ControlKey, 0, 0, 0)
                        keybd_event(Keys.C, 0, 0, 0)
                        keybd_event(Keys.C, 0, &H2S, 0)
                        keybd_event(Keys.ControlKey, 0, &H2S, 0)
                        Timer3.Enabled = True

                    Case 11114
                        ' "朗读/停止朗读"

                        m_bHotkeyread = True

                        ' If the foreground window title contains "DallaRix", the main form's
                        ' buttons are driven directly instead of copying a selection. The buffer
                        ' has one extra character for the terminating null.
                        ptr = New System.IntPtr(GetForegroundWindow())
                        Dim s As String = Space(GetWindowTextLength(ptr) + 1)
                        GetWindowText(ptr, s, s.Length)

                        ' When nothing is speaking, the selection is copied and Timer1 speaks it.
                        ' When speaking, the voice is resumed and then stopped, which leaves both
                        ' m_bPaused and m_bSpeaking false. Inside the program's own window, the
                        ' main form's read and stop buttons are used instead.
                        If s.Contains("DallaRix") Then
                            If m_bSpeaking = False Then
                                FrmMain.PicRead_Click(Nothing, System.EventArgs.Empty)
                            Else
                                FrmMain.PicStop_Click(Nothing, System.EventArgs.Empty)
                                m_bPaused = False
                            End If
                        Else
                            If m_bSpeaking = False Then
                                g_bEscapeClipboard = True
                                Application.DoEvents()
                                m_strClipTmp = m_lastClipboardText
                                System.Windows.Forms.Application.DoEvents()
                                keybd_event(Keys.ControlKey, 0, 0, 0)
                                keybd_event(Keys.C, 0, 0, 0)
                                keybd_event(Keys.C, 0, &H2S, 0)
                                keybd_event(Keys.ControlKey, 0, &H2S, 0)
                                Timer1.Enabled = True
                                System.Windows.Forms.Application.DoEvents()
                            Else
                                System.Windows.Forms.Clipboard.Clear()
                                If g_VoiceReaderflag = 1 Then
                                    If VoiceTotal IsNot Nothing Then
                                        VoiceTotal.VoiceResume(vid)
                                        m_bPaused = False
                                        VoiceTotal.VoiceStop()
                                    End If
                                Else
                                    If VoiceLocal IsNot Nothing Then
                                        VoiceLocal.TTSResume()
                                        m_bPaused = False
                                        VoiceLocal.TTSStop()
                                    End If
                                End If
                                m_bSpeaking = False
                            End If
                        End If

                    ' The speed is read back from the settings file, not from g_nSpeed, and is
                    ' kept within -10 to 10. For example, a stored 3 becomes 4 in the file, in
                    ' g_nSpeed and, on the main form, in the track bar. A stored 10 stays
                    ' unchanged.
                    Case 11115
                        'Speed up
                        nS = CInt(xmlConfigure.LoadXML(g_MyDocument & "\settings.xml", "ReadSet", "Speed", "0"))
                        If nS < 10 Then
                            xmlConfigure.SetXML(g_MyDocument & "\settings.xml", "ReadSet", "Speed", nS + 1)
                            g_nSpeed = nS + 1
                            If g_FrmName = "FrmMain" Then
                                FrmMain.GTrackBar1.Value = nS + 1
                                FrmMain.Label3.Text = nS + 1
                            End If
                        End If

                    ' Mirror of the speed-up case. A stored -10 is the floor and is left as is.
                    Case 11116
                        'Speed down  
                        nS = CInt(xmlConfigure.LoadXML(g_MyDocument & "\settings.xml", "ReadSet", "Speed", "0"))
                        If nS > -10 Then
                            xmlConfigure.SetXML(g_MyDocument & "\settings.xml", "ReadSet", "Speed", nS - 1)
                            g_nSpeed = nS - 1
                            If g_FrmName = "FrmMain" Then
                                FrmMain.GTrackBar1.Value = nS - 1
                                FrmMain.Label3.Text = nS - 1
                            End If
                        End If

                    ' Toggles pause only while speech is running, and nothing happens when
                    ' m_bSpeaking is false. The network voice is used when g_VoiceReaderflag is 1
                    ' and the local voice otherwise. m_bPaused is flipped to match.
                    Case 11118
                        'Pause and Resume  
                        m_bHotkeyread = True
                        Dim ptr2 As System.IntPtr
                        ptr2 = New System.IntPtr(GetForegroundWindow())
                        Dim s As String = Space(GetWindowTextLength(ptr2) + 1)
                        GetWindowText(ptr2, s, s.Length)
                        If s.Contains("DallaRix") Then
                            If m_bSpeaking = True And m_bPaused = False Then
                                FrmMain.PicPause_Click(Nothing, System.EventArgs.Empty)
                                m_bPaused = True
                            ElseIf m_bSpeaking = True And m_bPaused = True Then
                                FrmMain.PicResume_Click(Nothing, System.EventArgs.Empty)
                                m_bPaused = False
                            End If
                        Else

                            If m_bSpeaking Then
                                If m_bPaused Then
                                    If g_VoiceReaderflag = 1 Then
                                        VoiceTotal.VoiceResume(vid)
                                    Else
                                        VoiceLocal.TTSResume()
                                    End If
                                    m_bPaused = False
                                Else
                                    If g_VoiceReaderflag = 1 Then
                                        VoiceTotal.VoicePause(vid)
                                    Else
                                        VoiceLocal.TTSPause()
                                    End If
                                    m_bPaused = True
                                End If
                            End If
                        End If

                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Runs once, because the timer disables itself first. The local voice must exist before its
    ''' voice list fills g_readers, and both reader initializers run after that. Hotkeys are
    ''' registered after the ini hash and loaddata have run. g_PE is built on the document folder
    ''' and takes the loaded colors and read mode. Any exception is shown in a message box, and the
    ''' remaining steps are skipped.
    ''' </summary>
    Private Sub TmrWait_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrWait.Tick
        Try
            TmrWait.Enabled = False
            Me.Visible = False

            VoiceLocal = New CLSVoice
            g_readers = VoiceLocal.GetVoiceListItem()
            InitGReader()
            InitNReader()
            VoiceTotal = New ClsATOVoice
            g_tempHASH = xmlConfigure.LoadIni
            loaddata()


            SetHotkeys()
            xmlConfigure.SetXML(g_MyDocument & "\settings.xml", "Run", "AppPath", g_AppPath)

            g_PE = New CLSNLP(g_MyDocument)
            g_PE.BackColor = g_nBackColor
            g_PE.HighlightColor = g_nHighlightColor
            g_PE.ReadbyStr = g_strReadBy

            ' Boot mode 1 shows the main form almost fully transparent and hidden. Mode 0 makes it
            ' the current form, then sets it visible at full opacity after the splash closes.
            ' Other values show neither form.
            If g_BootWindow = 1 Then
                FrmMain.Visible = False
                FrmMain.Opacity = 0.01
                FrmMain.Show(Me)
                Me.Visible = False
                frmsplash.Close()
            ElseIf g_BootWindow = 0 Then


                FrmMain.Show(Me)
                FrmMain.Visible = False
                g_FrmName = "FrmMain"
                g_bMainFormFlag = True
                g_bMiniFormFlag = False
                frmsplash.Close()
                FrmMain.Refresh()
                FrmMain.Opacity = 1
                FrmMain.Visible = True


                bIsTextChanged = False
            End If
            ' The clipboard text at startup becomes the text that the copy hotkeys restore.
            getclipboardtxt()
            m_lastClipboardText = clipboardtext
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the clipboard text in the shared clipboardtext. A read failure is skipped, leaving
    ''' the previous value in place.
    ''' </summary>
    Private Sub getclipboardtxt()


        On Error Resume Next
        Dim txt As String = Clipboard.GetText
        If txt = "" Then
            clipboardtext = ""
        Else
            clipboardtext = txt
        End If
    End Sub
    ''' <summary>
    ''' Runs 200 ms after the simulated Ctrl+C, giving the foreground program time to fill the
    ''' clipboard. The copied text is read first, and then the text saved in m_strClipTmp is put
    ''' back. Clipboard.SetText throws on an empty string, and On Error Resume Next skips it, so the
    ''' copied selection stays on the clipboard in that case.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        Timer1.Enabled = False
        getclipboardtxt()

        System.Windows.Forms.Clipboard.SetText(m_strClipTmp)
        g_bEscapeClipboard = False
        m_bSpeaking = True
        If g_VoiceReaderflag = 1 Then
            ' The copied text passes through g_PE.InitReading and Trim before speaking. It goes to
            ' the network voice with g_wReader and g_nSpeed when g_VoiceReaderflag is 1, and to
            ' the local voice otherwise.
            VoiceTotal.Speakstring(Trim(g_PE.InitReading(clipboardtext)), "", g_wReader, g_nSpeed)
        Else
            TTSSpeakString(Trim(g_PE.InitReading(clipboardtext)))
        End If
        bIsManMadeEnd = True

    End Sub
    Public Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Hotkey messages are handled here and not passed to the base class. All other messages take
    ''' the normal path. WParam carries the id given to RegisterHotKey.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        On Error Resume Next
        If m.Msg = WM_HOTKEY Then
            DoFunctions(CType(m.WParam, Long))
        Else
            MyBase.WndProc(m)
        End If

    End Sub
    ''' <summary>
    ''' One-shot: the timer disables itself before showing the dialog, and errors from the dialog
    ''' are ignored.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Try
            Timer3.Enabled = False
            frmmp3update.ShowDialog()
        Catch ex As Exception


        End Try

    End Sub
    ''' <summary>
    ''' After the first tick, the interval becomes 100000 ms. Starting the worker while it is still
    ''' busy throws, and On Error Resume Next skips that.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        On Error Resume Next
        Timer4.Interval = 100000
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork


    End Sub

    ''' <summary>
    ''' The network voice asks for activation; the session is marked limited and the login dialog
    ''' opens modally.
    ''' </summary>
    Private Sub VoiceTotal_NeedActive() Handles VoiceTotal.NeedActive
        g_islimited = True
        frmlogin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Marks the session limited and asks the user to log in again and restart.
    ''' </summary>
    Private Sub VoiceTotal_NeedLogin() Handles VoiceTotal.NeedLogin
        g_islimited = True
        MsgBox("Please log in again and then restart DallaRix.", , "Dallarix")

    End Sub

    ''' <summary>
    ''' Tells the current form to show its waiting state while the network voice prepares.
    ''' </summary>
    Private Sub VoiceTotal_NeedPrepare(ByVal vid As String) Handles VoiceTotal.NeedPrepare
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.VoiceTotal_Needwait()
            Case "frmfloatingbar"
                frmfloatingbar.VoiceTotal_Needwait()
            Case "FrmEditor"
        End Select
    End Sub

    ''' <summary>
    ''' Any network failure from the voice object marks the session limited and shows a message.
    ''' </summary>
    Private Sub VoiceTotal_NetErr() Handles VoiceTotal.NetErr
        g_islimited = True
        MsgBox("Network connection errors", , "Dallarix")

    End Sub

    ''' <summary>
    ''' On the main form this reuses the network handler's method. Unlike VoiceTotal_VoiceEnded,
    ''' this handler does not clear m_bSpeaking.
    ''' </summary>
    Private Sub VoiceLocal_VoiceEnded() Handles VoiceLocal.VoiceEnded
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.VoiceTotal_VoiceEnded()
            Case "frmfloatingbar"
                frmfloatingbar.VoiceLocal_VoiceEnded()
            Case "FrmEditor"
        End Select
    End Sub

    ''' <summary>
    ''' Passes both arguments unchanged to the current form's highlight method. The editor case does
    ''' nothing.
    ''' </summary>
    Private Sub VoiceLocal_VoiceWordHighLight(ByVal P As Long, ByVal l As Long) Handles VoiceLocal.VoiceWordHighLight
        Select Case g_FrmName
            Case "FrmMain"
                FrmMain.VoiceTotal_HighLightSpokenWord(P, l)
            Case "frmfloatingbar"
                frmfloatingbar.VoiceLocal_HighLightSpokenWord(P, l)
            Case "FrmEditor"
        End Select
    End Sub
End Class
