Imports Newtonsoft.Json

''' <summary>
''' Holds one WebClient for sending requests, plus shared helpers that build and parse UTF-8
''' form-encoded "key=value&amp;key=value" strings.
''' </summary>
Public Class NAREST
    ''' <summary>
    ''' Every UploadData call on this instance uses this client, so its headers are cleared at the
    ''' start of each call.
    ''' </summary>
    Private wsc As New System.Net.WebClient

#Region "字符串编码格式转换"
    ''' <summary>
    ''' Uses UTF-8 percent-encoding, so "a b&amp;c" becomes "a+b%26c"; GetRstDec reverses it.
    ''' </summary>
    Public Shared Function GetParEnc(ByVal SourceString As String) As String
        Return System.Web.HttpUtility.UrlEncode(SourceString, System.Text.Encoding.UTF8)
    End Function

    Public Shared Function GetRstDec(ByVal SourceString As String) As String
        Return System.Web.HttpUtility.UrlDecode(SourceString, System.Text.Encoding.UTF8)
    End Function
#End Region


#Region "HASHTABLE转化为UTF8编码字符串"
    ''' <summary>
    ''' Pairs come out in Hashtable enumeration order, not insertion order. An empty table gives "",
    ''' and a Nothing value fails at ToString. Example: {"a"="x y"} gives "a=x+y&amp;", then "a=x+y"
    ''' after the trim below.
    ''' </summary>
    Public Shared Function GetDataStrByHashTable(ByVal Input As System.Collections.Hashtable) As String
        Dim reVstr As String = ""
        For Each kvp As DictionaryEntry In Input
            reVstr &= NAREST.GetParEnc(kvp.Key.ToString)
            reVstr &= "="
            reVstr &= NAREST.GetParEnc(kvp.Value.ToString)
            reVstr &= "&"
        Next
        ' Every pair adds a trailing "&", so the last one is removed here.
        If reVstr.EndsWith("&") Then
            reVstr = reVstr.Remove(reVstr.Length - 1)
        End If
        Return reVstr
    End Function
#End Region


#Region "UTF8编码字符串格式化为HashTable"
    ''' <summary>
    ''' Each "&amp;" piece must contain "="; otherwise keyValue(1) is out of range and the call
    ''' throws. A repeated key also throws at Add. For "a=b=c", only "a" and "b" are kept.
    ''' </summary>
    Public Shared Function GetHashTableByRstStr(ByVal SourceString As String) As System.Collections.Hashtable
        Dim re As New System.Collections.Hashtable
        Dim pairs As String() = SourceString.Split(New Char() {"&"c})
        For Each item As String In pairs
            Dim keyValue As String() = item.Split(New Char() {"="c})
            re.Add(NAREST.GetRstDec(keyValue(0)), NAREST.GetRstDec(keyValue(1)))
        Next
        Return re
    End Function
#End Region


#Region "HTTP访问请求"
    ''' <summary>
    ''' The numbers only matter to the Select in UploadData, which maps each one to an HTTP verb.
    ''' </summary>
    Public Enum MethodType As Integer
        HttpPOST = 1
        HttpGet = 2
        HttpPut = 3
        HttpDelete = 4
    End Enum

    Private Function GetRstStringDec(ByVal SourceBytes As Byte()) As String
        Return System.Text.Encoding.UTF8.GetString(SourceBytes)
    End Function

    Private Function GetParEncToBytes(ByVal SourceString As String) As Byte()
        Return System.Text.Encoding.UTF8.GetBytes(SourceString)
    End Function

    ''' <summary>
    ''' Encodes Data as a UTF-8 request body, sends it to Url with the chosen verb, and returns the
    ''' UTF-8 text of the response. WebClient throws on network errors and error statuses, so
    ''' callers must catch.
    ''' </summary>
    Public Function UploadData(ByVal Url As String, ByVal Data As String, ByVal Method As NAREST.MethodType) As String
        Me.wsc.Headers.Clear()

        Dim mt As String
        Dim parb As Byte() = Me.GetParEncToBytes(Data)

        Select Case Method
            Case NAREST.MethodType.HttpPOST
                mt = "POST"
                ' The form content type is set only for POST; the other verbs send the body with
                ' no Content-Type set here.
                Me.wsc.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            Case NAREST.MethodType.HttpGet
                mt = "GET"
                '这里的GET不可以用UploadData发起GET请求
            Case NAREST.MethodType.HttpPut
                mt = "PUT"
            Case NAREST.MethodType.HttpDelete
                mt = "DELETE"
            ' Any integer outside the enum falls back to GET.
            Case Else
                mt = "GET"
        End Select

        Return Me.GetRstStringDec(Me.wsc.UploadData(Url, mt, parb))
    End Function

