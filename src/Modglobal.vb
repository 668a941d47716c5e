' Holds the application's shared state as module-level globals: reader and voice choices, font and
' colour settings, spell-check options, toolbar flags and usage counters. loaddata and savedata
' copy these values to and from the g_tempHASH table, so both must use the same keys. Voice lists
' come from a web service or XML files in g_MyDocument, and GetVoiceSource regroups them by
' language. showlimit keeps a running character count, pauses reading and shows a dialog once a
' limit is passed. The remaining helpers cover registry paths, window dragging, instance detection
' and machine codes built from hardware and network identifiers.
Imports System.Runtime.InteropServices

Module Modglobal
    ''' <summary>
    ''' Entry point in an external native library; GetHarddisk calls it with only the HDD flag set,
    ''' and EnMchinecode builds a code from the result.
    ''' </summary>
    Public Declare Function GetHardwareID Lib "HardwareID.DLL" (ByVal HDD As Boolean, ByVal NIC As Boolean, ByVal CPU As Boolean, ByVal BIOS As Boolean, ByVal RegCode As String) As String
    Public g_AppPath As String
    Public g_SettingsPath As String
    ''' <summary>
    ''' DragForm sends this message with HTCAPTION so a click anywhere on a borderless form is
    ''' handled as a click on its title bar.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Int32 = &HA1
    Public Const HTCAPTION As Int32 = 2
    Public g_FrmName As String

    ''' <summary>
    ''' ReadNetVoice fills this array from netvoices.xml, growing it by one entry for each voice
    ''' element.
    ''' </summary>
    Public g_voicel() As WsVoiceSrv.voicel
    Public g_MyDocument As String
    Public g_myMp3path As String
    Public g_xmlConfigurePath As String
    Public SuccessFlag As Boolean = False
    Public g_bHotKeyEnable As Boolean
    Public Const CS_DROPSHADOW As Int32 = &H20000
    Public Const GCL_STYLE As Int32 = (-26)
    Public g_strLastDoc As String
    Public g_strFontName As String
    Public g_strFontSize As String
    Public g_bFontBold As Boolean
    Public g_bFontItalic As Boolean
    Public g_bFontStrikethru As Boolean
    Public g_bFontUnderline As Boolean
    ''' <summary>
    ''' Colours are kept as Integer so they can be stored in g_tempHASH and restored by loaddata.
    ''' </summary>
    Public g_nForeColor As Integer
    Public g_nBackColor As Integer
    Public g_nHighlightColor As Integer
    Public g_strUpdateVer As String
    Public g_nreaderLan As Integer
    Public g_nReaderSim As Integer
    Public g_nMP3Reader As Integer
    Public g_nMP3Speed As Integer
    Public g_strOriginalText As String
    Public g_PreviewName As String
    Public g_bMainFormFlag As Boolean
    Public g_bMiniFormFlag As Boolean
    Public g_BootWindow As Integer
    Public g_bMiniPanelFlag As Boolean
    Public g_strReadBy As String

    ''' <summary>
    ''' GetKeyReadMode derives this flag from the three spell flags below, so set those flags first
    ''' and then call it.
    ''' </summary>
    Public g_bIsSpell As Boolean
    Public g_bSpellLetter As Boolean
    Public g_bSpellWord As Boolean
    Public g_bSpellSen As Boolean
    ''' <summary>
    ''' These ignore options round-trip through g_tempHASH under keys that match their own names.
    ''' </summary>
    Public g_isIgnoreAllCapitalWordsBtn As Boolean
    Public g_isIgnoreFirstCapitalWordsBtn As Boolean
    Public g_isIgnoreInternetAddressesBtn As Boolean
    Public g_isIgnoreHtmlTagsBtn As Boolean
    Public g_isIgnoreHyphenatedWordsBtn As Boolean
    Public g_isIgnoreMixedCapsWordsBtn As Boolean
    Public g_isIgnoreMixedDigitWordsBtn As Boolean
    Public g_isIgnoreFileNamesBtn As Boolean
    Public g_isIgnoreRepeatWords As Boolean

    Public g_Compose As String
    Public g_Edit As String
    Public g_FileAppend As String
    Public g_FilePlayer As String
    Public g_FileRecord As String
    Public g_Mp3_Wav As String
    Public g_NVRBatch As String
    Public clipboardtext As String

    Public g_ChkWordbar As Integer
    Public g_ChkExcelbar As Integer
    Public g_ChkPPTbar As Integer
    Public g_ChkOutlookbar As Integer
    Public g_chkIEHighlight As Integer
    Public g_ChkFireFoxBar As Integer
    Public g_bWordPrediction As Boolean
    Public bIsGetSen As Boolean
    Public bIsManMadeEnd As Boolean
    Public bIsOperation As Boolean
    Public g_bWatchClipboard As Boolean
    Public g_bEscapeClipboard As Boolean


    ''' <summary>
    ''' The POINTAPI argument is passed ByRef, so the native call writes the converted coordinates
    ''' back into the caller's structure.
    ''' </summary>
    Public Declare Function ScreenToClient Lib "user32" (ByVal hwnd As Long, ByRef lpPoint As POINTAPI) As Long
    Public Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Boolean
    Public Declare Function GetWindowRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As RECT) As Boolean
    ''' <summary>
    ''' Declared with Integer sizes; the native function takes the process handle plus the minimum
    ''' and maximum working-set sizes.
    ''' </summary>
    Public Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" (ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As Integer, ByVal dwMaximumWorkingSetSize As Integer) As Integer
    Public m_Currentfile As String
    Public bIsTextChanged As Boolean
    Public m_bHotkeyread As Boolean
    Public m_bSpeaking As Boolean
    Public m_bPaused As Boolean
    Public m_PauseSpeaking As Boolean
    Public m_ResumeSpeaking As Boolean
    Public spellingcheckstart As Integer
    ' Start point of the text that needs spell checking
    Public spellingcheckend As Integer
    ' End point of the text that needs spell checking; if text is selected, it counts from the starting point
    Public returnColorFlag As Boolean
    ' True if some text was selected to speak; the text changed to color returns to the pasted point


    Public g_readers() As CLSVoice.VM
    Public g_PE As CLSNLP
    Public Declare Function CallWindowProcA Lib "user32" (ByVal lpPrevWndFunc As Integer, ByVal hwnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public StrU As New CLSTestPrepare
    Public spellword As New CLSSpellAssist
    Public xmlConfigure As New CLSConfigure
    Public fontsize() As Integer = New Integer() {}
    ''' <summary>
    ''' Holds settings keyed by the exact global variable names; savedata writes into it and
    ''' loaddata reads back, so it must exist before either runs.
    ''' </summary>
    Public g_tempHASH As Hashtable
    Public SoftVer As String
    Public clsvadidation As CLSSNCheck
    Public registrationcode As String
    Public machinecode As String
    ''' <summary>
    ''' Across the whole session, showlimit only adds to this count; this module never resets it.
    ''' </summary>
    Public g_totalchars As Integer
    Public HOLDTIMELIMITED As Integer
    Public ErrPDFflag As Boolean = False
    Public shownoticeflag As Boolean = False
    Public g_VoiceReaderflag As Integer = 0
    Public g_noChangeComboflag As Integer = 0
    Public bneterror As Boolean = False
    Public IsNewFile As Boolean = False
    ''' <summary>
    ''' Running total of characters read, increased by showlimit and compared against the
    ''' g_charlimitN value for the current tier.
    ''' </summary>
    Public g_nowreadchr As Integer
    ''' <summary>
    ''' Character limits for tiers 1 to 5; showlimit picks one by g_nowreadcishu, and any tier above
    ''' 5 uses g_charlimit5.
    ''' </summary>
    Public g_charlimit1 As Integer = 5000
    Public g_charlimit2 As Integer = 5000
    Public g_charlimit3 As Integer = 5000
    Public g_charlimit4 As Integer = 5000
    Public g_charlimit5 As Integer = 5000

    ''' <summary>
    ''' Per-tier values that showlimit copies into HOLDTIMELIMITED just before it opens FormAD.
    ''' </summary>
    Public g_timelimit1 As Integer = 5
    Public g_timelimit2 As Integer = 5
    Public g_timelimit3 As Integer = 5
    Public g_timelimit4 As Integer = 5
    Public g_timelimit5 As Integer = 5
    ''' <summary>
    ''' Selects the tier used by showlimit, starting at tier 1.
    ''' </summary>
    Public g_nowreadcishu As Integer = 1

    Public Const BUTTONHEIGHT As Integer = 36
    Public Const COLSINROW As Integer = 4
    Public isReading As Boolean
    Public isPlaying As Boolean

    Public Sub tj()
        Try
        Catch ex As System.Exception
        End Try
    End Sub

    Public Delegate Sub upgradetongji()

    ''' <summary>
    ''' Hashes the UTF-8 bytes of sc with MD5 and writes each of the 16 bytes as two lowercase hex
    ''' digits, so the result is always 32 characters long.
    ''' </summary>
    Public Function getmd5(ByVal sc As String) As String
        Dim md5Service As New Security.Cryptography.MD5CryptoServiceProvider
        Dim output() As Byte = md5Service.ComputeHash((New System.Text.UTF8Encoding).GetBytes(sc))
        Dim buf As String = ""
        For idx As Integer = 0 To 15
            Dim str As String
            str = Hex(output(idx)).ToLower
            ' Hex drops leading zeros, so a byte of 10 yields "A", which becomes "a" and then "0a"
            ' here to keep every byte two digits wide.
            If str.Length = 1 Then
                str = "0" & str
            ElseIf str.Length = 0 Then
                str = "00"
            End If
            buf = buf & str
        Next idx
        Return buf
    End Function

    ''' <summary>
    ''' Adds strlen to the running count and checks the total against the limit for the current
    ''' tier, so calls are cumulative: with a limit of 5000, reading 3000 and then 2500 characters
    ''' triggers on the second call.
    ''' </summary>
    Public Sub showlimit(ByVal strlen As Long)
        g_nowreadchr += strlen
        ' Tiers 1 to 5 each use their own limit; any other tier falls to Case Else, which reuses
        ' the tier 5 limit and time.
        Select Case g_nowreadcishu
            Case 1
                If (g_nowreadchr > g_charlimit1) Then
                    ' Pauses reading through whichever form g_FrmName names; any other name skips
                    ' the pause but still shows the dialog.
                    Select Case g_FrmName
                        Case "FrmMain"
                            FrmMain.PicPause_Click(Nothing, Nothing)
                        Case "frmfloatingbar"
                            frmfloatingbar.PicPause_Click(Nothing, Nothing)
                    End Select
                    HOLDTIMELIMITED = g_timelimit1
                    ' ShowDialog is modal, so showlimit returns only after FormAD closes, and
                    ' FormAD can read HOLDTIMELIMITED, which was set just before.
                    FormAD.ShowDialog()
                Else
                End If
                Exit Select

            Case 2
                If (g_nowreadchr > g_charlimit2) Then

                    Select Case g_FrmName
                        Case "FrmMain"
                            FrmMain.PicPause_Click(Nothing, Nothing)
                        Case "frmfloatingbar"
                            frmfloatingbar.PicPause_Click(Nothing, Nothing)
                    End Select
                    HOLDTIMELIMITED = g_timelimit2
                    FormAD.ShowDialog()
                Else

                End If
                Exit Select
            Case 3
                If (g_nowreadchr > g_charlimit3) Then

                    Select Case g_FrmName
                        Case "FrmMain"
                            FrmMain.PicPause_Click(Nothing, Nothing)
                        Case "frmfloatingbar"
                            frmfloatingbar.PicPause_Click(Nothing, Nothing)
                    End Select
                    HOLDTIMELIMITED = g_timelimit3
                    FormAD.ShowDialog()
                Else

                End If
                Exit Select
            Case 4
                If (g_nowreadchr > g_charlimit4) Then

                    Select Case g_FrmName
                        Case "FrmMain"
                            FrmMain.PicPause_Click(Nothing, Nothing)
                        Case "frmfloatingbar"
                            frmfloatingbar.PicPause_Click(Nothing, Nothing)
                    End Select
                    HOLDTIMELIMITED = g_timelimit4
                    FormAD.ShowDialog()
                Else

                End If
                Exit Select
            Case 5
                If (g_nowreadchr > g_charlimit5) Then

                    Select Case g_FrmName
                        Case "FrmMain"
                            FrmMain.PicPause_Click(Nothing, Nothing)
                        Case "frmfloatingbar"
                            frmfloatingbar.PicPause_Click(Nothing, Nothing)
                    End Select
                    HOLDTIMELIMITED = g_timelimit5
                    FormAD.ShowDialog()
                Else

                End If
                Exit Select
            ' Tiers outside 1 to 5 (0, negative or above 5) are limited exactly like tier 5.
            Case Else
                If (g_nowreadchr > g_charlimit5) Then

                    Select Case g_FrmName
                        Case "FrmMain"
                            FrmMain.PicPause_Click(Nothing, Nothing)
                        Case "frmfloatingbar"
                            frmfloatingbar.PicPause_Click(Nothing, Nothing)
                    End Select
                    HOLDTIMELIMITED = g_timelimit5
                    FormAD.ShowDialog()
                Else

                End If
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Maps the SoftVer code to a display name; "ENFR" has an empty case and so, like any unknown
    ''' code, falls through to the empty result.
    ''' </summary>
    Public Function getvername(ByVal ver) As String
        On Error Resume Next
        Select Case (SoftVer)
            Case "ENFR"
            Case "ENET"
                Return "DallaRix 11 Professional"
            Case "ENEDUP"
                Return "DallaRix Educational 11  silver"
            Case "ENEDUE"
                Return "DallaRix Educational 11  gold"
            Case "ENLV"
                Return "Dallarix 11 Development"
            Case "ENKIDDEMO"
                Return "DallaRix Educational 11 Platinum"
            Case "ENPR"
                Return "DallaRix 11 Personal"
            Case "ENUL"
                Return "DallaRix 11 Ultimate"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Starts from Regular (zero) and ORs in one flag per enabled option; with bold and underline
    ''' set, the result is Bold Or Underline.
    ''' </summary>
    Public Function GetFontStyle() As FontStyle
        On Error Resume Next
        Dim ret As FontStyle

        ret = FontStyle.Regular
        If (g_bFontBold) Then
            ret = ret Or FontStyle.Bold
        End If

        If (g_bFontItalic) Then
            ret = ret Or FontStyle.Italic
        End If

        If (g_bFontStrikethru) Then
            ret = ret Or FontStyle.Strikeout
        End If

        If (g_bFontUnderline) Then
            ret = ret Or FontStyle.Underline
        End If

        Return ret

    End Function



    ''' <summary>
    ''' Copies each setting out of g_tempHASH. A missing key gives Nothing, which becomes the type
    ''' default (False, 0 or Nothing). On Error Resume Next skips any value that fails to convert,
    ''' leaving that global unchanged, and continues with the next line.
    ''' </summary>
    Public Sub loaddata()
        On Error Resume Next
        ' g_nReader and g_nSpeed are read and written here as well, alongside the globals declared
        ' in this module.
        g_nReader = g_tempHASH("g_nReader")
        g_nSpeed = g_tempHASH("g_nSpeed")
        g_strReadBy = g_tempHASH("g_strReadBy")
        g_strUpdateVer = g_tempHASH("g_strUpdateVer")
        g_bIsSpell = g_tempHASH("g_bIsSpell")
        g_bSpellLetter = g_tempHASH("g_bSpellLetter")
        g_bSpellWord = g_tempHASH("g_bSpellWord")
        g_bSpellSen = g_tempHASH("g_bSpellSen")
        g_bWordPrediction = g_tempHASH("g_bWordPrediction")
        g_bHotKeyEnable = g_tempHASH("g_bHotKeyEnable")
        g_Compose = g_tempHASH("g_Compose")
        g_Edit = g_tempHASH("g_Edit")
        g_FileAppend = g_tempHASH("g_FileAppend")
        g_FilePlayer = g_tempHASH("g_FilePlayer")
        g_FileRecord = g_tempHASH("g_FileRecord")
        g_Mp3_Wav = g_tempHASH("g_Mp3_Wav")
        g_NVRBatch = g_tempHASH("g_NVRBatch")
        g_bWatchClipboard = g_tempHASH("g_bWatchClipboard")
        g_strFontName = g_tempHASH("g_strFontName")
        g_strFontSize = g_tempHASH("g_strFontSize")
        g_bFontBold = g_tempHASH("g_bFontBold")
        g_bFontItalic = g_tempHASH("g_bFontItalic")
        g_bFontStrikethru = g_tempHASH("g_bFontStrikethru")
        g_bFontUnderline = g_tempHASH("g_bFontUnderline")
        g_nForeColor = g_tempHASH("g_nForeColor")
        g_nBackColor = g_tempHASH("g_nBackColor")
        g_nHighlightColor = g_tempHASH("g_nHighlightColor")
        g_bMainFormFlag = g_tempHASH("g_bMainFormFlag")
        g_bMiniFormFlag = g_tempHASH("g_bMiniFormFlag")
        g_bMiniPanelFlag = g_tempHASH("g_bMiniPanelFlag")
        g_BootWindow = g_tempHASH("g_BootWindow")
        g_ChkExcelbar = g_tempHASH("g_ChkExcelbar")
        g_ChkPPTbar = g_tempHASH("g_ChkPPTbar")
        g_ChkWordbar = g_tempHASH("g_ChkWordbar")
        g_ChkOutlookbar = g_tempHASH("g_ChkOutlookbar")
        g_chkIEHighlight = g_tempHASH("g_chkIEHighlight")
        g_ChkFireFoxBar = g_tempHASH("g_ChkFireFoxBar")
        g_strLastDoc = g_tempHASH("g_strLastDoc")
        g_isIgnoreAllCapitalWordsBtn = g_tempHASH("g_isIgnoreAllCapitalWordsBtn")

        g_isIgnoreFirstCapitalWordsBtn = g_tempHASH("g_isIgnoreFirstCapitalWordsBtn")
        g_isIgnoreInternetAddressesBtn = g_tempHASH("g_isIgnoreInternetAddressesBtn")
        g_isIgnoreHtmlTagsBtn = g_tempHASH("g_isIgnoreHtmlTagsBtn")
        g_isIgnoreHyphenatedWordsBtn = g_tempHASH("g_isIgnoreHyphenatedWordsBtn")
        g_isIgnoreMixedCapsWordsBtn = g_tempHASH("g_isIgnoreMixedCapsWordsBtn")
        g_isIgnoreMixedDigitWordsBtn = g_tempHASH("g_isIgnoreMixedDigitWordsBtn")
        g_isIgnoreFileNamesBtn = g_tempHASH("g_isIgnoreFileNamesBtn")
        g_isIgnoreRepeatWords = g_tempHASH("g_isIgnoreRepeatWords")
    End Sub

    ''' <summary>
    ''' Mirror of loaddata: each global is written under its own name, so a key added to one routine
    ''' must be added to the other or it will not round-trip.
    ''' </summary>
    Public Sub savedata()
        On Error Resume Next
        g_tempHASH("g_nReader") = g_nReader
        g_tempHASH("g_nSpeed") = g_nSpeed
        g_tempHASH("g_strReadBy") = g_strReadBy
        g_tempHASH("g_strUpdateVer") = g_strUpdateVer
        g_tempHASH("g_bIsSpell") = g_bIsSpell
        g_tempHASH("g_bSpellLetter") = g_bSpellLetter
        g_tempHASH("g_bSpellWord") = g_bSpellWord

        g_tempHASH("g_bSpellSen") = g_bSpellSen
        g_tempHASH("g_bWordPrediction") = g_bWordPrediction
        g_tempHASH("g_bHotKeyEnable") = g_bHotKeyEnable

        g_tempHASH("g_Compose") = g_Compose
        g_tempHASH("g_Edit") = g_Edit
        g_tempHASH("g_FileAppend") = g_FileAppend
        g_tempHASH("g_FilePlayer") = g_FilePlayer
        g_tempHASH("g_FileRecord") = g_FileRecord
        g_tempHASH("g_Mp3_Wav") = g_Mp3_Wav
        g_tempHASH("g_NVRBatch") = g_NVRBatch
        g_tempHASH("g_bWatchClipboard") = g_bWatchClipboard

        g_tempHASH("g_strFontName") = g_strFontName
        g_tempHASH("g_strFontSize") = g_strFontSize
        g_tempHASH("g_bFontBold") = g_bFontBold
        g_tempHASH("g_bFontItalic") = g_bFontItalic
        g_tempHASH("g_bFontStrikethru") = g_bFontStrikethru
        g_tempHASH("g_bFontUnderline") = g_bFontUnderline
        g_tempHASH("g_nForeColor") = g_nForeColor
        g_tempHASH("g_nBackColor") = g_nBackColor
        g_tempHASH("g_nHighlightColor") = g_nHighlightColor

        g_tempHASH("g_bMainFormFlag") = g_bMainFormFlag
        g_tempHASH("g_bMiniFormFlag") = g_bMiniFormFlag
        g_tempHASH("g_bMiniPanelFlag") = g_bMiniPanelFlag
        g_tempHASH("g_BootWindow") = g_BootWindow
        g_tempHASH("g_strLastDoc") = g_strLastDoc

        g_tempHASH("g_ChkExcelbar") = g_ChkExcelbar
        g_tempHASH("g_ChkPPTbar") = g_ChkPPTbar
        g_tempHASH("g_ChkWordbar") = g_ChkWordbar
        g_tempHASH("g_ChkOutlookbar") = g_ChkOutlookbar
        g_tempHASH("g_chkIEHighlight") = g_chkIEHighlight
        g_tempHASH("g_ChkFireFoxBar") = g_ChkFireFoxBar

        g_tempHASH("g_isIgnoreAllCapitalWordsBtn") = g_isIgnoreAllCapitalWordsBtn
        g_tempHASH("g_isIgnoreFirstCapitalWordsBtn") = g_isIgnoreFirstCapitalWordsBtn
        g_tempHASH("g_isIgnoreInternetAddressesBtn") = g_isIgnoreInternetAddressesBtn
        g_tempHASH("g_isIgnoreHtmlTagsBtn") = g_isIgnoreHtmlTagsBtn
        g_tempHASH("g_isIgnoreHyphenatedWordsBtn") = g_isIgnoreHyphenatedWordsBtn
        g_tempHASH("g_isIgnoreMixedCapsWordsBtn") = g_isIgnoreMixedCapsWordsBtn
        g_tempHASH("g_isIgnoreMixedDigitWordsBtn") = g_isIgnoreMixedDigitWordsBtn
        g_tempHASH("g_isIgnoreFileNamesBtn") = g_isIgnoreFileNamesBtn
        g_tempHASH("g_isIgnoreRepeatWords") = g_isIgnoreRepeatWords
    End Sub

    ''' <summary>
    ''' Reads netvoices.xml in the layout WriteNetvoice produces. The display name comes from each
    ''' voice's text, the index comes after the dash in the second child's element name, and the
    ''' language code and key are the third and fourth child element names.
    ''' </summary>
    Public Sub ReadNetVoice()
        Try

            Dim xmlpath As String = g_MyDocument & "\netvoices.xml"
            Dim xmlDoc As New Xml.XmlDocument
            xmlDoc = New Xml.XmlDocument
            xmlDoc.Load(xmlpath)
            Dim root As System.Xml.XmlElement
            ' The document's first child node is used as the root; each of its children is one
            ' voice.
            root = xmlDoc.ChildNodes.Item(0)
            If root Is Nothing Then Return
            For cnt As Integer = 0 To root.ChildNodes.Count - 1
                ReDim Preserve g_voicel(cnt)
                ' The name, index, language and key child nodes are all empty, so InnerText here
                ' is just the voice name.
                g_voicel(cnt).vname = root.ChildNodes(cnt).InnerText
                ' The element is named like "index-7"; splitting on "-" and taking item 1 gives
                ' "7", which is stored in vindex.
                g_voicel(cnt).vindex = Split(root.ChildNodes(cnt).ChildNodes(1).Name, "-")(1)
                g_voicel(cnt).vlangc = root.ChildNodes(cnt).ChildNodes(2).Name
                g_voicel(cnt).vkey = root.ChildNodes(cnt).ChildNodes(3).Name

            Next

        Catch ex As Exception
            ' Any load or parse failure is shown to the user, and g_voicel keeps whatever entries
            ' were filled before the failure.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fetches the voice list from the web service and saves it as netvoices.xml. Each voice
    ''' element holds its name as text, followed by empty child elements whose names carry the
    ''' index, language code and key for ReadNetVoice to read back.
    ''' </summary>
    Public Sub WriteNetvoice()
        Try
            g_voicelistth = WsVoiceSrv.getvoicelistbyphp()  ' get voicelist
            ' If the service returns no list, the existing file is left as it was.
            If g_voicelistth.voicelist Is Nothing Then Return
            Dim xmlpath As String = g_MyDocument & "\netvoices.xml"
            Dim xmlDoc As Xml.XmlDocument
            Dim root As System.Xml.XmlElement
            Dim roottext As System.Xml.XmlText
            xmlDoc = New Xml.XmlDocument
            root = xmlDoc.CreateElement("", "categories", "")
            roottext = xmlDoc.CreateTextNode("")
            root.AppendChild(roottext)
            xmlDoc.AppendChild(root)
            For cnt As Integer = 0 To g_voicelistth.voicelist.Length - 1
                Dim nodevoice As Xml.XmlElement = xmlDoc.CreateElement("", "voice" & cnt, "")
                Dim voicetext As System.Xml.XmlText = xmlDoc.CreateTextNode(g_voicelistth.voicelist(cnt).vname)
                Dim childnodeindex As System.Xml.XmlNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "", "index-" & CStr(g_voicelistth.voicelist(cnt).vindex), "")
                ' The language code and key become element names, so they must be valid XML names;
                ' if not, CreateNode throws, the catch swallows the error and Save is never
                ' reached.
                Dim childnodelang As System.Xml.XmlNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "", g_voicelistth.voicelist(cnt).vlangc, "")

                Dim childnodekey As System.Xml.XmlNode = xmlDoc.CreateNode(Xml.XmlNodeType.Element, "", g_voicelistth.voicelist(cnt).vkey, "")
                nodevoice.AppendChild(voicetext)
                nodevoice.AppendChild(childnodeindex)
                nodevoice.AppendChild(childnodelang)
                nodevoice.AppendChild(childnodekey)
                xmlDoc.ChildNodes.Item(0).AppendChild(nodevoice)
            Next cnt
            xmlDoc.Save(xmlpath)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' One voice entry as GetVoiceSource lays it out: service index, language code, name cut at the
    ''' first comma, and the service key kept in Info.
    ''' </summary>
    Public Class VoiceSourceArray
        Public Property Index As Integer
        Public Property Lang As String
        Public Property Name As String
        Public Property Info As String
    End Class
    ''' <summary>
    ''' Filled by GetVoiceSource with exactly one slot for each voice in Globals.g_voicelist.
    ''' </summary>
    Public voicelistAry() As VoiceSourceArray
    ''' <summary>
    ''' Groups voices by language code, keeping their original order within each group. The
    ''' languages in firstLangs come first, in firstLangs order, and all other groups follow. The name keeps
    ''' only the text before the first comma.
    ''' </summary>
    Public Sub GetVoiceSource()
        Dim voicegroup As New Dictionary(Of String, List(Of VoiceSourceArray))
        ' The output array is sized from this count, so every voice fills exactly one slot; an
        ' empty list gives ReDim (-1), which is an empty array.
        Dim size As Integer = Globals.g_voicelist.voicelist.Length
        For cnt As Integer = 0 To size - 1
            Dim tempitem As New VoiceSourceArray()
            tempitem.Index = Globals.g_voicelist.voicelist(cnt).vindex
            tempitem.Name = Split(Globals.g_voicelist.voicelist(cnt).vname, ",")(0)
            tempitem.Lang = Globals.g_voicelist.voicelist(cnt).vlangc
            tempitem.Info = Globals.g_voicelist.voicelist(cnt).vkey
            If (voicegroup.ContainsKey(tempitem.Lang)) Then
                voicegroup(tempitem.Lang).Add(tempitem)
            Else
                Dim templist As New List(Of VoiceSourceArray)
                templist.Add(tempitem)
                voicegroup.Add(tempitem.Lang, templist)
            End If
        Next
        ' Example: voices [de_de A, ja_jp B, en_us C] come out as C, A, B, because en_us and de_de
        ' are in this list and ja_jp is not.
        Dim firstLangs() As String = New String() {"en_us", "en_uk", "fr_fr", "de_de", "es_us", "it_it"}
        Dim idx As Integer = 0
        ReDim voicelistAry(size - 1)
        For j As Integer = 0 To (firstLangs.Length - 1)

            If voicegroup.ContainsKey(firstLangs(j)) Then
                For Each val As VoiceSourceArray In voicegroup(firstLangs(j))
                    voicelistAry(idx) = val
                    idx += 1
                Next
                ' Removing the group here keeps the second loop from copying these voices a second
                ' time.
                voicegroup.Remove(firstLangs(j))
            End If
        Next

        ' Remaining groups are placed in the dictionary's enumeration order, each keeping its
        ' voices' original order.
        For Each Item As String In voicegroup.Keys
            For Each val As VoiceSourceArray In voicegroup(Item)
                voicelistAry(idx) = val
                idx += 1
            Next
        Next

    End Sub

    ''' <summary>
    ''' Refills the menu with the ShowName of each entry in g_Reader and selects item g_nReader when
    ''' that index is below the item count; errors such as a negative index are skipped by On Error
    ''' Resume Next.
    ''' </summary>
    Public Sub InitContextMenuReaderAll(ByRef contextMenu As ContextMenuStrip)
        On Error Resume Next
        Dim i As Integer
        contextMenu.Items.Clear()
        For i = 0 To g_Reader.Length - 1
            contextMenu.Items.Add(g_Reader(i).ShowName)
        Next
        If g_nReader < contextMenu.Items.Count Then
            contextMenu.Items.Item(g_nReader).Select()
        End If

    End Sub
    ''' <summary>
    ''' Item names come from g_Areaders, but the selection still uses g_nReader, so that index must
    ''' make sense for this array.
    ''' </summary>
    Public Sub InitComboReaderAll(ByRef cmbbox As ComboBox)
        On Error Resume Next
        Dim i As Integer
        cmbbox.Items.Clear()
        For i = 0 To g_Areaders.Length - 1
            cmbbox.Items.Add(g_Areaders(i).ShowName)
        Next
        If g_nReader < cmbbox.Items.Count Then
            cmbbox.SelectedIndex = g_nReader
        End If

    End Sub
    ''' <summary>
    ''' Same as InitComboReaderAll, except the names come from g_Reader.
    ''' </summary>
    Public Sub InitComboReaderAllvoice(ByRef cmbbox As ComboBox)
        On Error Resume Next
        Dim i As Integer
        cmbbox.Items.Clear()
        For i = 0 To g_Reader.Length - 1
            cmbbox.Items.Add(g_Reader(i).ShowName)
        Next
        If g_nReader < cmbbox.Items.Count Then
            cmbbox.SelectedIndex = g_nReader

        End If

    End Sub

    ''' <summary>
    ''' Releasing mouse capture and then sending a caption click makes Windows begin a normal window
    ''' move; call it from a MouseDown handler while the button is still held.
    ''' </summary>
    Public Sub DragForm(ByVal lpForm As Form)
        ReleaseCapture()
        SendMessage(lpForm.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub

    ''' <summary>
    ''' Spelling is on if any of the letter, word or sentence modes is on, and off only when all
    ''' three are off.
    ''' </summary>
    Public Sub GetKeyReadMode()
        If g_bSpellLetter = False And g_bSpellWord = False And g_bSpellSen = False Then
            g_bIsSpell = False
        Else
            g_bIsSpell = True
        End If

    End Sub


    ''' <summary>
    ''' The list includes this process, so an upper bound above 0 means at least two processes share
    ''' this name.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        On Error Resume Next
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads the install folder from the default value of the application's key and writes the
    ''' quoted path to the bar DLL as the COM class's InProcServer32 default. It returns early if
    ''' any of the three keys is missing; the helper-object key is only checked for existence.
    ''' </summary>
    Public Sub CorrectIEShowbarReg()
        On Error Resume Next
        Dim rKey As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey
        Dim showbarkey As Microsoft.Win32.RegistryKey

        rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Drarezo", False)
        key = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("CLSID\{127AD70F-B2B7-4f6a-ACD9-C7B1FE48C8C0}\InProcServer32", True)
        showbarkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Browser Helper Objects", True)

        If rKey Is Nothing Then Return
        If key Is Nothing Then Return
        If showbarkey Is Nothing Then Return
        Dim path As String = rKey.GetValue("").ToString()
        ' The folder is joined directly to the file name, so the stored path must end with a
        ' separator: for example, C:\App\ gives "C:\App\NVRshowbar.dll" with its quotes.
        Dim sPath As String = """" & path & "NVRshowbar.dll" & """"
        SetDefaultValue(key, sPath)

    End Sub

    Public Function GetPathbyReg() As String
        On Error Resume Next
        Dim rKey As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey

        ' File Path
        rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Dallarixfree", False)
        ' The result is always the Documents folder path plus "\VelteRel".
        Return My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\VelteRel"
    End Function

    ''' <summary>
    ''' Creates or opens the settingpath subkey under LocalMachine and stores path as its default
    ''' value; there is no handler here, so a CreateSubKey failure such as missing rights reaches
    ''' the caller.
    ''' </summary>
    Public Sub SetpathbyReg(ByVal path As String)
        Dim key As Microsoft.Win32.RegistryKey
        Dim nrKey As Microsoft.Win32.RegistryKey
        ' File Path
        nrKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Drarezo\settingpath")
        If key IsNot Nothing Then
            SetDefaultValue(key, path)
        End If

    End Sub

    ''' <summary>
    ''' Writes the default value only when it is missing or different, so an equal value causes no
    ''' registry write.
    ''' </summary>
    Private Sub SetDefaultValue(ByVal key As Microsoft.Win32.RegistryKey, ByVal value As String)

        Try
            If key.GetValue("") Is Nothing Then
                key.SetValue("", value)
            Else
                If key.GetValue("").ToString() = value Then

                Else
                    key.SetValue("", value)
                End If

            End If
        Catch ex As Exception
            ' The original exception is replaced by a plain Exception carrying only its message,
            ' so callers lose its type and stack trace.
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves voices.xml with one voice element per g_Reader entry holding its FullName; On Error
    ''' Resume Next means a failed Save leaves the old file in place and raises no error.
    ''' </summary>
    Public Sub WriteAllVoices()
        On Error Resume Next

        Dim xmlpath As String = g_MyDocument & "\voices.xml"
        Dim xmlDoc As Xml.XmlDocument
        Dim root As System.Xml.XmlElement
        Dim roottext As System.Xml.XmlText
        xmlDoc = New Xml.XmlDocument
        root = xmlDoc.CreateElement("", "categories", "")
        roottext = xmlDoc.CreateTextNode("")
        root.AppendChild(roottext)
        xmlDoc.AppendChild(root)
        For cnt As Integer = 0 To g_Reader.Length - 1
            Dim nodevoice As Xml.XmlElement = xmlDoc.CreateElement("", "voice", "")
            Dim voicetext As System.Xml.XmlText = xmlDoc.CreateTextNode(g_Reader(cnt).FullName)
            nodevoice.AppendChild(voicetext)
            xmlDoc.ChildNodes.Item(0).AppendChild(nodevoice)
        Next cnt

        xmlDoc.Save(xmlpath)
    End Sub

    ''' <summary>
    ''' Reads the browser's CurrentVersion value, then PathToExe from that version's Main subkey; if
    ''' either key is missing, the errors are skipped and path stays at its initial value.
    ''' </summary>
    Public Function GetFirefoxPath() As String
        On Error Resume Next
        Dim path As String = ""
        Dim rKey As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey

        rKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Mozilla\Mozilla Firefox", False)

        Dim valuever As String = rKey.GetValue("CurrentVersion").ToString()
        key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Mozilla\Mozilla Firefox\" & valuever & "\Main", False)
        path = key.GetValue("PathToExe").ToString()

        Return path
    End Function

    ''' <summary>
    ''' Queries WMI for network adapter configurations and returns the MAC address of the first one
    ''' with IP enabled; if no adapter qualifies, the fixed string below is returned.
    ''' </summary>
    Public Function getnetcode() As String
        Dim mc As New Management.ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As Management.ManagementObjectCollection = mc.GetInstances()

        For Each mo As Management.ManagementObject In moc
            If CBool(mo("IPEnabled")) Then

                Return mo("MacAddress").ToString()

            End If

        Next
        Return "fffffffffffffffffff"

    End Function
    ''' <summary>
    ''' The MD5 hex of the adapter string is always 32 lowercase hex characters.
    ''' </summary>
    Public Function GetMachineCode() As String
        Return getmd5(getnetcode)
    End Function
    ''' <summary>
    ''' Turns the drive ID into a nine-digit code: dashes are removed, the ID is padded with "F" to
    ''' 16 characters or cut to its last 16, and each pair of characters becomes one digit. Example:
    ''' "ABC" pads to "ABCFFFFFFFFFFFFF"; AB gives (65+66) mod 10 = 1, CF gives 137 mod 10 = 7, each
    ''' FF gives 0, so the result is "117000000".
    ''' </summary>
    Public Function EnMchinecode() As String
        Dim Str As String
        Dim Str1 As String
        Dim STR2 As String
        Dim i As Integer
        Try
            Str = ""
            STR2 = GetHarddisk()

            STR2 = Replace(STR2, "-", "")
            If Len(STR2) < 16 Then
                For i = 1 To (16 - Len(STR2))
                    STR2 = STR2 & "F"

                Next i
            Else
                If Len(STR2) > 16 Then STR2 = Right$(STR2, 16)
            End If
            Str1 = ""
            ' Stepping by 2 over 16 characters gives 8 pairs; each digit is the sum of the pair's
            ' uppercase character codes mod 10.
            For i = 1 To Len(STR2) - 1 Step 2
                Str1 = Str1 & (Asc(UCase(Mid(STR2, i, 1))) + Asc(UCase(Mid(STR2, i + 1, 1)))) Mod 10
            Next i
            Return "1" & Str1
        Catch ex As Exception
            ' Any failure, including in the native call, returns this fixed code instead.
            Return "455360696"
        End Try

    End Function


    ''' <summary>
    ''' Asks the native library for the hard-disk identifier only, with the other three hardware
    ''' flags off.
    ''' </summary>
    Public Function GetHarddisk() As String
        Dim HardID As String = Nothing
        HardID = GetHardwareID(True, False, False, False, "YOUR-HARDWAREID-REGCODE")

        Return HardID
    End Function

    ''' <summary>
    ''' Matches the Win32 POINT layout of two 32-bit integers, which GetCursorPos and ScreenToClient
    ''' fill in through ByRef arguments.
    ''' </summary>
    Public Structure POINTAPI
        Public x As Integer
        Public Y As Integer
    End Structure

    ''' <summary>
    ''' Matches the Win32 RECT field order (left, top, right, bottom), which GetWindowRect fills in
    ''' screen coordinates.
    ''' </summary>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
End Module
