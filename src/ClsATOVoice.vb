' Plays text as speech by downloading one MP3 per sentence from the dueeTTS service into a cache
' folder and playing it with ClsMp3Player. Speakstring plays the first sentence from the cache
' when it was already downloaded, or starts a download; then it queues or prefetches the second
' sentence. getAudioCallback records each finished file in downhashtable, plays it, and chains the
' queued download. The flags isdown, firstflag and empty shared by these two methods decide
' whether a download is running, whether an arriving clip should play, and whether the queued
' sentence is still pending. When playback ends, the player callback clears webvoice_playing and
' raises VoiceEnded.
Imports System.IO
Imports System.Text
Imports System.Threading
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Management
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Web

Imports DrareZo.Functions

Public Class ClsATOVoice

#Region "方法和事件"
    ''' <summary>
    ''' URL-encoded second sentence that getAudioCallback downloads after the current clip, using
    ''' globalreader, globalspeed and nextsentencemp3; empty string means nothing is queued.
    ''' </summary>
    Private nextsentence As String
    Private globalreader As Integer
    Private globalspeed As Integer
    Private globalstring1 As String
    Private nextsentencemp3 As String
    Private nextsentencemd5 As String
    ''' <summary>
    ''' When True, the next successfully downloaded clip is played at once and the queued sentence
    ''' is then fetched; cleared after that play.
    ''' </summary>
    Public firstflag As Boolean = False
    Private dueeTTSdownload As dueeTTS.getAudioRequestStc
    ''' <summary>
    ''' Set when a second sentence is queued while firstflag is False; tells the callback to play
    ''' the arriving clip and then fetch nextsentence.
    ''' </summary>
    Private empty As Boolean = False
    ''' <summary>
    ''' True while a download is in flight; Speakstring starts no second download while it is set,
    ''' and the callback and VoiceStop clear it.
    ''' </summary>
    Public isdown As Boolean = False

    Public Event VoiceReady(ByVal vid As String)

    ' 声音开始播放
    Public Event VoiceStarted(ByVal vid As String)

    Public Event VoiceResumed(ByVal vid As String)

    Public Event VoicePaused(ByVal vid As String)

    ' ttspi将对缓冲区进行朗读，一般会有多句，
    ' 当某句正在朗读的时候，将会发出VoiceHighlight事件。
    Public Event VoiceHighlight(ByVal vid As String)

    ' 声音设置发生变化
    Public Event VoiceChanged(ByVal vid As String)

    ' 发音点
    Public Event VoiceViseMe(ByVal vid As String)

    ' 声音播放结束
    ' 可能是用户手动停止，设置AND_WAVE_ABORT
    ' 或者播放完了
    Public Event VoiceEnded(ByVal vid As String)


    ' 需要继续prepare
    Public Event NeedPrepare(ByVal vid As String)
    Public Event NeedActive()
    Public Event Limit()

    Public Event NetErr()
    Public Event NeedLogin()

    Private webvoicesp As ClsMp3Player
    ''' <summary>
    ''' Kept in a field and handed to every new ClsMp3Player so the end of playback reaches
    ''' webvoicesp_Audio_OnPlayCompleted.
    ''' </summary>
    Private webvoiceendcallback As ClsMp3Player.DG_D_OnEnd = New ClsMp3Player.DG_D_OnEnd(AddressOf Me.webvoicesp_Audio_OnPlayCompleted)


    Private looplock_VoiceReady As Boolean
    Private looplock_VoicePlay As Boolean
    Private looplock_VoicePause As Boolean
    Private looplock_VoiceResume As Boolean
    Private looplock_VoiceStop As Boolean
    Private looplock_VoiceEnd As Boolean


    ''' <summary>
    ''' Keyed by reader index into g_Reader; each value is a Hashtable holding "desp", "name",
    ''' "islocal" and any attributes added by SetAttr.
    ''' </summary>
    Public voicehashtable As Hashtable
    Private localtxt As String
    Private onlinevoicemp3 As String
    Private g_readerID As Integer
    Private g_speed As Integer
    Private g_localvid As String
    Private isAfinish As Boolean
    Private isBfinish As Boolean
    Private webvoice_playing As Boolean
    Private webvoice_stop As Boolean
    Private WithEvents Timer_CheckDown As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Paths whose download the callback reported as finished; a file on disk counts as cached only
    ''' if its path is also a key here.
    ''' </summary>
    Private downhashtable As New Hashtable()
    Private Adown As Boolean
    Private Bdown As Boolean
    Private Progress As Boolean
    Private PrepareNext As PrepareMessage
    Public downcomflag As Boolean = False

    Public oldcount As Integer

    Private Structure PrepareMessage
        Public textMD5 As Integer
        Public PrepareMode As Boolean
    End Structure