#End Region


End Class

Public Class StringUtils
    ''' <summary>
    ''' Whitespace characters that mark word edges for abbreviation lookups and are trimmed from the
    ''' front of a returned sentence.
    ''' </summary>
    Private Shared DefaultWordSeps() As String = {" ", vbTab, vbLf, vbCr}
    ''' <summary>
    ''' Scans back from cursorPos to the nearest sentence separator and forward to the next one,
    ''' then returns the text between them. A "." between digits, or one ending a word in omitList,
    ''' does not end a sentence. Example with senSeps {"."}, omitList {"Dr."}: "Hi. Dr. Li" with
    ''' cursor 9 returns "Dr. Li" and sets cursorPos to 10.
    ''' </summary>
    Public Shared Function GetCursorSentence(ByRef cursorPos As Long, _
     ByVal text As String, ByVal omitList() As String, ByVal senSeps As String()) As String
        ' cursorPos may equal text.Length, meaning just after the last character.
        If cursorPos > text.Length Or cursorPos < 0 Then
            Throw New System.ArgumentOutOfRangeException("cursorPos")
        End If
        On Error Resume Next

        Dim stextLen As Integer = text.Length
        Dim StartPos As Long = 0
        Dim EndPos As Long = stextLen
        Dim i As Integer

        ' Each step looks at the character before i, so StartPos lands just after a separator. In
        ' the example, the dot at index 6 is skipped because its word is "Dr.", and the one at
        ' index 2 sets StartPos to 3.
        For i = CInt(cursorPos) To 0 Step -1
            If i = 0 Then StartPos = 0 : Exit For
            If StringUtils.IsInStrArray(text.Substring(i - 1, _
             1), senSeps) Then

                Select Case text.Substring(i - 1, 1)
                    Case "."
                        If StringUtils.IsNumberPoint(i - 1, text) Then
                            Continue For
                        Else
                            If omitList IsNot Nothing AndAlso _
                             StringUtils.IsInStrArray(StringUtils.GetCursorWord(i - 1, text, DefaultWordSeps), _
                             omitList) Then
                                Continue For
                            End If
                        End If
                End Select
                StartPos = i : Exit For
            End If
        Next

        ' Each step looks at the character at i, and EndPos is set past that separator so the
        ' separator stays in the sentence.
        For i = CInt(cursorPos) To stextLen
            If i = stextLen Then EndPos = stextLen : Exit For
            If StringUtils.IsInStrArray(text.Substring(i, 1), senSeps) Then
                Select Case text.Substring(i, 1)
                    Case "."
                        If StringUtils.IsNumberPoint(i, text) Then
                            Continue For
                        Else
                            If omitList IsNot Nothing AndAlso _
                              StringUtils.IsInStrArray(StringUtils.GetCursorWord(i, text, DefaultWordSeps), _
                              omitList) Then Continue For
                        End If
                End Select
                ' If everything from StartPos through this separator is separators, as in "..",
                ' there is no sentence text yet, so scanning goes on instead of returning only
                ' punctuation.
                Dim b As Boolean = True
                For j As Integer = CInt(StartPos) To i
                    If Not StringUtils.IsInStrArray(text.Substring(j, 1), senSeps) Then
                        b = False : Exit For
                    End If
                Next
                If b Then Continue For
                EndPos = i + 1 : Exit For
            End If
        Next

        ' Moves StartPos past leading whitespace; in the example, index 3 is a space, so it
        ' becomes 4.
        For i = CInt(StartPos) To CInt(EndPos)
            If i < stextLen Then
                If Not StringUtils.IsInStrArray(text.Substring(i, 1), DefaultWordSeps) Then
                    StartPos = i : Exit For
                End If
            End If
        Next


        ' Handing EndPos back lets the next call start on the following sentence.
        cursorPos = EndPos
        ' Returns Nothing when only whitespace lies between the bounds.
        If StartPos >= EndPos Then Return Nothing
        Return text.Substring(CInt(StartPos), CInt(EndPos - StartPos))
    End Function

    ''' <summary>
    ''' True only when pos is strictly inside the text and both neighbours are numeric, for example
    ''' index 1 of "3.14".
    ''' </summary>
    Private Shared Function IsNumberPoint(ByVal pos As Integer, ByVal text As String) As Boolean
        On Error Resume Next
        If pos > 0 And pos < (text.Length - 1) And text.Length > 2 Then
            If IsNumeric(text.Substring(pos - 1, 1)) And IsNumeric(text.Substring(pos + 1, 1)) Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Compares with VB "=", so an entry must match the whole item, not a prefix.
    ''' </summary>
    Public Shared Function IsInStrArray(ByVal item As String, ByVal list() As String) As Boolean
        On Error Resume Next
        For Each entry As String In list
            If item = entry Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The word runs from just after the nearest separator before cursorPos up to, but not
    ''' including, the first separator at or after it. If cursorPos sits on a separator that
    ''' directly follows another one, the result is "".
    ''' </summary>
    Public Shared Function GetCursorWord(ByVal cursorPos As Long, _
       ByVal text As String, ByVal sepList() As String) As String
        On Error Resume Next
        Dim StartPos As Integer, EndPos As Integer
        For i As Integer = CInt(cursorPos) To 0 Step -1
            If i = 0 Then StartPos = 0 : Exit For
            If StringUtils.IsInStrArray(text.Substring(i - 1, _
              1), sepList) Then StartPos = i : Exit For
        Next

        For j As Integer = CInt(cursorPos) To text.Length
            If j = text.Length Then EndPos = text.Length : Exit For
            If StringUtils.IsInStrArray(text.Substring(j, _
              1), sepList) Then EndPos = j : Exit For
        Next

        If StartPos < EndPos Then
            Return text.Substring(StartPos, EndPos - StartPos)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' True for "", for Nothing (VB compares Nothing equal to ""), and for text made only of
    ''' spaces, tabs, CR and LF.
    ''' </summary>
    Public Shared Function IsStringUnreadable(ByVal str As String) As Boolean
        On Error Resume Next
        If str = "" Then Return True
        Dim blanks() As String = {" ", vbLf, vbCr, vbTab}
        For i As Integer = 0 To Len(str) - 1
            If Not StringUtils.IsInStrArray(str.Substring(i, _
              1), blanks) Then Return False
        Next

        Return True
    End Function


