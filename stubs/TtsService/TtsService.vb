' Stand-in for the online TTS and account service the program calls through WebClient at api.tts.example,
' api.ttsservice.example, api.speechservice.example and api.vendor.example. It listens on 127.0.0.1 and is
' reached as an HTTP proxy (http_proxy=http://127.0.0.1:PORT), so requests arrive in absolute-URI form.
' Sentences are spoken by espeak-ng and encoded to MP3 by lame; the voices are those of netvoices.xml.
'   mono TtsService.exe [port, 8765] [log file, ttsservice.log in the temp folder]
'   TTSSERVICE_QUOTA    characters each recognkey may have spoken (1000000); past it: ERROR_NOENOUGHQUOTA
'   TTSSERVICE_VERSION  the version the update check names; reported as new when newer than the program's (1.93)
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Web

Module TtsService
    Private Class Voice
        Public Index As Integer
        Public Name As String
        Public Lang As String
        Public Key As String
    End Class

    Private _voices As New List(Of Voice)
    Private _tokens As New HashSet(Of String)
    Private _used As New Dictionary(Of String, Integer)
    Private _quota As Integer = CInt(If(Environment.GetEnvironmentVariable("TTSSERVICE_QUOTA"), "1000000"))
    Private _version As String = If(Environment.GetEnvironmentVariable("TTSSERVICE_VERSION"), "1.93")
    Private _log As String = Path.Combine(Path.GetTempPath(), "ttsservice.log")

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8765)
        If args.Length > 1 Then _log = args(1)
        Dim doc As New Xml.XmlDocument
        doc.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "netvoices.xml"))
        For Each node As Xml.XmlNode In doc.DocumentElement.ChildNodes
            Dim v As New Voice
            v.Name = node.InnerText
            v.Index = CInt(Split(node.ChildNodes(1).Name, "-")(1))
            v.Lang = node.ChildNodes(2).Name
            v.Key = node.ChildNodes(3).Name
            _voices.Add(v)
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Log("listening on 127.0.0.1:" & port & ", " & _voices.Count & " voices, quota " & _quota & ", version " & _version)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Log(ByVal line As String)
        line = Now.ToString("HH:mm:ss.fff") & " " & line
        SyncLock _voices
            Console.WriteLine(line)
            File.AppendAllText(_log, line & vbLf)
        End SyncLock
    End Sub

    Private Function ReadLine(ByVal s As Stream) As String
        Dim b As New List(Of Byte)
        Dim c As Integer = s.ReadByte()
        Do While c >= 0 AndAlso c <> 10
            If c <> 13 Then b.Add(CByte(c))
            c = s.ReadByte()
        Loop
        Return Encoding.ASCII.GetString(b.ToArray())
    End Function

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Using client
                Dim s As NetworkStream = client.GetStream()
                Dim request As String = ReadLine(s)
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Dim h As String = ReadLine(s)
                Do While h <> ""
                    headers(h.Substring(0, h.IndexOf(":"c))) = h.Substring(h.IndexOf(":"c) + 1).Trim()
                    h = ReadLine(s)
                Loop
                If headers.ContainsKey("Expect") Then s.Write(Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf), 0, 25)
                Dim body(If(headers.ContainsKey("Content-Length"), CInt(headers("Content-Length")), 0) - 1) As Byte
                Dim got As Integer = 0
                Do While got < body.Length
                    Dim n As Integer = s.Read(body, got, body.Length - got)
                    If n <= 0 Then Exit Do
                    got += n
                Loop
                Dim target As String = request.Split(" "c)(1)
                Dim url As New Uri(If(target.StartsWith("/"), "http://" & headers("Host") & target, target))
                Dim p As Specialized.NameValueCollection = HttpUtility.ParseQueryString(Encoding.UTF8.GetString(body))
                p.Add(HttpUtility.ParseQueryString(url.Query))
                Dim status As String = "200 OK", type As String = "application/json; charset=utf-8"
                Dim reply As Byte() = Answer(url.AbsolutePath, p, status, type)
                Log(request & " -> " & status.Split(" "c)(0) & " " & If(type = "audio/mpeg", reply.Length & " bytes of MP3", Encoding.UTF8.GetString(reply)))
                Dim head As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Length: " & reply.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                s.Write(head, 0, head.Length)
                s.Write(reply, 0, reply.Length)
            End Using
        Catch ex As Exception
            Log("error: " & ex.Message)
        End Try
    End Sub

    Private Function Rst(ByVal value As String) As Byte()
        Return Encoding.UTF8.GetBytes("{""rst"":""" & value & """}")
    End Function

    Private Function Answer(ByVal path As String, ByVal p As Specialized.NameValueCollection, ByRef status As String, ByRef type As String) As Byte()
        Dim tokenOk As Boolean
        SyncLock _tokens
            tokenOk = _tokens.Contains(p("requesttoken") & "")
        End SyncLock
        Select Case path
            Case "/v2/auth/requesttoken"
                If p("appid") = "" OrElse p("appsecret") = "" Then Return Encoding.UTF8.GetBytes("{""rst"":""false""}")
                Dim token As String = Guid.NewGuid().ToString("N")
                SyncLock _tokens
                    _tokens.Add(token)
                End SyncLock
                Return Encoding.UTF8.GetBytes("{""rst"":""true"",""requesttoken"":""" & token & """}")
            Case "/v2/voice/enumerate"
                If Not tokenOk Then Return Rst("ERROR_INVALIDREQUESTTOKEN")
                Dim list As New List(Of String)
                For Each v As Voice In _voices
                    list.Add("{""vindex"":" & v.Index & ",""vlang"":""" & LangName(v.Lang) & """,""vlangc"":""" & v.Lang & """,""vname"":""" & v.Name.Replace("""", "\""") & """,""vkey"":""" & v.Key & """,""vlock"":1}")
                Next
                Return Encoding.UTF8.GetBytes("{""rst"":""OK"",""listkey"":""" & Guid.NewGuid().ToString("N") & """,""voicecount"":" & list.Count & ",""voicelist"":[" & String.Join(",", list) & "]}")
            Case "/v2/tts"
                If Not tokenOk Then Return Rst("ERROR_INVALIDREQUESTTOKEN")
                Dim text As String = p("t") & ""
                Dim voice As Voice = _voices.Find(Function(v) CStr(v.Index) = p("r"))
                Dim speed As Integer
                If text.Trim() = "" OrElse voice Is Nothing OrElse Not Integer.TryParse(p("s"), speed) OrElse speed < -10 OrElse speed > 10 Then Return Rst("ERROR_INVALIDPARAMS")
                Dim key As String = p("recognkey") & ""
                SyncLock _used
                    Dim used As Integer = If(_used.ContainsKey(key), _used(key), 0)
                    If used + text.Length > _quota Then Return Rst("ERROR_NOENOUGHQUOTA")
                    _used(key) = used + text.Length
                End SyncLock
                type = "audio/mpeg"
                Return Speak(text, voice, speed)
            Case "/v0/ws/wscheckupdate.php"
                Return Encoding.UTF8.GetBytes("{""success"":""" & (New Version(_version) > New Version(p("subversion"))).ToString().ToLower() & """,""subversion"":""" & _version & """,""address"":""http://www.vendor.example/download.php""}")
            Case "/v2/user/login"
                If Not tokenOk Then Return Rst("ERROR_INVALIDREQUESTTOKEN")
                If p("recognkey") = "" Then Return Rst("ERROR_INVALIDPARAMS")
                Return Encoding.UTF8.GetBytes("{""rst"":""OK"",""usertoken"":""" & Guid.NewGuid().ToString("N") & """}")
            Case "/v2/user/useractivate"
                If Not tokenOk Then Return Rst("ERROR_INVALIDREQUESTTOKEN")
                If p("recognkey") = "" OrElse p("machinecode") = "" Then Return Rst("ERROR_INVALIDPARAMS")
                Return Rst("OK")
            Case "/fame/tick"
                type = "text/plain"
                Return Encoding.ASCII.GetBytes("OK")
        End Select
        status = "404 Not Found"
        type = "text/plain"
        Return Encoding.ASCII.GetBytes("Not Found")
    End Function

    Private Function LangName(ByVal code As String) As String
        Select Case code
            Case "en_us" : Return "US English"
            Case "en_uk" : Return "UK English"
            Case "es_us" : Return "US Spanish"
            Case "de_de" : Return "German"
            Case "fr_fr" : Return "French"
            Case "fr_ca" : Return "Canadian French"
            Case "it_it" : Return "Italian"
            Case Else : Return code
        End Select
    End Function

    ' espeak-ng speaks the text with the voice's language and gender (rate 175 words a minute, 10 a step of s),
    ' lame encodes the WAV as MP3.
    Private Function Speak(ByVal text As String, ByVal voice As Voice, ByVal speed As Integer) As Byte()
        Dim lang As String
        Select Case voice.Lang
            Case "en_us" : lang = "en-us"
            Case "en_uk" : lang = "en-gb"
            Case "es_us" : lang = "es-419"
            Case Else : lang = voice.Lang.Split("_"c)(0)
        End Select
        Dim baseName As String = Path.Combine(Path.GetTempPath(), "ttsservice-" & Guid.NewGuid().ToString("N"))
        Try
            File.WriteAllText(baseName & ".txt", text)
            Run("espeak-ng", "-v " & lang & If(voice.Key.StartsWith("f"), "+f3", "+m3") & " -s " & (175 + 10 * speed) & " -w " & baseName & ".wav -f " & baseName & ".txt")
            Run("lame", "--quiet " & baseName & ".wav " & baseName & ".mp3")
            Return File.ReadAllBytes(baseName & ".mp3")
        Finally
            For Each ext As String In New String() {".txt", ".wav", ".mp3"}
                File.Delete(baseName & ext)
            Next
        End Try
    End Function

    Private Sub Run(ByVal exe As String, ByVal arguments As String)
        Dim info As New ProcessStartInfo(exe, arguments)
        info.UseShellExecute = False
        Using pr As Process = Process.Start(info)
            pr.WaitForExit()
        End Using
    End Sub
End Module
