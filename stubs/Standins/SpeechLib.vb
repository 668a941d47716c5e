' Stand-in for SAPI 5 (the SpeechLib COM interop), which this machine lacks.
' Only what CLSVoice calls. Synthesis is handed on to espeak-ng; its voices are the voice list.
Namespace SpeechLib
    Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0
        SVSFlagsAsync = 1
        SVSFPurgeBeforeSpeak = 2
        SVSFIsFilename = 4
        SVSFIsXML = 8
        SVSFIsNotXML = 16
    End Enum

    Public Enum SpeechAudioFormatType
        SAFTDefault = -1
        SAFT16kHz16BitMono = 18
        SAFT22kHz16BitMono = 22
        SAFT48kHz16BitMono = 38
    End Enum

    Public Enum SpeechStreamFileMode
        SSFMOpenForRead = 0
        SSFMOpenReadWrite = 1
        SSFMCreate = 2
        SSFMCreateForWrite = 3
    End Enum

    Public Enum SpeechVisemeType
        SVP_0 = 0
    End Enum

    Public Enum SpeechVisemeFeature
        SVF_None = 0
    End Enum

    Public Interface ISpeechObjectToken
        Function GetAttribute(ByVal AttributeName As String) As String
        Function GetDescription(Optional ByVal Locale As Integer = 0) As String
    End Interface

    Public Class SpObjectToken
        Implements ISpeechObjectToken
        Friend Id, Name, Language As String
        Public Function GetAttribute(ByVal AttributeName As String) As String Implements ISpeechObjectToken.GetAttribute
            Select Case AttributeName
                Case "Name" : Return Name
                Case "Language" : Return Language
                Case Else : Return ""
            End Select
        End Function
        Public Function GetDescription(Optional ByVal Locale As Integer = 0) As String Implements ISpeechObjectToken.GetDescription
            Return "eSpeak NG " & Name
        End Function

        ' espeak-ng's voices, its default English (America) first as a system's default voice.
        ' Language is the hex LCID as SAPI writes it ("409"); 1000 (custom) when .NET knows no culture.
        Friend Shared ReadOnly All As List(Of SpObjectToken) = ReadVoices()
        Private Shared Function ReadVoices() As List(Of SpObjectToken)
            Dim list As New List(Of SpObjectToken)
            Dim psi As New ProcessStartInfo("espeak-ng", "--voices") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Dim lines() As String = Process.Start(psi).StandardOutput.ReadToEnd().Split(ControlChars.Lf)
            For Each line As String In lines
                Dim f() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If f.Length < 5 OrElse f(0) = "Pty" Then Continue For
                Dim t As New SpObjectToken With {.Id = f(4), .Name = f(3).Replace("_", " "), .Language = "1000"}
                Try
                    t.Language = Hex(Globalization.CultureInfo.CreateSpecificCulture(f(1)).LCID)
                Catch
                End Try
                If f(1) = "en-us" Then list.Insert(0, t) Else list.Add(t)
            Next
            Return list
        End Function
    End Class

    Public Class ISpeechObjectTokens
        Implements IEnumerable
        Private ReadOnly m_items As New List(Of SpObjectToken)(SpObjectToken.All)
        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property
        Public Function Item(ByVal Index As Integer) As SpObjectToken
            Return m_items(Index)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_items.GetEnumerator()
        End Function
    End Class

    Public Class SpAudioFormat
        Public Property Type As SpeechAudioFormatType = SpeechAudioFormatType.SAFT22kHz16BitMono
    End Class

    Public Class ISpeechBaseStream
        Public Property Format As New SpAudioFormat
    End Class

    ' A WAV file as espeak-ng writes it (22 kHz, 16-bit mono, whatever Format says).
    Public Class SpFileStream
        Inherits ISpeechBaseStream
        Friend FileName As String
        Public Sub Open(ByVal FileName As String, Optional ByVal FileMode As SpeechStreamFileMode = SpeechStreamFileMode.SSFMOpenForRead, Optional ByVal DoEvents As Boolean = False)
            Me.FileName = FileName
            If FileMode >= SpeechStreamFileMode.SSFMCreate Then File.Create(FileName).Close()
        End Sub
        Public Sub Close()
        End Sub
    End Class

    ' Each Speak is rendered by its own thread after the one before it (SAPI's queue). The audio is
    ' made by espeak-ng into a WAV; with no sound device, "playing" it is a clock that runs for the
    ' WAV's length, stopped while paused. Word events are spread over that time by character
    ' position. Events go to the creating thread's SynchronizationContext, as SAPI's go through
    ' its message loop.
    Public Class SpVoice
        Public Event StartStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        Public Event EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        Public Event Word(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        Public Event Sentence(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        Public Event Bookmark(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Bookmark As String, ByVal BookmarkId As Integer)
        Public Event Viseme(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType)
        Public Event VoiceChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As SpObjectToken)

        Public Property AllowAudioOutputFormatChangesOnNextSet As Boolean
        Public Property AudioOutputStream As ISpeechBaseStream = New ISpeechBaseStream
        Public Property Rate As Integer
        Public Property Volume As Integer = 100
        Public Property Voice As SpObjectToken = SpObjectToken.All(0)

        Private ReadOnly m_ctx As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly m_clock As New Stopwatch
        Private m_paused As Boolean
        Private m_purges, m_skip, m_streams As Integer
        Private m_last As Thread
        Private ReadOnly m_events As New Queue(Of Action)

        Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
            Return New ISpeechObjectTokens
        End Function
        Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
            ' A purge ends every stream given before it (their EndStream is queued before this returns,
            ' as with SAPI); an empty or null text with the purge flag alone only purges, with other
            ' flags it is a stream that starts and ends.
            If (Flags And SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) <> 0 Then
                Interlocked.Increment(m_purges)
                If m_last IsNot Nothing AndAlso m_last IsNot Thread.CurrentThread Then m_last.Join()
            End If
            If String.IsNullOrEmpty(Text) AndAlso Flags = SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak Then Return 0
            m_streams += 1
            Dim job() As Object = {If(Text, ""), Flags, m_streams, m_purges, m_last, Voice.Id, Rate, Volume, TryCast(AudioOutputStream, SpFileStream)}
            m_last = New Thread(AddressOf Render) With {.IsBackground = True}
            m_last.Start(job)
            If (Flags And SpeechVoiceSpeakFlags.SVSFlagsAsync) = 0 Then WaitUntilDone(-1)
            Return m_streams
        End Function

        Private Sub Render(ByVal job As Object)
            Dim text As String = job(0), stream As Integer = job(2), mine As Integer = job(3), prev As Thread = job(4), fs As SpFileStream = job(8)
            If prev IsNot Nothing Then prev.Join()
            If mine <> m_purges Then Return
            ' XML tags are blanked, so word positions still count in the string given to Speak.
            If (job(1) And SpeechVoiceSpeakFlags.SVSFIsXML) <> 0 Then text = Regex.Replace(text, "<[^>]*>", Function(m) Space(m.Length))
            Dim txt As String = Path.GetTempFileName(), wav As String = If(fs Is Nothing, Path.GetTempFileName(), fs.FileName)
            File.WriteAllText(txt, text)
            ' SAPI rate 10 is three times the normal speed and -10 a third; espeak-ng takes 80..450 wpm.
            Dim speed As Integer = Math.Max(80, Math.Min(450, CInt(175 * 3 ^ (job(6) / 10))))
            Process.Start(New ProcessStartInfo("espeak-ng", String.Format("-b 1 -v {0} -s {1} -a {2} -f ""{3}"" -w ""{4}""", job(5), speed, job(7), txt, wav)) With {.UseShellExecute = False}).WaitForExit()
            Dim hdr(43) As Byte, ms As Long = 0
            Using f As FileStream = File.OpenRead(wav)
                f.Read(hdr, 0, 44)
                If fs Is Nothing Then ms = (f.Length - 44) * 1000 \ BitConverter.ToInt32(hdr, 28)
            End Using
            File.Delete(txt)
            If fs Is Nothing Then File.Delete(wav)

            SyncLock m_clock
                m_clock.Reset()
                If Not m_paused Then m_clock.Start()
            End SyncLock
            Raise(Sub() RaiseEvent StartStream(stream, 0))
            Dim words As MatchCollection = Regex.Matches(text, "\w+(?:['’.-]\w+)*")
            Dim i As Integer = 0, offset As Long = 0
            Do
                Dim due As Long = If(i < words.Count, ms * words(i).Index \ text.Length, ms)
                Do While m_clock.ElapsedMilliseconds + offset < due AndAlso mine = m_purges AndAlso m_skip = 0
                    Thread.Sleep(10)
                Loop
                If mine <> m_purges Then Exit Do
                Dim n As Integer = Interlocked.Exchange(m_skip, 0)
                If n <> 0 Then
                    ' Skip moves from the word being spoken; the clock jumps to the new word.
                    i = Math.Max(0, Math.Min(words.Count, i - 1 + n))
                    offset = If(i < words.Count, ms * words(i).Index \ text.Length, ms) - m_clock.ElapsedMilliseconds
                    Continue Do
                End If
                If i = words.Count Then Exit Do
                Dim w As Match = words(i)
                Raise(Sub() RaiseEvent Word(stream, due, w.Index, w.Length))
                i += 1
            Loop
            Raise(Sub() RaiseEvent EndStream(stream, ms))
        End Sub

        ' Mono may run posted callbacks out of order (and a pool context on several threads), so each
        ' post raises whatever is queued, in order, one caller at a time.
        Private Sub Raise(ByVal e As Action)
            If m_ctx Is Nothing Then e() : Return
            SyncLock m_events
                m_events.Enqueue(e)
            End SyncLock
            m_ctx.Post(AddressOf RaiseQueued, Nothing)
        End Sub
        Private Sub RaiseQueued(ByVal state As Object)
            SyncLock Me
                Do
                    Dim e As Action
                    SyncLock m_events
                        If m_events.Count = 0 Then Return
                        e = m_events.Dequeue()
                    End SyncLock
                    e()
                Loop
            End SyncLock
        End Sub
        Public Sub Pause()
            SyncLock m_clock
                m_paused = True
                m_clock.Stop()
            End SyncLock
        End Sub
        Public Sub [Resume]()
            SyncLock m_clock
                m_paused = False
                m_clock.Start()
            End SyncLock
        End Sub
        Public Function Skip(ByVal Type As String, ByVal NumItems As Integer) As Integer
            Interlocked.Add(m_skip, NumItems)
            Return NumItems
        End Function
        Public Function WaitUntilDone(ByVal msTimeout As Integer) As Boolean
            If m_last Is Nothing Then Return True
            Return m_last.Join(If(msTimeout < 0, Timeout.Infinite, msTimeout))
        End Function
    End Class

    Public Class SpVoiceClass
        Inherits SpVoice
    End Class
End Namespace
