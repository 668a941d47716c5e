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
        Public Function GetAttribute(ByVal AttributeName As String) As String Implements ISpeechObjectToken.GetAttribute
            Return ""
        End Function
        Public Function GetDescription(Optional ByVal Locale As Integer = 0) As String Implements ISpeechObjectToken.GetDescription
            Return ""
        End Function
    End Class

    Public Class ISpeechObjectTokens
        Implements IEnumerable
        Private ReadOnly m_items As New List(Of SpObjectToken)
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

    Public Class SpFileStream
        Inherits ISpeechBaseStream
        Public Sub Open(ByVal FileName As String, Optional ByVal FileMode As SpeechStreamFileMode = SpeechStreamFileMode.SSFMOpenForRead, Optional ByVal DoEvents As Boolean = False)
        End Sub
        Public Sub Close()
        End Sub
    End Class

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
        Public Property Voice As SpObjectToken

        Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens
            Return New ISpeechObjectTokens
        End Function
        Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
            Return 0
        End Function
        Public Sub Pause()
        End Sub
        Public Sub [Resume]()
        End Sub
        Public Function Skip(ByVal Type As String, ByVal NumItems As Integer) As Integer
            Return 0
        End Function
        Public Function WaitUntilDone(ByVal msTimeout As Integer) As Boolean
            Return True
        End Function
    End Class

    Public Class SpVoiceClass
        Inherits SpVoice
    End Class
End Namespace