End Class

''' <summary>
''' Sends form-encoded POSTs through one shared NAREST instance and reads the JSON replies into the
''' structures below.
''' </summary>
Friend Module WsVoiceSrv

    Private Const wsphpurl As String = "http://api.speechservice.example/v2/voice/"
    Private Const wsphpurl1 As String = "http://api.speechservice.example/v0/ws/"

    ''' <summary>
    ''' Every call in this module shares this one client and its header state.
    ''' </summary>
    Private ws As New NAREST

#Region "States"
    ''' <summary>
    ''' Json.NET fills these fields by matching the JSON property names to the field names.
    ''' </summary>
    Public Structure checkupdate
        Public success As String
        Public subversion As String
        Public address As String
    End Structure

    Public Structure voicel
        Public vindex As Integer
        Public vlang As String
        Public vlangc As String
        Public vname As String
        Public vkey As String
        Public vlock As Integer
    End Structure

    Public Structure voicelistresult
        Public rst As String
        Public listkey As String
        Public voicecount As Integer
        Public voicelist As voicel()
    End Structure

    Public Structure postaudiosuccessResult
        Public rst As String
    End Structure


#End Region

    ''' <summary>
    ''' Sends the user token when g_isactive is set, otherwise g_EMcode as recognkey. If the request
    ''' or the parse fails, the error is logged and the function ends without Return, so the caller
    ''' gets a default structure with Nothing fields and a zero voicecount.
    ''' </summary>
    Public Function getvoicelistbyphp() As voicelistresult
        Dim values As New Hashtable
        values.Add("requesttoken", g_requesttoken)
        If g_isactive Then
            values.Add("usertoken", g_usertoken)
        Else
            values.Add("recognkey", g_EMcode)
        End If
        values.Add("clientkey", "YOUR_CLIENT_KEY")
        Try
            Return JsonConvert.DeserializeObject(ws.UploadData(wsphpurl + "enumerate", NAREST.GetDataStrByHashTable(values), NAREST.MethodType.HttpPOST), GetType(voicelistresult))
        Catch ex As Exception
            Functions.WriteLog("WsVoiceSrv", "getvoicelistbyphp", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern against the second base URL; on failure it logs and returns a
    ''' structure whose three fields are all Nothing.
    ''' </summary>
    Public Function checkupdatebyphp(ByVal version As String, ByVal subversion As String) As checkupdate
        Dim values As New Hashtable
        values.Add("op", "checkupdate")
        values.Add("version", version)
        values.Add("subversion", subversion)
        Try
            Return JsonConvert.DeserializeObject( _
                   ws.UploadData(wsphpurl1 & "wscheckupdate.php", NAREST.GetDataStrByHashTable(values), _
                   NAREST.MethodType.HttpPOST), GetType(checkupdate))
        Catch ex As Exception
            Functions.WriteLog("WsVoiceSrv", "checkupdatebyphp", ex.Message)
        End Try
    End Function
End Module
