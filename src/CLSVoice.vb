' Wraps a SAPI SpVoice to speak text aloud or into a wave file, to list the installed voices, and
' to pass the voice's events on as its own. One flags field is built by the constructor and the
' setter methods, and it is handed to each Speak call in TTSSpeak and Convert, so earlier XML,
' purge and async choices apply to both. Voice listings come from three separate enumerations of
' GetVoices, each joined into a delimited string, split back and indexed together. A voice's
' position in that enumeration is also the index SetSpeaker takes. Most methods use On Error
' Resume Next, so a SAPI failure inside them is skipped rather than raised.
Imports SpeechLib
Imports System.IO
Partial Public Class CLSVoice

    ''' <summary>
    ''' Speak flags used by TTSSpeak and Convert. Every method that touches the XML bits clears one
    ''' of SVSFIsXML and SVSFIsNotXML and sets the other, so exactly one of the two stays set.
    ''' </summary>
    Private m_speakFlags As SpeechVoiceSpeakFlags
    Dim isSpFlagIsFilename As Boolean

    ''' <summary>
    ''' WithEvents makes the SpVoice events reach the Handles methods at the end of the class, which
    ''' raise this class's own events.
    ''' </summary>
    Public WithEvents Voice As SpVoice

    Public Sub New()

        ' If SAPI cannot be created, Voice stays Nothing and the constructor still completes;
        ' later calls fail silently under their own On Error Resume Next.
        On Error Resume Next
        Me.Voice = New SpVoiceClass
        ' With this False, a format written to AudioOutputStream.Format before the stream is
        ' reassigned is kept, instead of being replaced by the voice's own format. TTSSpeak,
        ' Convert and SetFormat rely on this.
        Me.Voice.AllowAudioOutputFormatChangesOnNextSet = False
        ' The three flags are distinct bits, so adding them gives the same value as combining them
        ' with Or.
        m_speakFlags = SpeechVoiceSpeakFlags.SVSFIsNotXML + SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak + _
                            SpeechVoiceSpeakFlags.SVSFlagsAsync
        ' These route through SetOrClearFlag, which uses Or, so a bit that is already set stays
        ' set and the value does not change.
        SetSpFlagPurgeBeforeSpeak(True)
        SetSVSFlagsAsync(True)
        '//by default
        m_speakFlags = m_speakFlags And Not SpeechVoiceSpeakFlags.SVSFIsXML
        m_speakFlags = m_speakFlags Or SpeechVoiceSpeakFlags.SVSFIsNotXML

    End Sub
    ''' <summary>
    ''' True switches the flags to XML parsing and False to plain text. TTSSpeak can also switch XML
    ''' on by itself when the text holds its marker.
    ''' </summary>
    Sub SetSpFlagIsXML(ByVal SpFlagIsXMLchk As Boolean)
        On Error Resume Next
        If SpFlagIsXMLchk = False Then
            m_speakFlags = m_speakFlags And Not SpeechVoiceSpeakFlags.SVSFIsXML
            m_speakFlags = m_speakFlags Or SpeechVoiceSpeakFlags.SVSFIsNotXML
        Else
            m_speakFlags = m_speakFlags And Not SpeechVoiceSpeakFlags.SVSFIsNotXML
            m_speakFlags = m_speakFlags Or SpeechVoiceSpeakFlags.SVSFIsXML

        End If
    End Sub

    Sub SetSpFlagPurgeBeforeSpeak(ByVal chk As Boolean)
        m_speakFlags = SetOrClearFlag(chk, m_speakFlags, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
    End Sub

    Sub SetSVSFlagsAsync(ByVal chk As Boolean)
        m_speakFlags = SetOrClearFlag(chk, m_speakFlags, SpeechVoiceSpeakFlags.SVSFlagsAsync)
    End Sub

    ''' <summary>
    ''' Booleans arrive here converted to Long: False becomes 0 and True becomes -1. Any nonzero
    ''' cond therefore sets the bit. For example, cond 0 with Flag SVSFPurgeBeforeSpeak clears only
    ''' that bit and leaves Async and IsNotXML as they were.
    ''' </summary>
    Private Function SetOrClearFlag(ByVal cond As Long, _
                                ByVal base As Long, _
                                ByVal Flag As Long) As Long
        On Error Resume Next
        If (cond = 0) Then
            SetOrClearFlag = base And Not Flag
        Else
            SetOrClearFlag = base Or Flag
        End If

    End Function
    ''' <summary>
    ''' Returns the Name attribute of each installed voice, each one followed by ";". For two voices
    ''' the result looks like "A;B;". With no voices, or if enumeration fails, it returns "".
    ''' </summary>
    Private Function GetVoiceNames() As String
        On Error Resume Next
        Dim VoiceObjectToken As Object
        Dim i As Integer

        i = 0
        GetVoiceNames = ""
        For Each VoiceObjectToken In Me.Voice.GetVoices("", "")
            GetVoiceNames = GetVoiceNames & VoiceObjectToken.GetAttribute("Name") & ";"
            i = i + 1
        Next

    End Function
    ''' <summary>
    ''' Same enumeration as GetVoiceNames, but it collects GetDescription. The two strings line up
    ''' by position because both walk GetVoices("", "") in the same order.
    ''' </summary>
    Private Function GetVoiceDescription() As String
        On Error Resume Next

        Dim VoiceObjectToken As Object
        Dim i As Integer

        i = 0
        GetVoiceDescription = ""
        For Each VoiceObjectToken In Me.Voice.GetVoices("", "")
            GetVoiceDescription = GetVoiceDescription & VoiceObjectToken.GetDescription & ";"
            i = i + 1
        Next

    End Function
    ''' <summary>
    ''' Uses "@" between voices because a single Language attribute can itself hold several IDs
    ''' separated by ";". Callers split on "@" first, then take the part before the first ";".
    ''' </summary>
    Private Function GetVoicelanguage() As String
        On Error Resume Next

        Dim VoiceObjectToken As ISpeechObjectToken
        Dim i As Integer

        i = 0
        GetVoicelanguage = ""
        For Each VoiceObjectToken In Me.Voice.GetVoices("", "")
            GetVoicelanguage = GetVoicelanguage & VoiceObjectToken.GetAttribute("Language") & "@"
            i = i + 1
        Next

    End Function
    ''' <summary>
    ''' One voice entry. key holds the voice's enumeration position as text, and the name fields
    ''' hold cleaned-up display strings.
    ''' </summary>
    Public Structure VM
        Dim name As String
        Dim FullName As String
        Dim ShowName As String
        Dim key As String

    End Structure
    ''' <summary>
    ''' Builds a flat list of every voice. It returns Nothing when no voice is found, after showing
    ''' a message box.
    ''' </summary>
    Function GetVoiceListItem() As VM()
        Dim descrs(), names() As String
        Dim VL() As VM = Nothing
        Dim i As Short

        descrs = Split(GetVoiceDescription(), ";")
        names = Split(GetVoiceNames(), ";")
        ' Split leaves an empty last element after the trailing ";". For example, "A;B;" becomes
        ' {"A","B",""}, and ReDim to Length-2 trims it to {"A","B"}. With no voices, Split gives
        ' {""}, which trims to an empty array, so the loop below does not run.
        If descrs(descrs.Length - 1) = "" Then ReDim Preserve descrs(descrs.Length - 2)
        If names(names.Length - 1) = "" Then ReDim Preserve names(names.Length - 2)


        ' The loop is bounded by descrs, and names is read at the same index, so both lists must
        ' come from the same enumeration order.
        For i = 0 To descrs.Length - 1
            ReDim Preserve VL(i)
            ' The position as text is the same index SetSpeaker passes to GetVoices().Item, so a
            ' caller can hand CInt(key) straight to SetSpeaker.
            VL(i).key = CStr(i)
            VL(i).FullName = descrs(i).Replace("Microsoft ", "")
            ' ShowName also drops fixed quality tags from the description; FullName keeps them and
            ' drops only the leading vendor prefix.
            VL(i).ShowName = descrs(i).Replace("DTNV 1.4", "").Replace("HQ 22k, ", "").Replace("HD 22k, ", "").Replace("Microsoft ", "")
            VL(i).name = names(i).Replace("Microsoft ", "")
        Next
        ' This enumerates the voices again just to detect the empty case. On OS major version 6,
        ' an extra message is shown before the general one.
        If GetVoiceDescription() = "" Then
            If System.Environment.OSVersion.Version.Major = 6 Then MsgBox("First time to use DallaRix, Please right click DallaRix icon from your desktop, and choose run as administratior", MsgBoxStyle.Information, "DallaRix")
            MsgBox("No voice is detected in your system, please install the voice first.", MsgBoxStyle.Information, "DallaRix")
        End If

        GC.Collect()
        Return VL
    End Function
    ''' <summary>
    ''' A group of voices that share one language key. Voicelanguage holds the readable name from
    ''' getlanguagename, or "" when the key is not in its table.
    ''' </summary>
    Public Structure VoiceList
        Dim languagekey As String
        Dim Voicelanguage As String
        Dim VoiceMessage() As VM
    End Structure
    ''' <summary>
    ''' Groups voices by the first language ID of each voice, in first-seen order. descrs, names and
    ''' languages come from separate enumerations of the same list and are indexed together.
    ''' </summary>
    Function GetVoiceList() As VoiceList()
        ' VM is a local Hashtable array here and is never filled; the loops below build VoiceList
        ' entries directly.
        Dim descrs(), languages(), names() As String, VM() As Hashtable = Nothing
        Dim VL() As VoiceList
        Dim i As Short
        Dim k, q As Integer

        descrs = Split(GetVoiceDescription, ";")
        names = Split(GetVoiceNames, ";")
        'gracefully handles cases when no voice is installed
        languages = Split(GetVoicelanguage, "@")

        ' Trims the empty element left by each trailing separator, as in GetVoiceListItem. With no
        ' voices, all three arrays become empty.
        If descrs(descrs.Length - 1) = "" Then ReDim Preserve descrs(descrs.Length - 2)
        If names(names.Length - 1) = "" Then ReDim Preserve names(names.Length - 2)
        If languages(languages.Length - 1) = "" Then ReDim Preserve languages(languages.Length - 2)

        ' VL starts with one blank slot and k starts at 0, so the first new language fills that
        ' slot instead of adding a second one.
        ReDim VL(0)
        k = 0
        ' First pass: collects unique first language IDs in first-seen order. For example,
        ' languages {"409", "411;409", "409"} give keys "409" and "411", so VL has two groups.
        For i = 0 To languages.Length - 1
            Dim bHas As Boolean = False

            ' Linear search over the groups found so far. A language already present sets bHas,
            ' and that voice adds no new group.
            For q = 0 To VL.Length - 1
                If VL(q).languagekey = languages(i).Split(";")(0) Then bHas = True
            Next
            If bHas = False Then
                ReDim Preserve VL(k)
                VL(k).languagekey = languages(i).Split(";")(0)
                VL(k).Voicelanguage = getlanguagename(languages(i))
                k = k + 1

            End If

        Next

        k = 0
        ' Second pass: appends each voice to the group whose key matches its first language ID.
        ' Each key occurs once in VL, so a voice lands in a single group.
        For i = 0 To descrs.Length - 1
            For q = 0 To VL.Length - 1
                If VL(q).languagekey = languages(i).Split(";")(0) Then
                    ' A group's VoiceMessage array is created on its first voice and then grown by
                    ' one for each later voice.
                    If VL(q).VoiceMessage Is Nothing Then
                        ReDim VL(q).VoiceMessage(0)
                    Else
                        ReDim Preserve VL(q).VoiceMessage(VL(q).VoiceMessage.Length)
                    End If
                    ' k counts voices placed so far across all groups. In the usual case this
                    ' equals the voice's enumeration position, which SetSpeaker takes. It is
                    ' stored as text in the String field.
                    VL(q).VoiceMessage(VL(q).VoiceMessage.Length - 1).key = k
                    VL(q).VoiceMessage(VL(q).VoiceMessage.Length - 1).FullName = descrs(i)
                    VL(q).VoiceMessage(VL(q).VoiceMessage.Length - 1).ShowName = descrs(i).Replace("DTNV 1.4", "").Replace("HQ 22k, ", "").Replace("HD 22k, ", "")
                    VL(q).VoiceMessage(VL(q).VoiceMessage.Length - 1).name = names(i)
                    k = k + 1
                End If
            Next
        Next


        ' With no voices, the result becomes one sentinel group: languagekey is "Error" and the
        ' message sits in Voicelanguage, so callers can check the key instead of catching an
        ' exception.
        If GetVoiceDescription() = "" Then
            ReDim VL(0)
            VL(0).languagekey = "Error"
            VL(0).Voicelanguage = "No voice is detected in your system, please install the voice first."
            If System.Environment.OSVersion.Version.Major = 6 Then VL(0).Voicelanguage = "First time to use DallaRix, Please right click DallaRix icon from your desktop, and choose run as administratior."

        End If
        GC.Collect()

        Return VL
    End Function

    ''' <summary>
    ''' bPaused and bSpeaking describe the caller's playback state. New text is only queued when
    ''' playback is not both paused and speaking, and a paused voice is resumed either way.
    ''' </summary>
    Sub TTSSpeak(ByVal readtext As String, ByVal bPaused As Boolean, ByVal bSpeaking As Boolean)
        On Error Resume Next

        ' Once the marker is seen, XML mode stays on for later calls until SetSpFlagIsXML(False) or
        ' TTSReset changes it.
        If InStr(readtext, "<set xml=true>") > 0 Then
            m_speakFlags = m_speakFlags And Not SpeechVoiceSpeakFlags.SVSFIsNotXML
            m_speakFlags = m_speakFlags Or SpeechVoiceSpeakFlags.SVSFIsXML
        End If

        ' When paused mid-speech, the current utterance is kept and only resumed further down.
        ' Otherwise the new text is spoken, and SVSFPurgeBeforeSpeak, if set, drops anything still
        ' queued.
        If Not (bPaused And bSpeaking) Then

            ' Output format follows the selected voice: 22 kHz when its description mentions
            ' "22k", else 16 kHz, both 16-bit mono.
            If Me.Voice.Voice.GetDescription.Contains("22k") Then
                Me.Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT22kHz16BitMono
            Else
                Me.Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT16kHz16BitMono
            End If

            ' Assigning the stream to itself applies the format just written. Because
            ' AllowAudioOutputFormatChangesOnNextSet is False, the voice keeps that format instead
            ' of substituting its own.
            Me.Voice.AudioOutputStream = Voice.AudioOutputStream
            Debug.Print(CInt(Me.Voice.AudioOutputStream.Format.Type))

            ' With SVSFlagsAsync set, Speak returns at once, and progress is reported through the
            ' event handlers below.
            Me.Voice.Speak(readtext, Me.m_speakFlags)

        End If
        If bPaused = True Then Me.Voice.Resume()
        Me.isSpFlagIsFilename = False
    End Sub

    Sub TTSPause()
        On Error Resume Next
        Me.Voice.Pause()
    End Sub

    Sub TTSResume()
        On Error Resume Next
        Me.Voice.Resume()
    End Sub

    ''' <summary>
    ''' Rebuilds the flags from scratch as XML, async and purge, so an earlier SetSpFlagIsXML(False)
    ''' or SetSVSFlagsAsync(False) is lost.
    ''' </summary>
    Sub TTSReset()
        On Error Resume Next
        Me.m_speakFlags = SpeechVoiceSpeakFlags.SVSFIsXML + _
                    SpeechVoiceSpeakFlags.SVSFlagsAsync + _
                    SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak
    End Sub

    Sub TTSSkip(ByVal SkipNum As Integer)
        On Error Resume Next
        Me.Voice.Skip("Word", SkipNum)
    End Sub

    Sub TTSStop()
        On Error Resume Next
        ' Speaking an empty string with the purge flag discards the current and queued speech; it
        ' is the standard SAPI way to stop output.
        Me.Voice.Speak(vbNullString, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)

    End Sub


    Sub SetRate(ByVal VoiceRate As Integer)
        On Error Resume Next
        ' Clamps to the SAPI rate range, so a rate of 15 becomes 10 and -12 becomes -10.
        If VoiceRate <= -10 Then VoiceRate = -10
        If VoiceRate >= 10 Then VoiceRate = 10

        Me.Voice.Rate = VoiceRate
    End Sub
    ''' <summary>
    ''' Writes the spoken text to a wave file in formattype, then restores the previous output, so
    ''' later TTSSpeak calls are heard again.
    ''' </summary>
    Sub Convert(ByVal filename As String, ByVal readtext As String, Optional ByVal formattype As SpeechAudioFormatType = SpeechAudioFormatType.SAFT22kHz16BitMono)
        On Error Resume Next
        ' Sets the live stream's format the same way TTSSpeak does, before that stream is saved
        ' and swapped out.
        If Me.Voice.Voice.GetDescription.Contains("22k") Then
            Me.Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT22kHz16BitMono
        Else
            Me.Voice.AudioOutputStream.Format.Type = SpeechAudioFormatType.SAFT16kHz16BitMono
        End If


        ' The stream in use before is given back once the file is written, so later speech is heard.
        Dim OutputStream As ISpeechBaseStream = Voice.AudioOutputStream
        Dim FileStream As New SpFileStream
        FileStream.Format.Type = formattype
        FileStream.Open(filename, SpeechStreamFileMode.SSFMCreateForWrite, False)
        ' Keeps the file stream's own formattype when it is assigned, rather than letting the
        ' voice change it.
        Voice.AllowAudioOutputFormatChangesOnNextSet = False
        Voice.AudioOutputStream = FileStream
        Me.Voice.Speak(readtext, m_speakFlags)
        ' Blocks until speech ends, since m_speakFlags may include async. Closing the file stream
        ' earlier would cut the file short.
        Me.Voice.WaitUntilDone(-1)
        FileStream.Close()
        FileStream = Nothing
        Voice.AudioOutputStream = OutputStream

    End Sub
    Sub SetVolume(ByVal Volume As Integer)
        On Error Resume Next
        ' Clamps to 0..100, so 150 becomes 100 and -5 becomes 0.
        If Volume <= 0 Then Volume = 0
        If Volume >= 100 Then Volume = 100
        Me.Voice.Volume = Volume
    End Sub

    ''' <summary>
    ''' VoiceID is a zero-based position in GetVoices("", ""), matching the keys built by
    ''' GetVoiceListItem and GetVoiceList. An index out of range raises an error that is skipped,
    ''' and the current voice stays selected.
    ''' </summary>
    Sub SetSpeaker(ByVal VoiceID As Integer)
        On Error Resume Next
        Me.Voice.Voice = Me.Voice.GetVoices("", "").Item(VoiceID)
    End Sub
    ''' <summary>
    ''' Same reassign step as TTSSpeak, but with a caller-chosen format that defaults to 48 kHz
    ''' 16-bit mono. The new format applies to the live output stream.
    ''' </summary>
    Sub SetFormat(Optional ByVal formattype As SpeechAudioFormatType = SpeechAudioFormatType.SAFT48kHz16BitMono)
        On Error Resume Next

        Me.Voice.AllowAudioOutputFormatChangesOnNextSet = False
        Me.Voice.AudioOutputStream.Format.Type = formattype
        Me.Voice.AudioOutputStream = Me.Voice.AudioOutputStream

    End Sub

    ''' <summary>
    ''' Looks up the part of key before the first ";" and returns its readable name, or "" for any
    ''' key without a Case. The match is a plain string comparison, so the text must equal a Case
    ''' label exactly.
    ''' </summary>
    Private Function getlanguagename(ByVal key As String) As String
        Select Case key.Split(";")(0)
            Case "436"
                Return "Afrikaans"
            Case "041c"
                Return "Albanian"
            Case "401"
                Return "Arabic_Saudi_Arabia"
            Case "801"
                Return "Arabic_Iraq"
            Case "0c01"
                Return "Arabic_Egypt"
            Case "1001"
                Return "Arabic_Libya"
            Case "1401"
                Return "Arabic_Algeria"
            Case "1801"
                Return "Arabic_Morocco"
            Case "1c01"
                Return "Arabic_Tunisia"
            Case "2001"
                Return "Arabic_Oman"
            Case "2401"
                Return "Arabic_Yemen"
            Case "2801"
                Return "Arabic_Syria"
            Case "2c01"
                Return "Arabic_Jordan"
            Case "3001"
                Return "Arabic_Lebanon"
            Case "3401"
                Return "Arabic_Kuwait"
            Case "3801"
                Return "Arabic_UAE"
            Case "3c01"
                Return "Arabic_Bahrain"
            Case "4001"
                Return "Arabic_Qatar"
            Case "042b"
                Return "Armenian"
            Case "042c"
                Return "Azeri_Latin"
            Case "082c"
                Return "Azeri_Cyrillic"
            Case "42D"
                Return "Basque"
            Case "423"
                Return "Belarusian"
            Case "402"
                Return "Bulgarian"
            Case "403"
                Return "Catalan"
            Case "404"
                Return "Chinese_Taiwan"
            Case "804"
                Return "Chinese_PRC"
            Case "0c04"
                Return "Chinese_Hong_Kong"
            Case "1004"
                Return "Chinese_Singapore"
            Case "1404"
                Return "Chinese_Macau"
            Case "041a"
                Return "Croatian"
            Case "405"
                Return "Czech"
            Case "406"
                Return "Danish"
            Case "413"
                Return "Dutch_Standard"
            Case "813"
                Return "Dutch_Belgian"
            Case "409"
                Return "English_United_States"
            Case "809"
                Return "English_United_Kingdom"
            Case "0c09"
                Return "English_Australian"
            Case "1009"
                Return "English_Canadian"
            Case "1409"
                Return "English_New_Zealand"
            Case "1809"
                Return "English_Irish"
            Case "1c09"
                Return "English_South_Africa"
            Case "2009"
                Return "English_Jamaica"
            Case "2409"
                Return "English_Caribbean"
            Case "2809"
                Return "English_Belize"
            Case "2c09"
                Return "English_Trinidad"
            Case "3009"
                Return "English_Zimbabwe"
            Case "3409"
                Return "English_Philippines"
            Case "425"
                Return "Estonian"
            Case "438"
                Return "Faeroese"
            Case "429"
                Return "Farsi"
            Case "040b"
                Return "Finnish"
            Case "040c"
                Return "French_Standard"
            Case "080c"
                Return "French_Belgian"
            Case "0c0c"
                Return "French_Canadian"
            Case "100c"
                Return "French_Swiss"
            Case "140c"
                Return "French_Luxembourg"
            Case "180c"
                Return "French_Monaco"
            Case "437"
                Return "Georgian"
            Case "407"
                Return "German_Standard"
            Case "807"
                Return "German_Swiss"
            Case "0c07"
                Return "German_Austrian"
            Case "1007"
                Return "German_Luxembourg"
            Case "408"
                Return "Greek"
            Case "40D"
                Return "Hebrew"
            Case "439"
                Return "Hindi"
            Case "040e"
                Return "Hungarian"
            Case "040f"
                Return "Icelandic"
            Case "421"
                Return "Indonesian"
            Case "410"
                Return "Italian_Standard"
            Case "810"
                Return "Italian_Swiss"
            Case "411"
                Return "Japanese"
            Case "043f"
                Return "Kazakh"
            Case "457"
                Return "Konkani"
            Case "412"
                Return "Korean"
            Case "426"
                Return "Latvian"
            Case "427"
                Return "Lithuanian"
            Case "042f"
                Return "FYRO Macedonian"
            Case "043e"
                Return "Malay_Malaysia"
            Case "083e"
                Return "Malay_Brunei_Darussalam"
            Case "044e"
                Return "Marathi"
            Case "414"
                Return "Norwegian_Bokmal"
            Case "814"
                Return "Norwegian_Nynorsk"
            Case "415"
                Return "Polish"
            Case "416"
                Return "Portuguese_Brazilian"
            Case "816"
                Return "Portuguese_Standard"
            Case "418"
                Return "Romanian"
            Case "419"
                Return "Russian"
            Case "044f"
                Return "Sanskrit"
            Case "081a"
                Return "Serbian_Latin"
            Case "0c1a"
                Return "Serbian_Cyrillic"
            Case "041b"
                Return "Slovak"
            Case "424"
                Return "Slovenian"
            Case "040a"
                Return "Spanish_Traditional_Sort"
            Case "080a"
                Return "Spanish_Mexican"
            Case "0c0a"
                Return "Spanish_Modern_Sort"
            Case "100a"
                Return "Spanish_Guatemala"
            Case "140a"
                Return "Spanish_Costa_Rica"
            Case "180a"
                Return "Spanish_Panama"
            Case "1c0a"
                Return "Spanish_Dominican_Republic"
            Case "200a"
                Return "Spanish_Venezuela"
            Case "240a"
                Return "Spanish_Colombia"
            Case "280a"
                Return "Spanish_Peru"
            Case "2c0a"
                Return "Spanish_Argentina"
            Case "300a"
                Return "Spanish_Ecuador"
            Case "340a"
                Return "Spanish_Chile"
            Case "380a"
                Return "Spanish_Uruguay"
            Case "3c0a"
                Return "Spanish_Paraguay"
            Case "400a"
                Return "Spanish_Bolivia"
            Case "440a"
                Return "Spanish_El_Salvador"
            Case "480a"
                Return "Spanish_Honduras"
            Case "4c0a"
                Return "Spanish_Nicaragua"
            Case "500a"
                Return "Spanish_Puerto_Rico"
            Case "441"
                Return "Swahili"
            Case "041d"
                Return "Swedish"
            Case "081d"
                Return "Swedish_Finland"
            Case "449"
                Return "Tamil"
            Case "444"
                Return "Tatar"
            Case "041e"
                Return "Thai"
            Case "041f"
                Return "Turkish"
            Case "422"
                Return "Ukrainian"
            Case "420"
                Return "Urdu"
            Case "443"
                Return "Uzbek_Latin"
            Case "843"
                Return "Uzbek_Cyrillic"
            Case "042a"
                Return "Vietnamese"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Only writes a debug trace; bookmarks are not passed on to callers.
    ''' </summary>
    Private Sub Voice1_Bookmark(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Bookmark As String, ByVal BookmarkId As Integer) Handles Voice.Bookmark
        Debug.Print("Voice1_Bookmark")
    End Sub

    Public Event VoiceEnded()
    ''' <summary>
    ''' Raised when SAPI finishes a stream, including the one Convert writes to a file, so listeners
    ''' also hear VoiceEnded for file output.
    ''' </summary>
    Private Sub Voice1_EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Handles Voice.EndStream

        RaiseEvent VoiceEnded()
    End Sub
    Private Sub Voice1_Sentence(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer) Handles Voice.Sentence
        Debug.Print("Voice1_Sentence")
    End Sub
    Public Event VoiceStarted()
    Private Sub Voice1_StartStream1(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Handles Voice.StartStream
        RaiseEvent VoiceStarted()
        Debug.Print("Voice1_StartStream1")

    End Sub
    Public Event VoiceViseMe(ByVal viseID As Integer)
    ''' <summary>
    ''' Only the current viseme ID is forwarded; duration, next viseme and feature are dropped.
    ''' </summary>
    Private Sub Voice1_Viseme(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType) Handles Voice.Viseme
        RaiseEvent VoiceViseMe(CurrentVisemeId)
    End Sub
    Public Event VoiceChanged(ByVal T As ISpeechObjectToken)
    ''' <summary>
    ''' Logs the output format at the moment of the change, then forwards the new voice token.
    ''' </summary>
    Private Sub Voice1_VoiceChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As SpObjectToken) Handles Voice.VoiceChange


        Debug.Print(Me.Voice.AudioOutputStream.Format.Type.ToString())
        RaiseEvent VoiceChanged(VoiceObjectToken)
        Debug.Print("Voice1_VoiceChange")
    End Sub
    Public Event VoiceWordHighLight(ByVal P As Long, ByVal l As Long)
    ''' <summary>
    ''' CharacterPosition and Length refer to the text passed to Speak, so callers can highlight the
    ''' spoken word in that same string. When XML mode is on, the positions count the markup as
    ''' well.
    ''' </summary>
    Private Sub Voice1_Word(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer) Handles Voice.Word
        RaiseEvent VoiceWordHighLight(CharacterPosition, Length)
    End Sub


End Class