#End Region



#Region "必须实现"

    Public Sub New()
        ' The cache folder is deleted recursively on construction, so no cached MP3 outlives a
        ' previous instance; the loop then keeps calling CreateDirectory until the folder is
        ' reported present.
        If Directory.Exists(g_MyDocument & "\audiotemp") Then
            Directory.Delete(g_MyDocument & "\audiotemp", True)
            Application.DoEvents()
        End If
        Do While Not Directory.Exists(g_MyDocument & "\audiotemp")
            Directory.CreateDirectory(g_MyDocument & "\audiotemp")
        Loop
        VoiceInit()
    End Sub
    Public Function VoiceInit() As Object
        voicehashtable = New Hashtable()
        onlinevoicemp3 = ""
        ' New GUID per init, used as the vid of VoiceEnded and VoiceStarted raised from player
        ' callbacks.
        g_localvid = System.Guid.NewGuid().ToString()
        Dim i As Integer = 0
        downcomflag = True
        ' One entry per g_Reader element, keyed by its index, with islocal False so pause, resume
        ' and stop go to the MP3 player.
        For Item As Short = 0 To g_Reader.Length - 1
            Dim g As New Hashtable()
            g.Add("desp", g_Reader(Item))
            g.Add("name", g_Reader(Item).ShowName)
            g.Add("islocal", False)
            voicehashtable.Add(i, g)
            i += 1
        Next
        Return True
    End Function
    ' 清除所有缓冲区文件
    Public Sub clearAllaudiofiles()

    End Sub

    Public Sub Speakstring(ByVal firstsen As String, ByVal secondsen As String, Optional ByVal readerID As Integer = 0, Optional ByVal speed As Integer = 0)

        Dim strmd5 As String
        If Directory.Exists(g_MyDocument & "\audiotemp") = False Then
            Directory.CreateDirectory(g_MyDocument & "\audiotemp")
        End If
        ' File name hashes text, reader and speed together, so the same sentence at another speed
        ' gets its own cache file.
        strmd5 = getstrMD5(firstsen, readerID, speed)
        onlinevoicemp3 = g_MyDocument & "\audiotemp\" & strmd5 & ".mp3"
        Application.DoEvents()
        webvoice_stop = False
        ' Cache hit: play now, then prefetch the second sentence unless it is blank or a download
        ' is already running.
        If File.Exists(onlinevoicemp3) And (downhashtable.ContainsKey(onlinevoicemp3)) Then
            Application.DoEvents()
            VoicePlay(onlinevoicemp3)
            isAfinish = True
            isBfinish = False
            firstflag = False
            If Trim(secondsen) = "" Then
                Exit Sub
            End If
            If isdown = True Then
                Exit Sub
            End If
            strmd5 = getstrMD5(secondsen, readerID, speed)
            onlinevoicemp3 = g_MyDocument & "\audiotemp\" & strmd5 & ".mp3"
            isdown = True
            ' The text is trimmed and URL-encoded before sending, with a 30000 timeout argument;
            ' the result arrives in getAudioCallback.
            dueeTTSdownload = dueeTTS.getAudioAsync(AddressOf getAudioCallback, EncodeForUrl(Trim(secondsen)), readerID, speed, onlinevoicemp3, g_requesttoken, g_EMcode, 30000)
        Else
            ' Cache miss: a running download only resets the finish flags; otherwise, if firstflag
            ' is set, the first sentence is downloaded and the callback will play it.
            If isdown = True Then
                isAfinish = False
                isBfinish = False
            Else
                If firstflag = True Then
                    strmd5 = getstrMD5(firstsen, readerID, speed)
                    onlinevoicemp3 = g_MyDocument & "\audiotemp\" & strmd5 & ".mp3"
                    isdown = True
                    dueeTTSdownload = dueeTTS.getAudioAsync(AddressOf getAudioCallback, EncodeForUrl(Trim(firstsen)), readerID, speed, onlinevoicemp3, g_requesttoken, g_EMcode, 30000)
                End If
            End If
            If Trim(secondsen) = "" Then
                ' No second sentence: getAudioCallback fetches nothing after the first.
                nextsentence = ""
                Exit Sub
            Else
                ' The second sentence's text, reader, speed and cache path are stored for the
                ' callback to request after the current clip.
                nextsentence = EncodeForUrl(Trim(secondsen))
                globalreader = readerID
                globalspeed = speed
                nextsentencemd5 = getstrMD5(secondsen, readerID, speed)
                nextsentencemp3 = g_MyDocument & "\audiotemp\" & nextsentencemd5 & ".mp3"
                If firstflag = False Then
                    empty = True
                End If
            End If

            ' In this branch strmd5 is always the first sentence's hash.
            RaiseEvent NeedPrepare(strmd5)
        End If
    End Sub
    Private Sub getAudioCallback(ByVal isAudio As Boolean, ByVal info As String)
        ' When set, the result is dropped before isdown is cleared or anything plays.
        If bIsManMadeEnd = True Then
            Exit Sub
        End If
        isdown = False


        ' On failure info is the server's JSON reply, matched as exact strings; an unmatched reply
        ' just exits with isdown cleared.
        If isAudio = False Then
            Select Case info
                Case "{""rst"":""ERROR_INVALIDUSERTOKEN""}"
                    RaiseEvent NeedLogin()
                Case "{""rst"":""ERROR_NOENOUGHQUOTA""}"
                    If g_isactive = True Then
                        RaiseEvent Limit()
                    Else
                        RaiseEvent NeedActive()
                    End If
                    RaiseEvent VoiceEnded(vid)
                Case "{""rst"":""ERROR_INVALIDPARAMS""}"
                    RaiseEvent VoiceEnded(vid)
                Case "{""rst"":""ERROR_INVALIDREQUESTTOKEN""}"
                    RaiseEvent NetErr()
                Case "{""rst"":""ERROR_UNKNOWN""}"
                    downhashtable.Clear()
                    bneterror = True
                    RaiseEvent VoiceEnded(vid)
            End Select
            Exit Sub
        End If

        ' On success info is the local MP3 path; the ContainsKey check avoids the exception
        ' Hashtable.Add throws on a duplicate key.
        If downhashtable.ContainsKey(info) Then
        Else
            downhashtable.Add(info, True)
        End If
        ' isdown is set again because the queued download starts right away; it is cleared when
        ' nothing is queued.
        If firstflag = True Then
            isdown = True
            VoicePlay(info)
            firstflag = False
            If nextsentence <> "" Then
                dueeTTSdownload = dueeTTS.getAudioAsync(AddressOf getAudioCallback, Trim(nextsentence), globalreader, globalspeed, nextsentencemp3, g_requesttoken, g_EMcode, 30000)
            Else
                isdown = False
            End If
        Else
            ' Queued-sentence path: play the clip that arrived, then fetch nextsentence, which
            ' Speakstring already encoded.
            If empty = True Then
                VoicePlay(info)
                empty = False
                isdown = True
                dueeTTSdownload = dueeTTS.getAudioAsync(AddressOf getAudioCallback, Trim(nextsentence), globalreader, globalspeed, nextsentencemp3, g_requesttoken, g_EMcode, 30000)
            End If
        End If


    End Sub
    ' 播放声音
    ' vid : 声音id，通过VoicePrepare-*事件获得，大部分TTS引擎不需要该参数，设置为空字符串
    ' return : 播放成功，返回vid
    Public Function VoicePlay(ByVal vid As String) As String
        If bIsManMadeEnd = True Then
            Return Nothing
        End If
        ' A play request during playback returns Nothing without playing; the flag is cleared by
        ' the end callback or VoiceStop.
        If webvoice_playing = True Then
            Return Nothing
        End If
        ' The old player reference is dropped and a collection forced before a new player is built
        ' for this file.
        webvoicesp = Nothing
        GC.Collect()
        webvoicesp = New ClsMp3Player(vid, webvoiceendcallback)

        webvoice_playing = True
        webvoice_stop = False
        Application.DoEvents()
        webvoicesp.Mp3Play()
        Application.DoEvents()

        Progress = False

        RaiseEvent VoiceStarted(vid)

        '确保用户自己停止的时候出发VoiceEnd事件
        looplock_VoiceEnd = False

        Return vid
    End Function

    ' 暂停声音
    ' vid : 声音id，与VoicePlay一致
    ' return : 成功，返回vid
    Public Function VoicePause(ByVal vid As String) As String
        ' Local voices do nothing here; online ones pause the player, and VoicePaused is raised
        ' either way.
        If voicehashtable(g_readerID)("islocal") = True Then
        Else
            webvoicesp.Mp3Pause()
        End If

        RaiseEvent VoicePaused(vid)

        Return vid
    End Function

    ' 恢复播放声音
    ' vid : 声音id，与VoicePlay一致
    ' return : 成功，返回vid
    Public Function VoiceResume(ByVal vid As String) As String
        If voicehashtable(g_readerID)("islocal") = True Then
        Else
            webvoicesp.Mp3Resume()
        End If

        RaiseEvent VoiceResumed(vid)

        Return vid
    End Function

    Public Function EncodeForUrl(ByVal txt As String) As String
        ' Any failing step is skipped, and result keeps its last assigned value.
        On Error Resume Next

        Dim result As String = txt
        ' Curly quotes and the em dash become ASCII first because the ASCII round-trip turns other
        ' non-ASCII characters into "?"; for example "a—b c" becomes "a-b c", then "a-b+c" after
        ' UrlEncode.
        result = Replace(result, "‘", "'")
        result = Replace(result, "’", "'")
        result = Replace(result, "—", "-")

        Dim b() As Byte
        b = Encoding.ASCII.GetBytes(result.ToCharArray())
        result = Encoding.ASCII.GetString(b)
        result = HttpUtility.UrlEncode(result)
        Return result

    End Function


    ' 停止播放声音
    ' vid : 声音id，与VoicePlay一致
    ' return : 成功，返回vid
    Public Function VoiceStop(Optional ByVal vid As String = "") As String
        ' With errors resumed, stopping before any play (webvoicesp Nothing) does not throw.
        On Error Resume Next
        If voicehashtable(g_readerID)("islocal") = True Then
            looplock_VoiceEnd = True
        Else
            ' Cancels the pending download and clears isdown and webvoice_playing, so the next
            ' Speakstring or VoicePlay is accepted.
            dueeTTS.CancelAudioAsync(dueeTTSdownload)
            isdown = False
            GC.Collect()
            webvoice_stop = True
            webvoice_playing = False
            webvoicesp.Mp3Stop()
        End If
        Return vid
    End Function

    ' 插件退出
    ' 可以用于释放资源
    Public Function VoiceFinal() As Boolean
        GC.Collect()
        Return True
    End Function

    ' 设置读音人
    ' readerID : 读音人id
    ' return : 成功，返回true
    Public Function SetReaderID(ByVal readerID As Integer) As Boolean
        Return True
    End Function


    ' 设置语速,
    ' speed : 语速，数值越大，语速越快
    ' return : 成功，返回true
    Public Function SetRate(ByVal speed As Integer) As Boolean
        Return True
    End Function

    ' 设置某个读音人的某个属性
    ' readerID : 读音人id
    ' attrname : 属性名字
    ' val : 属性值，属性值参照dueeTTS_Standard条目定义
    ' return : 成功，返回true，失败返回false
    Public Function SetAttr(ByVal readerID As Integer, ByVal attrname As String, ByVal val As String) As Boolean

        ' Hashtable.Add throws if attrname is already set for this reader, and nothing here
        ' catches it.
        voicehashtable(readerID).Add(attrname, val)

        Return True
    End Function

