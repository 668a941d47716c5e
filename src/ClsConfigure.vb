''' <summary>
''' Reads and writes the application's settings in a settings.xml file under the folder held in
''' SettingFilePath. It also appends timestamped lines to a daily log file beneath that same folder.
''' LoadIni builds a Hashtable by calling LoadXML once per key, and each of those calls reloads the
''' file. SaveIni writes the values back through SetXML, which loads, edits and saves the whole file
''' once per key. Every path is built from SettingFilePath, so it must be set before any other
''' member is used. LoadXML and SetXML use the oXML, oMain, oSection and oKey fields as scratch
''' space, so overlapping calls on one instance would overwrite each other's nodes.
''' </summary>
Public Class CLSConfigure

    ''' <summary>
    ''' Backing field of SettingFilePath and the base folder for both settings.xml and the
    ''' VelteRel\Log directory; if it is Nothing, concatenation treats it as empty and paths start
    ''' at the drive root, e.g. "\settings.xml".
    ''' </summary>
    Private _MyDocument As String

    Public Property SettingFilePath As String
        Get
            Return _MyDocument
        End Get
        Set(ByVal value As String)
            _MyDocument = value
        End Set
    End Property

    Public Property TempFilePath As String
    Public Property AppPath As String
    Public Property PicPath As String

    ''' <summary>
    ''' Scratch fields shared by LoadXML and SetXML; each call replaces them, and their values mean
    ''' nothing between calls.
    ''' </summary>
    Dim oXML As Xml.XmlDocument
    Dim oMain As Xml.XmlNode, oSection As Xml.XmlNode, oKey As Xml.XmlNode

    ''' <summary>
    ''' Returns one Hashtable entry per program-level name, each taken from a section and key of
    ''' settings.xml or from the default given here when the file, section or key is missing or its
    ''' text is empty. Only the first five values pass through CInt; all others stay strings,
    ''' including "True"/"False" flags and colour numbers, so callers convert them. If a stored
    ''' value for one of those five is not numeric, CInt throws out of LoadIni. For example, a
    ''' missing ReadSet/Speed yields "-1", stored as the Integer -1.
    ''' </summary>
    Function LoadIni() As Hashtable

        Dim tempHASH As Hashtable = Nothing

        Dim settingini As String = _MyDocument & "\settings.xml"
        tempHASH = New Hashtable

        ' Hashtable.Add throws on a duplicate key, so each name may be added only once; any value
        ' that must change later, such as isFirstRunning, is replaced through the indexer.
        tempHASH.Add("isFirstRunning", CInt(LoadXML(settingini, "ReadSet", "firstrun", "1")))
        tempHASH.Add("n_AudioSapiFlag", CInt(LoadXML(settingini, "ReadSet", "AudioSapi", "1")))
        ' g_nReader is read from the ReaderNet key, which SaveIni fills from g_nReader, so this
        ' value makes the round trip.
        tempHASH.Add("g_nReader", CInt(LoadXML(settingini, "ReadSet", "ReaderNet", "0")))
        tempHASH.Add("g_nReaderLocal", CInt(LoadXML(settingini, "ReadSet", "ReaderLocal", "0")))
        tempHASH.Add("g_nSpeed", CInt(LoadXML(settingini, "ReadSet", "Speed", "-1")))
        tempHASH.Add("g_strReadBy", LoadXML(settingini, "ReadSet", "ReadBy", "paragraph"))
        tempHASH.Add("g_strUpdateVer", LoadXML(settingini, "Update", "UpdateVer", "MyUpD.exe"))

        tempHASH.Add("g_bIsSpell", LoadXML(settingini, "ReadWindow", "SpellIs", "False"))
        tempHASH.Add("g_bSpellLetter", LoadXML(settingini, "ReadWindow", "SpellLetter", "False"))
        tempHASH.Add("g_bSpellWord", LoadXML(settingini, "ReadWindow", "SpellWord", "False"))
        tempHASH.Add("g_bSpellSen", LoadXML(settingini, "ReadWindow", "SpellSen", "False"))
        tempHASH.Add("g_bWordPrediction", LoadXML(settingini, "FrmSet", "WordPrediction", "False"))
        tempHASH.Add("g_bHotKeyEnable", LoadXML(settingini, "ReadSet", "HotKeyEnable", "False"))

        tempHASH.Add("g_Compose", LoadXML(settingini, "Audio", "Compose", "AudioMixer.exe"))
        tempHASH.Add("g_Edit", LoadXML(settingini, "Audio", "Edit", "AudioEditor.exe"))
        tempHASH.Add("g_FileAppend", LoadXML(settingini, "Audio", "FileAppend", "AudioMerger.exe"))
        tempHASH.Add("g_FilePlayer", LoadXML(settingini, "Audio", "FilePlayer", "AudioPlayer.exe"))
        tempHASH.Add("g_FileRecord", LoadXML(settingini, "Audio", "FileRecord", "AudioRecorder.exe"))
        tempHASH.Add("g_Mp3_Wav", LoadXML(settingini, "Audio", "Mp3_Wav", "MP3_WAVConverter.exe"))
        tempHASH.Add("g_NVRBatch", LoadXML(settingini, "Audio", "NVRBatch", "BatchConverter.exe"))

        tempHASH.Add("g_bShowTrayTip", LoadXML(settingini, "FrmSet", "ShowTrayTip", "True"))
        tempHASH.Add("g_bShowClipboardTip", LoadXML(settingini, "FrmSet", "ShowClipboardTip", "True"))
        tempHASH.Add("g_bWatchClipboard", LoadXML(settingini, "FrmSet", "WatchClipboard", "False"))

        tempHASH.Add("g_strFontName", LoadXML(settingini, "FrmSet", "FontName", "Times New Roman"))
        tempHASH.Add("g_strFontSize", LoadXML(settingini, "FrmSet", "FontSize", "12"))
        tempHASH.Add("g_bFontBold", LoadXML(settingini, "FrmSet", "FontBold", "False"))
        tempHASH.Add("g_bFontItalic", LoadXML(settingini, "FrmSet", "FontItalic", "False"))
        tempHASH.Add("g_bFontStrikethru", LoadXML(settingini, "FrmSet", "FontStrikethru", "False"))
        tempHASH.Add("g_bFontUnderline", LoadXML(settingini, "FrmSet", "FontUnderline", "False"))
        tempHASH.Add("g_nForeColor", LoadXML(settingini, "FrmSet", "ForeColor", "-16777216"))
        tempHASH.Add("g_nBackColor", LoadXML(settingini, "FrmSet", "BackColor", "-1"))
        tempHASH.Add("g_nHighlightColor", LoadXML(settingini, "FrmSet", "HighlightColor", "-256"))

        tempHASH.Add("g_bMainFormFlag", LoadXML(settingini, "Run", "MainFormFlag", "True"))
        tempHASH.Add("g_bMiniFormFlag", LoadXML(settingini, "Run", "MiniFormFlag", "False"))
        tempHASH.Add("g_bMiniPanelFlag", LoadXML(settingini, "Run", "MiniPanelFlag", "True"))
        tempHASH.Add("g_BootWindow", LoadXML(settingini, "Run", "BootWindow", "0"))
        tempHASH.Add("g_strLastDoc", LoadXML(settingini, "Run", "LastDocument", ""))

        tempHASH.Add("g_emailaddr", LoadXML(settingini, "ReadSet", "useremail", ""))
        tempHASH.Add("g_ChkExcelbar", LoadXML(settingini, "FrmSet", "isshowExcel", "1"))
        tempHASH.Add("g_ChkPPTbar", LoadXML(settingini, "FrmSet", "isshowPP", "1"))
        tempHASH.Add("g_ChkWordbar", LoadXML(settingini, "FrmSet", "isshowWord", "1"))
        tempHASH.Add("g_ChkOutlookbar", LoadXML(settingini, "FrmSet", "isshowOutLook", "1"))
        tempHASH.Add("g_chkIEHighlight", LoadXML(settingini, "FrmSet", "isshowIE", "1"))
        tempHASH.Add("g_ChkFireFoxBar", LoadXML(settingini, "FrmSet", "isshowFireFox", "1"))

        tempHASH.Add("g_isIgnoreAllCapitalWordsBtn", LoadXML(settingini, "FrmSet", "isIgnoreAllCapitalWordsBtn", "0"))
        tempHASH.Add("g_isIgnoreFirstCapitalWordsBtn", LoadXML(settingini, "FrmSet", "isIgnoreFirstCapitalWordsBtn", "0"))
        tempHASH.Add("g_isIgnoreInternetAddressesBtn", LoadXML(settingini, "FrmSet", "isIgnoreInternetAddressesBtn", "0"))
        tempHASH.Add("g_isIgnoreHtmlTagsBtn", LoadXML(settingini, "FrmSet", "isIgnoreHtmlTagsBtn", "0"))
        tempHASH.Add("g_isIgnoreHyphenatedWordsBtn", LoadXML(settingini, "FrmSet", "isIgnoreHyphenatedWordsBtn", "0"))
        tempHASH.Add("g_isIgnoreMixedCapsWordsBtn", LoadXML(settingini, "FrmSet", "isIgnoreMixedCapsWordsBtn", "0"))
        tempHASH.Add("g_isIgnoreMixedDigitWordsBtn", LoadXML(settingini, "FrmSet", "isIgnoreMixedDigitWordsBtn", "0"))
        tempHASH.Add("g_isIgnoreFileNamesBtn", LoadXML(settingini, "FrmSet", "isIgnoreFileNamesBtn", "0"))
        tempHASH.Add("g_isIgnoreRepeatWords", LoadXML(settingini, "FrmSet", "isIgnoreRepeatWords", "0"))
        ' The stored email alone decides first-run state, whatever firstrun held: with no email
        ' (missing or empty, and LoadXML returns the "" default for both), isFirstRunning becomes
        ' 1 and g_showtip becomes "False"; with any email, they become 0 and "True".
        If tempHASH("g_emailaddr") = "" Then
            tempHASH("isFirstRunning") = 1
            tempHASH.Add("g_showtip", "False")
        Else
            tempHASH("isFirstRunning") = 0
            tempHASH.Add("g_showtip", "True")
        End If
        tempHASH.Add("g_activeflag", LoadXML(settingini, "ReadSet", "af", "0"))
        tempHASH.Add("g_SoftVer", LoadXML(settingini, "ReadSet", "ver", "1.93"))

        Return tempHASH
    End Function

    ''' <summary>
    ''' Writes each listed table entry to its section and key through SetXML, so one save means one
    ''' load and one write of the file per key. SetXML does not guard Load, so a missing or
    ''' malformed settings.xml throws on the first call and nothing after it is written. The file is
    ''' never created here; it must already exist with a root element.
    ''' </summary>
    Sub SaveIni(ByVal tempHASH As Hashtable)

        Dim settingini As String = _MyDocument & "\settings.xml"
        ' Reader is written here and again in both branches below with the same g_nReader value.
        SetXML(settingini, "ReadSet", "Reader", tempHASH("g_nReader"))
        SetXML(settingini, "ReadSet", "ReaderLocal", tempHASH("g_nReaderLocal"))
        SetXML(settingini, "ReadSet", "ReaderNet", tempHASH("g_nReader"))
        ' Any value other than 1 stores 0, including a missing entry, because the indexer then
        ' returns Nothing, which compares as 0.
        If tempHASH("n_AudioSapiFlag") = 1 Then
            SetXML(settingini, "ReadSet", "Reader", tempHASH("g_nReader"))
            ' SetXML takes a String, so the Integer is converted and stored as the text "1".
            SetXML(settingini, "ReadSet", "AudioSapi", 1)
        Else
            SetXML(settingini, "ReadSet", "Reader", tempHASH("g_nReader"))
            SetXML(settingini, "ReadSet", "AudioSapi", 0)
        End If
        SetXML(settingini, "ReadSet", "Speed", tempHASH("g_nSpeed"))
        SetXML(settingini, "ReadSet", "HotKeyEnable", tempHASH("g_bHotKeyEnable"))
        SetXML(settingini, "ReadSet", "ReadBy", tempHASH("g_strReadBy"))
        SetXML(settingini, "Update", "UpdateVer", tempHASH("g_strUpdateVer"))

        SetXML(settingini, "ReadWindow", "SpellIs", tempHASH("g_bIsSpell"))
        SetXML(settingini, "ReadWindow", "SpellLetter", tempHASH("g_bSpellLetter"))
        SetXML(settingini, "ReadWindow", "SpellWord", tempHASH("g_bSpellWord"))
        SetXML(settingini, "ReadWindow", "SpellSen", tempHASH("g_bSpellSen"))

        SetXML(settingini, "Audio", "Compose", tempHASH("g_Compose"))
        SetXML(settingini, "Audio", "Edit", tempHASH("g_Edit"))
        SetXML(settingini, "Audio", "FileAppend", tempHASH("g_FileAppend"))
        SetXML(settingini, "Audio", "FilePlayer", tempHASH("g_FilePlayer"))
        SetXML(settingini, "Audio", "FileRecord", tempHASH("g_FileRecord"))
        SetXML(settingini, "Audio", "Mp3_Wav", tempHASH("g_Mp3_Wav"))
        SetXML(settingini, "Audio", "NVRBatch", tempHASH("g_NVRBatch"))

        SetXML(settingini, "Run", "MainFormFlag", tempHASH("g_bMainFormFlag"))
        SetXML(settingini, "Run", "MiniFormFlag", tempHASH("g_bMiniFormFlag"))
        SetXML(settingini, "Run", "MiniPanelFlag", tempHASH("g_bMiniPanelFlag"))
        SetXML(settingini, "Run", "BootWindow", tempHASH("g_BootWindow"))
        SetXML(settingini, "Run", "LastDocument", tempHASH("g_strLastDoc"))

        SetXML(settingini, "FrmSet", "ShowTrayTip", tempHASH("g_bShowTrayTip"))
        SetXML(settingini, "FrmSet", "ShowClipboardTip", tempHASH("g_bShowClipboardTip"))
        SetXML(settingini, "FrmSet", "WatchClipboard", tempHASH("g_bWatchClipboard"))
        SetXML(settingini, "FrmSet", "WordPrediction", tempHASH("g_bWordPrediction"))
        ' IsVista is not among the keys LoadIni produces, so the value saved here is whatever the
        ' caller put in the table.
        SetXML(settingini, "FrmSet", "IsVista", tempHASH("IsVista"))

        ' The email saved here decides whether the next LoadIni reports a first run.
        SetXML(settingini, "ReadSet", "useremail", tempHASH("g_emailaddr"))
        SetXML(settingini, "ReadSet", "af", tempHASH("g_activeflag"))
        SetXML(settingini, "FrmSet", "isshowExcel", tempHASH("g_ChkExcelbar"))
        SetXML(settingini, "FrmSet", "isshowPP", tempHASH("g_ChkPPTbar"))
        SetXML(settingini, "FrmSet", "isshowWord", tempHASH("g_ChkWordbar"))
        SetXML(settingini, "FrmSet", "isshowOutLook", tempHASH("g_ChkOutlookbar"))
        SetXML(settingini, "FrmSet", "isshowIE", tempHASH("g_chkIEHighlight"))
        SetXML(settingini, "FrmSet", "isshowFireFox", tempHASH("g_ChkFireFoxBar"))

        SetXML(settingini, "FrmSet", "FontName", tempHASH("g_strFontName"))
        SetXML(settingini, "FrmSet", "FontSize", tempHASH("g_strFontSize"))

        SetXML(settingini, "FrmSet", "FontBold", tempHASH("g_bFontBold"))
        SetXML(settingini, "FrmSet", "FontItalic", tempHASH("g_bFontItalic"))
        SetXML(settingini, "FrmSet", "FontStrikethru", tempHASH("g_bFontStrikethru"))
        SetXML(settingini, "FrmSet", "FontUnderline", tempHASH("g_bFontUnderline"))

        SetXML(settingini, "FrmSet", "ForeColor", tempHASH("g_nForeColor"))
        SetXML(settingini, "FrmSet", "BackColor", tempHASH("g_nBackColor"))
        SetXML(settingini, "FrmSet", "HighlightColor", tempHASH("g_nHighlightColor"))

        SetXML(settingini, "FrmSet", "isIgnoreAllCapitalWordsBtn", tempHASH("g_isIgnoreAllCapitalWordsBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreFirstCapitalWordsBtn", tempHASH("g_isIgnoreFirstCapitalWordsBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreInternetAddressesBtn", tempHASH("g_isIgnoreInternetAddressesBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreHtmlTagsBtn", tempHASH("g_isIgnoreHtmlTagsBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreHyphenatedWordsBtn", tempHASH("g_isIgnoreHyphenatedWordsBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreMixedCapsWordsBtn", tempHASH("g_isIgnoreMixedCapsWordsBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreMixedDigitWordsBtn", tempHASH("g_isIgnoreMixedDigitWordsBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreFileNamesBtn", tempHASH("g_isIgnoreFileNamesBtn"))
        SetXML(settingini, "FrmSet", "isIgnoreRepeatWords", tempHASH("g_isIgnoreRepeatWords"))

    End Sub

    ''' <summary>
    ''' Appends one line per call to a file whose name carries DateString, so each calendar day gets
    ''' its own log. The line shape is "&lt;time&gt; Class:&lt;FormName&gt; Sub:&lt;SubName&gt;
    ''' Error:&lt;exMsg&gt;", with the time in the culture's long time format. AppendAllText creates
    ''' the file but not the VelteRel\Log folder, so a missing folder makes this throw.
    ''' </summary>
    Sub WriteLog(ByVal FormName As String, ByVal SubName As String, ByVal exMsg As String)

        Dim time As String = Date.Now.ToString("T")
        Dim logFile As String = _MyDocument & "\VelteRel\Log\log" & DateString & ".log"
        IO.File.AppendAllText(logFile, time + " Class:" + FormName + " Sub:" + SubName + " Error:" + exMsg & vbCrLf)

    End Sub

    ''' <summary>
    ''' Writes to the same daily file as the error overload, using a " Run:" prefix to mark trace
    ''' entries.
    ''' </summary>
    Sub WriteLog(ByVal RunString As String)

        Dim time As String = Date.Now.ToString("T")
        Dim logFile As String = _MyDocument & "\VelteRel\Log\log" & DateString & ".log"
        IO.File.AppendAllText(logFile, time + " Run:" + RunString & vbCrLf)

    End Sub

#Region "Xml Pro"

    ''' <summary>
    ''' Returns the text of the element strKey inside the element strSection under the document's
    ''' first child node. The file must start with its root element: if an XML declaration or
    ''' comment comes first, item 0 is that node, no section is found, and every key gets its
    ''' default. On Error Resume Next turns a missing or unreadable file into the default as well.
    ''' </summary>
    Function LoadXML(ByVal strIniFile As String, ByVal strSection As String, ByVal strKey As String, Optional ByVal strKeyDefault As String = Nothing) As String

        On Error Resume Next
        oXML = New Xml.XmlDocument
        ' With no resolver, loading does not fetch external DTDs or entities that the file refers
        ' to.
        oXML.XmlResolver = Nothing
        oXML.Load(strIniFile)
        oMain = oXML.ChildNodes.Item(0)
        If oMain Is Nothing Then
            LoadXML = strKeyDefault
            Exit Function
        End If

        ' SelectSingleNode with a bare name is an XPath child step, so only a direct child element
        ' with exactly that name matches.
        oSection = oMain.SelectSingleNode(strSection)
        If oSection Is Nothing Then
            LoadXML = strKeyDefault
            Exit Function
        End If

        oKey = oSection.SelectSingleNode(strKey)
        If oKey Is Nothing Then
            LoadXML = strKeyDefault
            Exit Function
        End If

        LoadXML = oKey.InnerText
        ' Empty text counts as absent; e.g. <ForeColor/> returns "-16777216" rather than "".
        If oKey.InnerText = "" Then LoadXML = strKeyDefault

    End Function

    ''' <summary>
    ''' Sets the text of strSection/strKey under the root element, creating either element at the
    ''' end of its parent when it is absent. Load errors propagate to the caller, but Save errors
    ''' are swallowed, so a locked or read-only file stays unchanged and no error is reported.
    ''' </summary>
    Sub SetXML(ByVal strIniFile As String, ByVal strSection As String, ByVal strKey As String, ByVal StrWrite As String)

        oXML = New Xml.XmlDocument
        oXML.XmlResolver = Nothing
        oXML.Load(strIniFile)
        oMain = oXML.ChildNodes.Item(0)
        If oMain Is Nothing Then Exit Sub

        oSection = oMain.SelectSingleNode(strSection)
        If oSection Is Nothing Then
            ' An empty namespace makes a plain element, e.g. <Audio>, that SelectSingleNode with
            ' the bare name finds on the next call.
            oSection = oXML.CreateNode(Xml.XmlNodeType.Element, "", strSection, "")
            oMain.AppendChild(oSection)
        End If

        oKey = oSection.SelectSingleNode(strKey)
        If oKey Is Nothing Then
            oKey = oXML.CreateNode(Xml.XmlNodeType.Element, "", strKey, "")
            oSection.AppendChild(oKey)
        End If

        oKey.InnerText = StrWrite
        Try
            oXML.Save(strIniFile)
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
