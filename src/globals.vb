Imports System.Web
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports System.Management
Imports Newtonsoft.Json
Imports OpenNLP.Tools.SentenceDetect

''' <summary>
''' Every member of a Module is shared program-wide, and the routines below pass most results
''' through the g_ fields rather than through return values, so call order matters: getrequesttoken
''' must set g_requesttoken before registuser or getusertokenbyfb can build a usable request.
''' </summary>
Module Globals
    Public systemName As String = "Free DallaRix 11.5"
    ''' <summary>
    ''' One NAREST instance serves all four web calls below; each posts through UploadData with a
    ''' body built from a new, empty Hashtable, so every parameter travels in the query string.
    ''' </summary>
    Private ws As New NAREST
    Public fbcode As String = ""
    Public fbauthtoken As String = ""
    Public g_islimited As Boolean = False
    Private Const wsphpurl As String = "http://api.ttsservice.example/v2/"

    ''' <summary>
    ''' Built by the module's field initializers when Globals is first used, so EnglishSD.nbin must
    ''' already be in the application startup folder before any member of this module is touched.
    ''' </summary>
    Public Sd As MaximumEntropySentenceDetector = New EnglishMaximumEntropySentenceDetector(Application.StartupPath & "\EnglishSD.nbin")
    ''' <summary>
    ''' Lowercase and uppercase forms of the time abbreviations are separate entries, so matching
    ''' either form needs no case folding.
    ''' </summary>
    Public m_arrAbbWords As String() = {"Mr.", "Dr.", "a.m.", "p.m.", "A.M.", "P.M.", "A.D.", "B.C."}
    Public vid As Integer
    Public audioaddr As String
    Public fbresult As fbinfo
    ''' <summary>
    ''' Eight buckets, indexes 0 to 7, which InitGReader fills in the order en_us, en_uk, es_us,
    ''' de_de, fr_fr, it_it, fr_ca, ar_ar; this is also the item order of InitComboReaderlang, so
    ''' g_langindex can index both.
    ''' </summary>
    Public new_arrayVoice(7) As newvoiceIN

    ''' <summary>
    ''' Copies only vindex and vname; vlock and vgender stay 0 in every result. An empty input
    ''' yields an empty array, because Dim y(-1) is a zero-length array in VB, while Nothing throws,
    ''' since there is no Try here.
    ''' </summary>
    Public Function convertstctoarray(ByVal g() As WsVoiceSrv.voicel) As voiceIn()
        Dim x As Integer
        Dim y(g.Length - 1) As voiceIn
        For x = 0 To g.Length - 1
            y(x).voiceindex = g(x).vindex
            y(x).voicename = g(x).vname
        Next
        Return y
    End Function

    ''' <summary>
    ''' Sends the email as recognkey and the machine code as machinecode, together with the current
    ''' g_requesttoken, then returns the rst field of the JSON reply as it is. Any network, parse or
    ''' null failure is logged and returns the fixed string "err".
    ''' </summary>
    Public Function registuser(ByVal email As String, ByVal Mcode As String) As String
        Try
            Dim tmphash As New Hashtable()
            Dim ndx As registerresult = JsonConvert.DeserializeObject(ws.UploadData("http://api.ttsservice.example/v2/user/useractivate?requesttoken=" & g_requesttoken & "&recognkey=" & email & "&machinecode=" & Mcode, NAREST.GetDataStrByHashTable(tmphash), NAREST.MethodType.HttpPOST), GetType(registerresult))
            Return ndx.rst

        Catch ex As Exception
            Functions.WriteLog("global", "registuser", ex.Message)
            Return "err"
        End Try
    End Function

    ''' <summary>
    ''' Posts to the URL the caller passes in. Only three exact reply bodies are reduced to bare
    ''' error codes; any other text, including a success reply, is returned raw for the caller to
    ''' parse.
    ''' </summary>
    Public Function getaudioaddr(ByVal addr As String) As String
        Try
            Dim tmphash As New Hashtable()

            Dim result As String = ws.UploadData(addr, NAREST.GetDataStrByHashTable(tmphash), NAREST.MethodType.HttpPOST)
            ' The match is an exact string comparison, so {"rst":"ERROR_NOENOUGHQUOTA"} becomes
            ' ERROR_NOENOUGHQUOTA, but the same error written with a space after the colon falls
            ' to Case Else and comes back unchanged.
            Select Case result
                Case "{""rst"":""ERROR_INVALIDUSERTOKEN""}"
                    Return "ERROR_INVALIDUSERTOKEN"
                Case "{""rst"":""ERROR_NOENOUGHQUOTA""}"
                    Return "ERROR_NOENOUGHQUOTA"
                Case "{""rst"":""ERROR_INVALIDREQUESTTOKEN""}"
                    Return "ERROR_INVALIDREQUESTTOKEN"
                Case Else
                    Return result
            End Select

        Catch ex As Exception
            Functions.WriteLog("global", "getaudioaddr", ex.Message)
            ' Failures return "", which differs from every error code above, so callers can tell a
            ' transport failure from a service refusal.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' On rst "true" it stores the token in g_requesttoken as a side effect and also returns it. On
    ''' "false" it returns "" and leaves g_requesttoken untouched.
    ''' </summary>
    Public Function getrequesttoken() As String
        Try
            Dim tmphash As New Hashtable()

            Dim ndx As regtokenresult = JsonConvert.DeserializeObject(ws.UploadData("http://api.ttsservice.example/v2/auth/requesttoken?appid=YOUR_APP_ID&appsecret=YOUR_APP_SECRET", NAREST.GetDataStrByHashTable(tmphash), NAREST.MethodType.HttpPOST), GetType(regtokenresult))
            ' Any other rst value falls out of the Select and the function returns Nothing; VB's =
            ' operator treats Nothing as equal to "", so callers that test with = "" see the same
            ' result as for "false".
            Select Case ndx.rst
                Case "true"
                    g_requesttoken = ndx.requesttoken
                    Return ndx.requesttoken
                    Exit Function
                Case "false"
                    Return ""
                    Exit Function
            End Select


        Catch ex As Exception
            Functions.WriteLog("global", "getrequesttoken", ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Encoding.Default on .NET Framework is the machine's ANSI code page, so ASCII input such as
    ''' "abc" always gives "YWJj", but non-ASCII text can encode to different bytes on different
    ''' machines.
    ''' </summary>
    Public Function getbase64(ByVal str As String) As String
        Return Convert.ToBase64String(System.Text.Encoding.Default.GetBytes(str))
    End Function

    ''' <summary>
    ''' Needs g_requesttoken, g_fbid and fbresult to be filled beforehand. recognkey is sent as
    ''' "fb." followed by g_fbid, and on rst "OK" the user token is stored in g_usertoken and
    ''' returned.
    ''' </summary>
    Public Function getusertokenbyfb() As String
        Try
            Dim tmphash As New Hashtable()
            Dim ndx As usertokenresult
            Dim outobj As fbdueeinfo
            ' Debug.Print is conditional on DEBUG, so this line is dropped from release builds;
            ' its text is not the URL actually posted below.
            Diagnostics.Debug.Print("http://api.ttsservice.example/v2/user/login?requesttoken=" & g_requesttoken & "&recognkey=" & g_fbid & "&info={""source"":""fb"",""fbinfo"":""" & g_FBinfo & """}")
            outobj.email = fbresult.email
            outobj.name = fbresult.name
            outobj.link = fbresult.link
            Dim str = JsonConvert.SerializeObject(outobj)
            Dim fburl = "{""source"":""fb"",""fbinfo"":""" & fbresult.email & """}"

            ndx = JsonConvert.DeserializeObject(ws.UploadData("http://api.ttsservice.example/v2/user/login?requesttoken=" & g_requesttoken & "&recognkey=fb." & g_fbid & "&info=" & HttpUtility.UrlEncode(fburl), NAREST.GetDataStrByHashTable(tmphash), NAREST.MethodType.HttpPOST), GetType(usertokenresult))
            ' ERROR_UNKNOWN and ERROR_INVALIDPARAMS both give "" and leave g_usertoken as it was;
            ' any other rst returns Nothing, which VB's = operator treats as equal to "".
            Select Case ndx.rst
                Case "OK"
                    g_usertoken = ndx.usertoken
                    Return ndx.usertoken
                    Exit Function
                Case "ERROR_UNKNOWN"
                    Return ""
                    Exit Function
                Case "ERROR_INVALIDPARAMS"
                    Return ""
                    Exit Function
            End Select


        Catch ex As Exception
            Functions.WriteLog("global", "getusertoken", ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Restores the login state from the Active section of the XML config. The stored isfbactive
    ''' flag picks the mode, and in both modes g_isactive comes only from whether a stored usertoken
    ''' is non-empty; the stored isactive value is never read here.
    ''' </summary>
    Public Sub getaccess()
        If xmlConfigure.LoadXML(g_xmlConfigurePath, "Active", "isfbactive", 0) = 0 Then
            g_isfacebookactive = False
            g_email = xmlConfigure.LoadXML(g_xmlConfigurePath, "Active", "email", "")
            g_password = xmlConfigure.LoadXML(g_xmlConfigurePath, "Active", "password", "")
            ' A blank email exits before the token is read, so g_usertoken and g_isactive keep
            ' their prior values, which are "" and False at startup.
            If Trim(g_email) = "" Then
                Exit Sub
            End If
            g_usertoken = xmlConfigure.LoadXML(g_xmlConfigurePath, "Active", "usertoken", "")
            ' An empty stored token clears both flags; a later setaccess would then write isactive
            ' and isfbactive as 0.
            If g_usertoken = "" Then
                If g_usertoken = "" Then
                    g_isactive = False
                    g_isfacebookactive = False
                Else
                    xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "usertoken", g_usertoken)
                    xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "isactive", 1)

                    g_isactive = True
                End If
            Else
                g_isactive = True
            End If
        Else
            ' In this mode the email and password are not loaded, so g_email and g_password keep
            ' their prior values.
            g_isfacebookactive = True
            g_usertoken = xmlConfigure.LoadXML(g_xmlConfigurePath, "Active", "usertoken", "")
            If g_usertoken = "" Then
                g_isactive = False
            Else
                g_isactive = True
            End If

        End If


    End Sub

    ''' <summary>
    ''' Writes back what getaccess reads, except the password. The usertoken is written first, and
    ''' an empty token forces both flags False before they are saved, so a cleared token always
    ''' persists as isactive 0 and isfbactive 0. The next getaccess then takes the email branch.
    ''' </summary>
    Public Sub setaccess()
        xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "usertoken", g_usertoken)
        If g_usertoken = "" Then
            g_isactive = False
            g_isfacebookactive = False
        End If
        xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "email", g_email)
        If g_isactive Then
            xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "isactive", 1)
        Else
            xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "isactive", 0)
        End If
        If g_isfacebookactive = False Then
            xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "isfbactive", 0)
        Else
            xmlConfigure.SetXML(g_xmlConfigurePath, "Active", "isfbactive", 1)
        End If
    End Sub
    ''' <summary>
    ''' Selected index for InitComboReaderlang: 0 is US English and 7 is the last entry, matching
    ''' the new_arrayVoice bucket order.
    ''' </summary>
    Public g_langindex As Integer = 0
    Public g_netindex As Integer = 0
    Public g_isbackgroundcolor As Boolean = False
    ''' <summary>
    ''' Fills a fixed list of eight entries and then selects g_langindex. Only -1 to 7 are accepted;
    ''' any other value makes SelectedIndex throw, and the empty Catch leaves the list filled with
    ''' its selection unchanged.
    ''' </summary>
    Sub InitComboReaderlang(ByRef cmbbox As System.Windows.Forms.ComboBox)
        Try
            cmbbox.Items.Clear()
            cmbbox.Items.Add("US English")
            cmbbox.Items.Add("UK English")
            cmbbox.Items.Add("US Spanish")
            cmbbox.Items.Add("German")
            cmbbox.Items.Add("French")
            cmbbox.Items.Add("Italian")
            cmbbox.Items.Add("Canadian French")
            cmbbox.Items.Add("Arbic")


            cmbbox.SelectedIndex = g_langindex

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Lists the names in g_readers. An out-of-range g_nReader falls back to 0, so three readers
    ''' and g_nReader = 5 select the first. An empty or Nothing g_readers throws when selecting, or
    ''' when taking Length, and shows the no-voice message.
    ''' </summary>
    Sub InitComboReader(ByRef cmbbox As System.Windows.Forms.ComboBox)

        Try
            cmbbox.Items.Clear()
            For i As Integer = 0 To g_readers.Length - 1
                cmbbox.Items.Add(g_readers(i).name)
            Next
            If g_nReader < cmbbox.Items.Count Then
                cmbbox.SelectedIndex = g_nReader
            Else
                cmbbox.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox("No voice is detected in your system, please install the voice first.", MsgBoxStyle.Information, systemName)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the g_AllReader names that InitNReader builds. When g_shownWreader is not below the
    ''' item count, the selection is simply left alone; a Nothing array ends in the no-voice
    ''' message.
    ''' </summary>
    Sub InitComboNetReader(ByRef cmbbox As System.Windows.Forms.ComboBox)

        Try
            cmbbox.Items.Clear()
            For i As Integer = 0 To g_AllReader.Length - 1
                cmbbox.Items.Add(g_AllReader(i).Name)
            Next
            If g_shownWreader < cmbbox.Items.Count Then
                cmbbox.SelectedIndex = g_shownWreader
            End If

        Catch ex As Exception
            MsgBox("No voice is detected in your system, please install the voice first.", MsgBoxStyle.Information, systemName)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds g_Reader through InitGReader before listing it. g_nReader is applied with no range
    ''' check, so an index past the end throws and also ends in the no-voice message box.
    ''' </summary>
    Sub InitComboReaderXML(ByRef cmbbox As System.Windows.Forms.ComboBox)
        Try
            InitGReader()
            cmbbox.Items.Clear()
            For i As Integer = 0 To g_Reader.Length - 1
                cmbbox.Items.Add(g_Reader(i).Name)
            Next
            cmbbox.SelectedIndex = g_nReader
        Catch ex As Exception
            MsgBox("No voice is detected in your system, please install the voice first.", MsgBoxStyle.Information, systemName)
        End Try
    End Sub
    ''' <summary>
    ''' Calls GetVoiceSource and then reads voicelistAry. At i = 0, ReDim Preserve cuts g_AllReader
    ''' to one slot, so the result has exactly as many entries as voicelistAry; if voicelistAry is
    ''' empty the loop never runs and g_AllReader keeps its old contents.
    ''' </summary>
    Sub InitNReader()
        Dim Lang As String
        GetVoiceSource()
        For i As Int16 = 0 To voicelistAry.Length - 1
            ReDim Preserve g_AllReader(i)
            g_AllReader(i).Key = voicelistAry(i).Index
            Lang = ""
            ' A code missing from this list leaves Lang empty, so the voice appears under its bare
            ' name. Lang de_de with Name Anna sets FullName, ShowName and Name all to "German,
            ' Anna".
            Select Case voicelistAry(i).Lang
                Case "en_us"
                    Lang = "US English, "
                Case "en_uk"
                    Lang = "UK English, "
                Case "de_de"
                    Lang = "German, "
                Case "fr_fr"
                    Lang = "French, "
                Case "ar_ar"
                    Lang = "Arabic, "
                Case "fr_ca"
                    Lang = "Canadian French, "
                Case "it_it"
                    Lang = "Italian, "
                Case "pt_pt"
                    Lang = "Portuguese, "
                Case "zh_cn"
                    Lang = "Chinese, "
                Case "ja_jp"
                    Lang = "Japanese, "
                Case "sv_se"
                    Lang = "Swedish, "
                Case "es_us"
                    Lang = "US Spanish, "
            End Select
            g_AllReader(i).FullName = Lang & voicelistAry(i).Name
            g_AllReader(i).ShowName = Lang & voicelistAry(i).Name
            g_AllReader(i).Name = Lang & voicelistAry(i).Name

        Next
    End Sub
    ''' <summary>
    ''' Builds g_Areaders from two sources and then rebuilds g_Reader from voicelistAry in the same
    ''' way InitNReader builds g_AllReader. vlock is never set here, so it stays 0 in every
    ''' g_Areaders entry.
    ''' </summary>
    Sub InitAReader()
        Dim Lang As String
        GetVoiceSource()
        For i As Integer = 0 To g_readers.Length - 1
            ReDim Preserve g_Areaders(i)

            g_Areaders(i).FullName = g_readers(i).FullName
            g_Areaders(i).islocal = 0
            g_Areaders(i).Key = CInt(g_readers(i).key)
            g_Areaders(i).Name = g_readers(i).name
            g_Areaders(i).ShowName = g_readers(i).ShowName


        Next
        ' Service voices are placed after the g_readers entries. With 2 entries in g_readers and 3
        ' in the voice list, the first two land at indexes 0 to 1 with islocal 0 and the rest at 2
        ' to 4 with islocal 1.
        For i As Integer = 0 To g_voicelist.voicelist.Length - 1
            ReDim Preserve g_Areaders(g_readers.Length + i)
            g_Areaders(g_readers.Length + i).FullName = g_voicelist.voicelist(i).vname
            g_Areaders(g_readers.Length + i).islocal = 1
            g_Areaders(g_readers.Length + i).Key = g_voicelist.voicelist(i).vindex
            g_Areaders(g_readers.Length + i).Name = g_voicelist.voicelist(i).vname
            g_Areaders(g_readers.Length + i).ShowName = g_voicelist.voicelist(i).vname
        Next


        For i As Int16 = 0 To voicelistAry.Length - 1
            ReDim Preserve g_Reader(i)
            g_Reader(i).Key = voicelistAry(i).Index
            Lang = ""
            Select Case voicelistAry(i).Lang
                Case "en_us"
                    Lang = "US English, "
                Case "en_uk"
                    Lang = "UK English, "
                Case "de_de"
                    Lang = "German, "
                Case "fr_fr"
                    Lang = "French, "
                Case "ar_ar"
                    Lang = "Arabic, "
                Case "fr_ca"
                    Lang = "Canadian French, "
                Case "it_it"
                    Lang = "Italian, "
                Case "pt_pt"
                    Lang = "Portuguese, "
                Case "zh_cn"
                    Lang = "Chinese, "
                Case "ja_jp"
                    Lang = "Japanese, "
                Case "sv_se"
                    Lang = "Swedish, "
                Case "es_us"
                    Lang = "US Spanish, "
            End Select
            g_Reader(i).FullName = Lang & voicelistAry(i).Name
            g_Reader(i).ShowName = Lang & voicelistAry(i).Name
            g_Reader(i).Name = Lang & voicelistAry(i).Name

        Next
    End Sub
    ''' <summary>
    ''' ReadNetVoice runs first. Assigning g_voicel then makes g_voicelist.voicelist refer to the
    ''' same array, because arrays are reference types. Each voice is then sorted into a language
    ''' bucket by its vlangc code.
    ''' </summary>
    Sub InitGReader()
        ReadNetVoice()
        g_voicelist.voicelist = g_voicel
        Dim Lang As String
        ' Counters a to h are locals starting at 0 on each call, so the first ReDim Preserve
        ' shrinks a bucket to one slot and refills it. A language absent from this call keeps the
        ' bucket, and its languages value, left by the previous call.
        Dim i, a, b, c, d, e, f, g, h As Integer


        For i = 0 To g_voicelist.voicelist.Length - 1
            If g_voicelist.voicelist(i).vlangc = "en_us" Then
                new_arrayVoice(0).languages = "en_us"
                ReDim Preserve new_arrayVoice(0).arrayVoice(a)
                new_arrayVoice(0).arrayVoice(a).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(0).arrayVoice(a).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(0).arrayVoice(a).vlock = g_voicelist.voicelist(i).vlock
                ' vgender is 1 only when vkey starts with lowercase "f"; an uppercase F or an
                ' empty key gives 0. Codes outside the eight buckets, such as pt_pt, are dropped
                ' here.
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(0).arrayVoice(a).vgender = 1
                Else
                    new_arrayVoice(0).arrayVoice(a).vgender = 0
                End If
                a = a + 1
            End If
            If g_voicelist.voicelist(i).vlangc = "en_uk" Then
                new_arrayVoice(1).languages = "en_uk"
                ReDim Preserve new_arrayVoice(1).arrayVoice(b)
                new_arrayVoice(1).arrayVoice(b).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(1).arrayVoice(b).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(1).arrayVoice(b).vlock = g_voicelist.voicelist(i).vlock
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(1).arrayVoice(b).vgender = 1
                Else
                    new_arrayVoice(1).arrayVoice(b).vgender = 0
                End If

                b = b + 1
            End If
            If g_voicelist.voicelist(i).vlangc = "es_us" Then
                new_arrayVoice(2).languages = "es_us"
                ReDim Preserve new_arrayVoice(2).arrayVoice(c)
                new_arrayVoice(2).arrayVoice(c).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(2).arrayVoice(c).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(2).arrayVoice(c).vlock = g_voicelist.voicelist(i).vlock
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(2).arrayVoice(c).vgender = 1
                Else
                    new_arrayVoice(2).arrayVoice(c).vgender = 0
                End If

                c = c + 1
            End If

            If g_voicelist.voicelist(i).vlangc = "de_de" Then
                new_arrayVoice(3).languages = "de_de"
                ReDim Preserve new_arrayVoice(3).arrayVoice(d)
                new_arrayVoice(3).arrayVoice(d).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(3).arrayVoice(d).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(3).arrayVoice(d).vlock = g_voicelist.voicelist(i).vlock
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(3).arrayVoice(d).vgender = 1
                Else
                    new_arrayVoice(3).arrayVoice(d).vgender = 0
                End If

                d = d + 1
            End If

            If g_voicelist.voicelist(i).vlangc = "fr_fr" Then
                new_arrayVoice(4).languages = "fr_fr"
                ReDim Preserve new_arrayVoice(4).arrayVoice(e)
                new_arrayVoice(4).arrayVoice(e).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(4).arrayVoice(e).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(4).arrayVoice(e).vlock = g_voicelist.voicelist(i).vlock
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(4).arrayVoice(e).vgender = 1
                Else
                    new_arrayVoice(4).arrayVoice(e).vgender = 0
                End If

                e = e + 1
            End If

            If g_voicelist.voicelist(i).vlangc = "it_it" Then
                new_arrayVoice(5).languages = "it_it"
                ReDim Preserve new_arrayVoice(5).arrayVoice(f)
                new_arrayVoice(5).arrayVoice(f).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(5).arrayVoice(f).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(5).arrayVoice(f).vlock = g_voicelist.voicelist(i).vlock
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(5).arrayVoice(f).vgender = 1
                Else
                    new_arrayVoice(5).arrayVoice(f).vgender = 0
                End If
                f = f + 1
            End If


            If g_voicelist.voicelist(i).vlangc = "fr_ca" Then
                new_arrayVoice(6).languages = "fr_ca"
                ReDim Preserve new_arrayVoice(6).arrayVoice(g)
                new_arrayVoice(6).arrayVoice(g).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(6).arrayVoice(g).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(6).arrayVoice(g).vlock = g_voicelist.voicelist(i).vlock
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(6).arrayVoice(g).vgender = 1
                Else
                    new_arrayVoice(6).arrayVoice(g).vgender = 0
                End If
                g = g + 1
            End If

            If g_voicelist.voicelist(i).vlangc = "ar_ar" Then
                new_arrayVoice(7).languages = "ar_ar"
                ReDim Preserve new_arrayVoice(7).arrayVoice(h)
                new_arrayVoice(7).arrayVoice(h).voiceindex = g_voicelist.voicelist(i).vindex
                new_arrayVoice(7).arrayVoice(h).voicename = g_voicelist.voicelist(i).vname
                new_arrayVoice(7).arrayVoice(h).vlock = g_voicelist.voicelist(i).vlock
                If Microsoft.VisualBasic.Left(g_voicelist.voicelist(i).vkey, 1) = "f" Then
                    new_arrayVoice(7).arrayVoice(h).vgender = 1
                Else
                    new_arrayVoice(7).arrayVoice(h).vgender = 0
                End If
                h = h + 1
            End If

        Next

        ' Only bucket 0 (en_us) feeds g_Reader, so Lang is always "US English, ". If no en_us
        ' voice has ever been seen, arrayVoice is Nothing and .Length throws, which
        ' InitComboReaderXML shows as its no-voice message.
        For i = 0 To new_arrayVoice(0).arrayVoice.Length - 1
            ReDim Preserve g_Reader(i)
            Select Case new_arrayVoice(0).languages
                Case "en_us"
                    Lang = "US English, "
                Case "en_uk"
                    Lang = "UK English, "
                Case "de_de"
                    Lang = "German, "
                Case "fr_fr"
                    Lang = "French, "
                Case "ar_ar"
                    Lang = "Arabic, "
                Case "fr_ca"
                    Lang = "Canadian French, "
                Case "it_it"
                    Lang = "Italian, "
                Case "pt_pt"
                    Lang = "Portuguese, "
                Case "zh_cn"
                    Lang = "Chinese, "
                Case "ja_jp"
                    Lang = "Japanese, "
                Case "sv_se"
                    Lang = "Swedish, "
                Case "es_us"
                    Lang = "US Spanish, "
            End Select
            g_Reader(i).FullName = new_arrayVoice(0).arrayVoice(i).voicename
            ' For a voicename "Anna HD 22k, Female, Natural Voice", the first three Replace calls
            ' give "Anna Female, Natural Voice"; Split keeps "Anna Female", so ShowName is "US
            ' English, Anna Female". FullName and Name keep the raw voicename with no language
            ' prefix.
            g_Reader(i).ShowName = Lang & new_arrayVoice(0).arrayVoice(i).voicename.Replace("DTNV 1.4", "").Replace("HQ 22k, ", "").Replace("HD 22k, ", "").Split(",")(0).Replace("Natural Voice", "")
            g_Reader(i).Name = new_arrayVoice(0).arrayVoice(i).voicename
            g_Reader(i).vlock = new_arrayVoice(0).arrayVoice(i).vlock
            g_Reader(i).vgender = new_arrayVoice(0).arrayVoice(i).vgender
        Next

    End Sub

    Public m_StartPos As Long
    Public m_EndPos As Long
    Public m_LastStartPos As Long
    Public m_LastEndPos As Long


    Public g_SoftVer As String
    Public g_checkupdate As WsVoiceSrv.checkupdate


    ''' <summary>
    ''' With no As clause the result is an Object holding a Boolean. The email must contain exactly
    ''' one @, both sides must be non-empty, and every character must be a letter, underscore,
    ''' hyphen or period, or pass IsNumeric, which covers digits.
    ''' </summary>
    Function IsValidEmail(email As String)
        Dim nAt As Object
        Dim i As Object
        Dim nPeriod As Object
        Dim sChar As Object
        Dim c As Object

        IsValidEmail = True
        c = Split(email, "@")
        ' Split gives two pieces only for a single @: "a@b@c" gives UBound 2, and "abc" gives 0.
        If UBound(c) <> 1 Then
            IsValidEmail = False
            Exit Function
        End If

        For Each c2 In c
            If Len(c2) <= 0 Then
                IsValidEmail = False
                Exit Function
            End If
            For i = 1 To Len(c2)
                sChar = LCase(Mid(c2, i, 1))


                If InStr("abcdefghijklmnopqrstuvwxyz_-.", sChar) <= 0 And Not IsNumeric(sChar) Then

                    IsValidEmail = False
                    Exit Function
                End If


            Next i
            If Left(c2, 1) = "." Or Right(c2, 1) = "." Then
                IsValidEmail = False
                Exit Function
            End If
        Next

        If InStr(c(1), ".") <= 0 Then
            IsValidEmail = False
            Exit Function
        End If

        ' Counts the characters after the last period in the domain. For "c.io" this is 4 - 2 = 2,
        ' which passes; for "b.c" it is 3 - 2 = 1, which fails.
        nPeriod = Len(c(1)) - InStrRev(c(1), ".")
        If nPeriod < 2 Then
            IsValidEmail = False
            Exit Function

        End If
        If InStr(email, "..") > 0 Then
            IsValidEmail = False
        End If

        Exit Function

    End Function

    ''' <summary>
    ''' Set only by getrequesttoken and read into the query of registuser and getusertokenbyfb.
    ''' </summary>
    Public g_requesttoken As String
    ''' <summary>
    ''' "" means not logged in; getaccess and setaccess both derive the active flags from whether
    ''' this is empty.
    ''' </summary>
    Public g_usertoken As String = ""
    Public g_EMcode As String
    Public g_FBinfo As String
    ''' <summary>
    ''' Replaced by InitGReader and read by InitAReader, so InitAReader's service voices reflect the
    ''' most recent InitGReader call.
    ''' </summary>
    Public g_voicelist As WsVoiceSrv.voicelistresult
    Public g_voicelistth As WsVoiceSrv.voicelistresult
    Public g_oldreader As Integer
    Public g_oldspeed As Integer
    Public g_noldreader As Integer

    Public g_isfacebookactive As Boolean
    Public g_email As String
    Public g_password As String
    Public g_fbid As String
    ''' <summary>
    ''' Built by InitAReader: entries from g_readers first, then the service voices.
    ''' </summary>
    Public g_Areaders() As AReader
    Public g_isactive As Boolean
    ''' <summary>
    ''' Rebuilt by both InitAReader and InitGReader; whichever ran last decides its contents and
    ''' length.
    ''' </summary>
    Public g_Reader() As SReader
    Public g_AllReader() As SReader
    Public g_Posinfo() As Integer
    ''' <summary>
    ''' Selected index into whichever reader list InitComboReader or InitComboReaderXML fills.
    ''' </summary>
    Public g_nReader As Integer
    Public g_nSpeed As Integer
    Public g_wReader As Integer
    Public g_shownWreader As Integer
    Public g_Nowcharnum As Integer

    ''' <summary>
    ''' In InitAReader, islocal is 0 for entries copied from g_readers and 1 for entries taken from
    ''' g_voicelist.
    ''' </summary>
    Public Structure AReader
        Dim Key As Integer
        Dim Name As String
        Dim FullName As String
        Dim ShowName As String
        Dim vlock As Integer
        Dim islocal As Integer
    End Structure

    ''' <summary>
    ''' One language bucket: the code string plus its voices, grown one slot at a time by ReDim
    ''' Preserve.
    ''' </summary>
    Public Structure newvoiceIN
        Dim languages As String
        Dim arrayVoice() As voiceIn
    End Structure
    Public Structure voiceIn
        Dim voiceindex As Integer
        Dim voicename As String
        Dim vlock As Integer
        Dim vgender As Integer
    End Structure

    Public Structure SReader
        Dim Key As Integer
        Dim Name As String
        Dim FullName As String
        Dim ShowName As String
        Dim vlock As Integer
        Dim vgender As Integer
    End Structure
    ''' <summary>
    ''' Reply shapes for JsonConvert. Newtonsoft matches JSON property names to these fields
    ''' case-insensitively, and a property missing from the reply leaves its field Nothing.
    ''' </summary>
    Public Structure registerresult
        Dim rst As String
    End Structure
    Public Structure regtokenresult
        Dim rst As String
        Dim requesttoken As String
    End Structure
    Public Structure usertokenresult
        Dim rst As String
        Dim usertoken As String
        Dim info As String
        Dim test As String
    End Structure
    ''' <summary>
    ''' Filled from fbresult and serialized in getusertokenbyfb; the request itself sends only the
    ''' email in its info value.
    ''' </summary>
    Public Structure fbdueeinfo
        Dim name As String
        Dim email As String
        Dim link As String
    End Structure
    Public Structure fbinfo
        Dim id As String
        Dim name As String
        Dim first_name As String
        Dim last_name As String
        Dim link As String
        Dim birthday As String
        Dim hometown As Object
        Dim location As Object
        Dim favorite_teams As Object
        Dim favorite_athletes As Object
        Dim education As Object
        Dim gender As String
        Dim email As String
        Dim timezone As String
        Dim locale As String
        Dim languages As Object
        Dim verified As String
        Dim updated_time As String

    End Structure
    ''' <summary>
    ''' Holds an rst code and an audioaddr; getaudioaddr returns raw text and never fills this
    ''' structure itself.
    ''' </summary>
    Public Structure audioresult
        Dim rst As String
        Dim audioaddr As String
    End Structure


End Module