#End Region

#Region "可选实现"

    Public Function GetVoices() As String
        ' The Boolean True is converted to the String return value.
        Return True
    End Function

    ' 获取当前的读音人
    ' return：当前读音人id
    Public Function GetReaderID() As Integer
        Return g_readerID
    End Function

    ' 获取当前的语速
    ' return：当前语速
    Public Function GetRate() As Integer
        Return g_speed
    End Function

    ' 获取某个读音人的某个属性
    ' readerID : 读音人id
    ' attrname : 属性名字
    ' return : 属性值，属性值参照dueeTTS_Standard条目定义
    Public Function GetAttr(ByVal readerID As Integer, ByVal attrname As String) As String
        ' Returns Nothing when the attribute was never set.
        Return voicehashtable(readerID)(attrname)
    End Function

    ''' <summary>
    ''' Clearing webvoice_playing lets the next VoicePlay start a new clip.
    ''' </summary>
    Private Sub webvoicesp_Audio_OnPlayCompleted()
        webvoice_playing = False
        RaiseEvent VoiceEnded(g_localvid)

    End Sub

    Private Sub localvoicesp_EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        ' VoiceEnded is raised only once per playback; VoicePlay resets the lock, and VoiceStop
        ' for local voices sets it to suppress the event.
        If looplock_VoiceEnd = False Then
            looplock_VoiceEnd = True '确保用户手动停止的时候出发VoiceEnded事件
        Else
            Exit Sub
        End If
        RaiseEvent VoiceEnded(g_localvid)
    End Sub

    Private Sub localvoicesp_StartStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        RaiseEvent VoiceStarted(g_localvid)
    End Sub
    Private Sub Timer_CheckDown_Tick(sender As Object, e As EventArgs) Handles Timer_CheckDown.Tick

    End Sub

#End Region
End Class
