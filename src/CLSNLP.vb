' Locates sentence, clause and paragraph ranges in a RichTextBox's text, paints the current
' range's background, and expands abbreviations in text from an editable word list. The range
' being worked on is kept in m_StartPos/m_EndPos (0-based offsets into rch.Text), and the last
' painted range is kept in m_LastStartPos/m_LastEndPos, so ClearHighlight has to run before
' PaintHighlight overwrites them. The word pairs live in PE.xml under SettingFilePath. The
' constructor loads them and SaveXml writes them back. CA.xml and SS.xml under AppPath are loaded
' lazily the first time SplitSenStr or GetEndPos needs them. GetReplaceStr chains SplitSenStr
' (which calls GetCursorSentence repeatedly) with InitReading (which calls GetPosInText) to give a
' sentence list and its expanded form.
Imports System
Imports System.Collections.Generic
Imports System.Web.Mail
Imports System.Xml
Imports System.Windows
Imports System.Windows.Forms.RichTextBox
Imports System.Diagnostics

''' <summary>
''' The constructor sets only the settings folder, so AppPath must be assigned before any call that
''' loads CA.xml or SS.xml, since those paths are built as AppPath &amp; "\CA.xml" and AppPath &amp;
''' "\SS.xml".
''' </summary>
Public Class CLSNLP
    Public ReadNum As Integer
    Public g_ReplaceOffset As Integer
    ''' <summary>
    ''' Filled by GetPosInText when InitReading runs: one entry per whole-word match of a source
    ''' word, sorted by ascending Position.
    ''' </summary>
    Public pos() As PosInfo = Nothing
    ''' <summary>
    ''' Parallel to pos. Entry i gives the 1-based start (Dpos) and length (Lg) of the i-th
    ''' replacement inside the string InitReading returns.
    ''' </summary>
    Public PosD() As PosDinfo
    Public Structure PosDinfo
        Public Dpos As Integer
        Public Lg As Integer
    End Structure
    ''' <summary>
    ''' One entry per child node of CA.xml. GetEndPos skips characters whose word is listed here,
    ''' and SplitSenStr puts these entries at the front of its omit list.
    ''' </summary>
    Private WordCommonAbb() As String
    ''' <summary>
    ''' Loaded from SS.xml. Each entry is compared with a single character taken by Substring(i, 1),
    ''' so only one-character entries can ever match.
    ''' </summary>
    Private SenSeparators() As String
    Public WordReplace() As WordPair
    ''' <summary>
    ''' SourceStrArray and ReplacedStrArray share indexes: GetReplaceStr stores sentence i in the
    ''' first and its InitReading expansion in the second.
    ''' </summary>
    Private SourceStrArray() As String
    Private ReplacedStrArray() As String
    ''' <summary>
    ''' Boundary offsets of the current text. The navigation functions rebuild this array from
    ''' rch.Text on every call, and append the text length when the last entry falls short of it, so
    ''' a position after the final boundary still finds an end.
    ''' </summary>
    Private g_Posinfo() As Integer
    Private g_Posinfo_total As Integer

    ''' <summary>
    ''' 0-based offsets of the current range. Most navigation functions return Mid(text, m_StartPos
    ''' + 1, m_EndPos - m_StartPos + 1), so the character at m_EndPos is included. nowStr and
    ''' PaintHighlight treat m_EndPos as exclusive.
    ''' </summary>
    Public m_StartPos As Long
    Public m_EndPos As Long
    ''' <summary>
    ''' Copied from m_StartPos/m_EndPos by PaintHighlight and read only by ClearHighlight, so they
    ''' always describe the range that was painted last.
    ''' </summary>
    Public m_LastStartPos As Long
    Public m_LastEndPos As Long

    ''' <summary>
    ''' Passed to Color.FromArgb(Integer), so each value is a packed ARGB number and the top byte is
    ''' alpha. For example, &amp;HFFFFFF00 gives opaque yellow.
    ''' </summary>
    Public g_nBackColor As Integer
    Public g_nHighlightColor As Integer
    Public Structure PosInfo
        ''' <summary>
        ''' 1-based, because it comes straight from InStr.
        ''' </summary>
        Public Position As Long
        Public AbbWord As WordPair
    End Structure
    Public Structure WordPair
        Public SourceWord As String
        Public ReplaceWord As String
        Public Category As String   ' dictionary name
    End Structure

    Private _MyDocument As String

    Private _AppPath As String

    Private _strReadBy As String

    ''' <summary>
    ''' Shared scratch fields. SaveXml, LoadWordCommonXml and LoadSenSepXml overwrite XmlDoc and
    ''' XmlMain, and LoadWordXml overwrites XmlMain, so none of them may keep a value across another
    ''' load or save.
    ''' </summary>
    Dim XmlDoc As XmlDocument
    Dim XmlMain As XmlElement
    Dim XmlNodeT As XmlNode
    Dim XmlNodeA As XmlNode
    Dim XmlNodeB As XmlNode
    Dim XmlNodeC As XmlNode

    ''' <summary>
    ''' Folder holding PE.xml. Code appends "\PE.xml" directly, so the value should not end with a
    ''' backslash.
    ''' </summary>
    Public Property SettingFilePath() As String
        Get
            Return _MyDocument
        End Get
        Set(ByVal Value As String)
            _MyDocument = Value
        End Set
    End Property

    ''' <summary>
    ''' Getsenorpar, ReadbyStr and strReadBy all share _strReadBy. The passage functions act on
    ''' "sentence" or "paragraph" only; with any other value they return Nothing or "".
    ''' </summary>
    Public Property Getsenorpar() As String
        Get
            Return _strReadBy
        End Get
        Set(ByVal Value As String)
            _strReadBy = Value
        End Set
    End Property

    ''' <summary>
    ''' Hands out and takes the array itself rather than a copy, because arrays are reference types.
    ''' Edits a caller makes to its elements are what SaveXml later writes and what InitReading
    ''' matches against.
    ''' </summary>
    Public Property Getwordreplace() As WordPair()
        Get
            Return WordReplace
        End Get
        Set(ByVal Value As WordPair())
            WordReplace = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the Long field as Integer. The positions stored here come from Integer string
    ''' offsets, so the narrowing keeps their values.
    ''' </summary>
    Public Property startpos() As Integer
        Get
            Return m_StartPos
        End Get
        Set(ByVal Value As Integer)
            m_StartPos = Value
        End Set
    End Property

    Public Property laststartpos() As Integer
        Get
            Return m_LastStartPos
        End Get
        Set(ByVal Value As Integer)
            m_LastStartPos = Value
        End Set
    End Property

    Public Property lastendpos() As Integer
        Get
            Return m_LastEndPos
        End Get
        Set(ByVal Value As Integer)
            m_LastEndPos = Value
        End Set
    End Property
    ''' <summary>
    ''' With "Backward", nPos becomes the start and the first boundary above nPos becomes the end.
    ''' With "Forward", the text left of nPos is scanned for the sentence that ends before it. With
    ''' writeColor the range goes into m_StartPos/m_EndPos and is painted. Without writeColor,
    ''' locals carry the result and the fields keep their earlier values. The returned text excludes
    ''' the character at the end offset, and any other direction string gives "".
    ''' </summary>
    Public Function nowStr(ByVal rch As RichTextBox, ByVal nPos As Integer, Optional ByVal Forward_or_Backward As String = "Backward", Optional ByVal writeColor As Boolean = True) As String
        ' With Resume Next, a failing Substring or index skips to the following statement, so a
        ' failed step leaves whatever values the fields and locals already had.
        On Error Resume Next
        If writeColor Then
            ' The old highlight is cleared before the new range is worked out, because ClearHighlight
            ' uses m_LastStartPos/m_LastEndPos and PaintHighlight overwrites them.
            ClearHighlight(rch)
        End If
        Dim i As Integer, j As Integer
        Dim strSentence As String
        Dim strtmpRead As String
        Dim LastlstReadStart As Integer
        Dim LastlstReadEnd As Integer
        Dim str As String
        Dim nLen As Integer
        str = rch.Text
        nLen = str.Length
        LastlstReadStart = 0

        LastlstReadEnd = 0

        g_Posinfo = Sd.SentencePositionDetect(str)
        g_Posinfo_total = g_Posinfo.Length - 1
        ' With no boundaries the whole text is one range. The function returns before anything is
        ' painted, and it returns "" when nPos is at or past the text end.
        If g_Posinfo.Length = 0 Then
            If writeColor Then
                m_EndPos = nLen
            Else
                LastlstReadEnd = nLen
            End If
            If nPos < nLen Then
                nowStr = str
            Else
                nowStr = ""
            End If
            Exit Function
        End If
        ' Example: length 50 and boundaries {12, 30} become {12, 30, 50}, so nPos 40 ends at 50
        ' instead of finding no end.
        If g_Posinfo(g_Posinfo.Length - 1) < str.Length Then

            ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
            g_Posinfo(g_Posinfo_total + 1) = str.Length
        End If
        If g_Posinfo.Length = 0 Then
            If writeColor Then
                m_EndPos = nLen
            Else
                LastlstReadEnd = nLen
            End If

        End If
        Select Case Forward_or_Backward
            Case "Backward"
                If writeColor Then
                    m_StartPos = nPos
                Else
                    LastlstReadStart = nPos
                End If

                ' The first boundary strictly greater than nPos is taken as the end. With {12, 30,
                ' 50} and nPos 12 the end is 30, not 12, so a caret sitting on a boundary reads
                ' the next range.
                For i = 0 To g_Posinfo.Length - 1

                    If nPos < g_Posinfo(i) Then
                        If writeColor Then
                            m_EndPos = g_Posinfo(i)
                        Else
                            LastlstReadEnd = g_Posinfo(i)
                        End If

                        Exit For
                    End If
                Next i
                If writeColor Then
                    ' The trimmed, line-break-free copy is used only to test whether the range is
                    ' blank. The text that is returned is cut later from the raw offsets.
                    strSentence = Trim(str.Substring(m_StartPos, m_EndPos - m_StartPos)).Replace(vbCr, "")
                    strSentence = strSentence.Replace(vbLf, "")
                Else
                    strSentence = Trim(str.Substring(LastlstReadStart, LastlstReadEnd - LastlstReadStart)).Replace(vbCr, "")
                    strSentence = strSentence.Replace(vbLf, "")
                End If


                ' A blank range, such as only spaces and line breaks between nPos and the
                ' boundary, moves one boundary pair on. With {12, 30, 50} and a blank 12..30, the
                ' range becomes 30..50. At the last boundary it ends at the text length.
                If Trim(strSentence) = "" Then
                    If writeColor Then
                        m_StartPos = g_Posinfo(i)
                    Else
                        LastlstReadStart = g_Posinfo(i)
                    End If
                    If (i < g_Posinfo.Length - 1) Then
                        If writeColor Then
                            m_EndPos = g_Posinfo(i + 1)
                        Else
                            LastlstReadEnd = g_Posinfo(i + 1)
                        End If
                    Else
                        If writeColor Then
                            m_EndPos = nLen
                        Else
                            LastlstReadEnd = nLen
                        End If
                    End If
                End If
            Case "Forward"
                ' Runs such as "?!" or "..." count once: a mark whose left neighbour is also a
                ' mark is passed over, so the end lands on the first mark of the run. Decimal
                ' points and listed abbreviations never end a sentence.
                ' Without writeColor the search still runs on m_StartPos/m_EndPos; their values
                ' are kept here and put back once the range is found.
                If Not writeColor Then
                    LastlstReadStart = m_StartPos
                    LastlstReadEnd = m_EndPos
                End If
                ' i is one past the character being tested (index i - 1), so the scan begins with
                ' the character just left of nPos and ends at offset 0.
                For i = nPos To 1 Step -1

                    If InStr(".!?", rch.Text.Substring(i - 1, 1)) Then
                        ' A mark at offset 0 has nothing before it, so the end is put at 0.
                        If i - 2 < 0 Then
                            'This is the first sentence in the book
                            m_EndPos = 0
                        Else
                            If InStr(".!?", rch.Text.Substring(i - 2, 1)) = 0 Then
                                'This is the first ".!?" in series
                                m_EndPos = i - 1
                            Else
                                'This is the 2nd, 3rd, ... ".!?" in series
                                'ignore them and continue
                                GoTo continuefor
                            End If
                        End If
                        Select Case rch.Text.Substring(i - 1, 1)
                            Case "."
                                If IsNumberPoint(i - 1, str) Then
                                    GoTo continuefor
                                Else
                                    If IsAbblist(i - 1, str) Then GoTo continuefor
                                End If

                            Case Else
                        End Select

                        ' Example: "Hi. Yes! Go" with nPos 11. The i scan stops at "!" (offset 7)
                        ' and sets m_EndPos = 7. The j scan finds "." at offset 2, so j = 3. The
                        ' gap " Yes" is readable. The k loop skips the space at 3 and sets
                        ' m_StartPos = 4. The result is "Yes", without its "!".
                        For j = m_EndPos To 1 Step -1
                            If InStr(".!?", rch.Text.Substring(j - 1, 1)) Then

                                Select Case rch.Text.Substring(j - 1, 1)
                                    Case "."
                                        If IsNumberPoint(j - 1, str) Then
                                            GoTo Continueforward2
                                        Else
                                            If IsAbblist(j - 1, str) Then GoTo Continueforward2
                                        End If

                                    Case Else
                                End Select

                                ' A gap of only whitespace between the two marks means there is no
                                ' sentence there. The search restarts from j to go one sentence
                                ' further left. Without writeColor, the caller's m_EndPos is put
                                ' back first, so the recursive call saves the same pair this call
                                ' saved.
                                If IsStringUnreadable(rch.Text.Substring(j, m_EndPos - j)) Then
                                    If Not writeColor Then m_EndPos = LastlstReadEnd
                                    Return nowStr(rch, j, "Forward", writeColor)
                                End If

                                ' k is a 0-based offset while Mid is 1-based, so Mid(str, k + 1,
                                ' 1) is the character at offset k. Spaces, double quotes and LF
                                ' before the first word are passed over.
                                For k = j To i
                                    Select Case Mid(str, k + 1, 1)
                                        Case " ", Chr(34), Chr(10)
                                            Continue For
                                        Case Else
                                            m_StartPos = k
                                            GoTo afterfirstfor
                                    End Select
                                Next k
                            End If
Continueforward2: Next j
                        ' No earlier unskipped mark exists, so the sentence begins at the start of
                        ' the text.
                        m_StartPos = 0
                        Exit For
continuefor:
                    End If
                Next i

            ' Returns "" without painting, even though ClearHighlight has already removed the old
            ' highlight.
            Case Else
                Return ""
        End Select
' Also reached when the Forward scan meets no mark at all. The fields then keep their earlier
' values, and that range is painted and returned.
afterfirstfor:
        If writeColor Then
            PaintHighlight(rch)
        ElseIf Forward_or_Backward = "Forward" Then
            ' The range found moves to LastlstReadStart/LastlstReadEnd and the kept values return.
            i = m_StartPos
            j = m_EndPos
            m_StartPos = LastlstReadStart
            m_EndPos = LastlstReadEnd
            LastlstReadStart = i
            LastlstReadEnd = j
        End If
        If writeColor Then
            ' Mid is 1-based, hence the + 1. The length m_EndPos - m_StartPos leaves out the
            ' character at m_EndPos.
            nowStr = Mid(rch.Text, m_StartPos + 1, m_EndPos - m_StartPos)
        Else
            ' LastlstReadEnd stays 0 when Backward found no end, and the result is then empty.
            If LastlstReadEnd = 0 Then
                nowStr = ""
            Else
                nowStr = Mid(rch.Text, LastlstReadStart + 1, LastlstReadEnd - LastlstReadStart)
            End If
        End If
    End Function

    ''' <summary>
    ''' The range is stored as the last highlight so the next ClearHighlight clears exactly it;
    ''' SelectionLength is set back to 0 so the caret stays at m_StartPos with nothing visibly
    ''' selected.
    ''' </summary>
    Public Sub PaintHighlight(ByVal rch As RichTextBox)
        On Error Resume Next
        g_isbackgroundcolor = True
        rch.SelectionStart = m_StartPos
        ' The painted length is m_EndPos - m_StartPos, so the character at m_EndPos is not
        ' coloured.
        rch.SelectionLength = m_EndPos - m_StartPos
        rch.SelectionBackColor = Color.FromArgb(g_nHighlightColor)
        m_LastStartPos = m_StartPos
        m_LastEndPos = m_EndPos
        rch.SelectionLength = 0
    End Sub
    ''' <summary>
    ''' Repaints the last painted range with g_nBackColor. Before the first PaintHighlight both
    ''' stored offsets are 0, so the length is 1 and only the character at offset 0 is repainted.
    ''' </summary>
    Public Sub ClearHighlight(ByVal rch As RichTextBox)
        On Error Resume Next
        g_isbackgroundcolor = True
        rch.SelectionStart = m_LastStartPos
        ' One extra character is repainted so ranges whose end character is included, as in
        ' NowPassage and NextSen, are fully cleared.
        rch.SelectionLength = m_LastEndPos - m_LastStartPos + 1
        If bIsTextChanged Then
            rch.SelectionBackColor = Color.FromArgb(g_nBackColor)
            rch.SelectionLength = 0
        Else
            rch.SelectionBackColor = Color.FromArgb(g_nBackColor)
            rch.SelectionLength = 0
        End If
    End Sub
    Public Property HighlightColor() As Integer
        Get
            Return g_nHighlightColor
        End Get
        Set(ByVal Value As Integer)
            g_nHighlightColor = Value
        End Set
    End Property
    Public Property BackColor() As Integer
        Get
            Return g_nBackColor
        End Get
        Set(ByVal Value As Integer)
            g_nBackColor = Value
        End Set
    End Property
    Public Property endpos() As Integer
        Get
            Return m_EndPos
        End Get
        Set(ByVal Value As Integer)
            m_EndPos = Value
        End Set
    End Property
    Public Property ReadbyStr() As String
        Get
            Return _strReadBy
        End Get
        Set(ByVal Value As String)
            _strReadBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes WordReplace to PE.xml as a root "Xml" element with one child per pair, each holding
    ''' FindWord, ReplaceWord and Category in that order. LoadWordXml reads these by child index 0,
    ''' 1 and 2, so that order must not change. Nothing is written when WordReplace is Nothing.
    ''' </summary>
    Public Sub SaveXml()
        If (Not Me.WordReplace Is Nothing) Then
            ' Kill deletes the old file first. It raises an error when no such file exists, and
            ' with no handler here SaveXml then stops without writing.
            Kill(_MyDocument + "\PE.xml")

            XmlDoc = New XmlDocument()
            XmlMain = XmlDoc.CreateElement("Xml")

            Dim i As Integer
            For i = 0 To UBound(WordReplace)

                ' The element names W0, W1, ... are not read back. The loaders go by position
                ' only.
                XmlNodeT = XmlDoc.CreateNode(XmlNodeType.Element, "", "W" & i, "")
                XmlNodeA = XmlDoc.CreateNode(XmlNodeType.Element, "", "FindWord", "")
                XmlNodeA.InnerText = WordReplace(i).SourceWord
                XmlNodeB = XmlDoc.CreateNode(XmlNodeType.Element, "", "ReplaceWord", "")
                XmlNodeB.InnerText = WordReplace(i).ReplaceWord
                XmlNodeC = XmlDoc.CreateNode(XmlNodeType.Element, "", "Category", "")
                XmlNodeC.InnerText = WordReplace(i).Category
                XmlNodeT.AppendChild(XmlNodeA)
                XmlNodeT.AppendChild(XmlNodeB)
                XmlNodeT.AppendChild(XmlNodeC)
                XmlMain.AppendChild(XmlNodeT)
                XmlNodeT = Nothing
                XmlNodeA = Nothing
                XmlNodeB = Nothing
                XmlNodeC = Nothing
            Next
            XmlDoc.AppendChild(XmlMain)
            XmlDoc.Save(_MyDocument + "\PE.xml")
            ' Lets the form process pending window messages after the file is written.
            Application.DoEvents()

            XmlDoc = Nothing
            XmlMain = Nothing
        End If

    End Sub
    Public Property AppPath() As String
        Get
            Return _AppPath
        End Get
        Set(ByVal Value As String)
            _AppPath = Value
        End Set
    End Property
    Public Property strReadBy() As String
        Get
            Return _strReadBy
        End Get
        Set(ByVal Value As String)
            _strReadBy = Value
        End Set
    End Property
    ''
    '' inner functions
    ''
    Public Function SplitSenStr(ByVal StrSen As String) As String()
        On Error Resume Next
        If WordReplace Is Nothing Then
            LoadWordXml()
        End If

        If WordCommonAbb Is Nothing Then
            LoadWordCommonXml()
        End If

        If SenSeparators Is Nothing Then
            LoadSenSepXml()
        End If
        Dim sentenceCount As Long
        Dim CurrSenPos As Long, Num As Long
        Dim cursorSen As String
        Dim sentenceList() As String

        ' The omit list is every CA.xml entry followed by every source word from PE.xml. With 3 CA
        ' entries and 2 pairs, indexes 0 to 2 hold the CA entries and 3 to 4 hold the source
        ' words.
        Dim omtlen As Integer = WordCommonAbb.Length
        Dim omitList() As String = WordCommonAbb.Clone()
        Dim i As Integer

        For i = 0 To WordReplace.Length - 1
            ReDim Preserve omitList(omtlen + i)
            omitList(omtlen + i) = WordReplace(i).SourceWord
        Next i

        sentenceList = Nothing
        ' CurrSenPos starts at 0 and is moved to each sentence end by GetCursorSentence; the loop
        ' stops at the text end, on a Nothing sentence or at -1. sentenceCount counts the sentences
        ' found.
        While True
            cursorSen = GetCursorSentence(CurrSenPos, StrSen, omitList, SenSeparators)
            If cursorSen IsNot Nothing Then
                ReDim Preserve sentenceList(sentenceCount)
                sentenceList(sentenceCount) = cursorSen
                sentenceCount += 1
                ' Example, with SS.xml listing "." and "!": "Hi!! Ok." gives "Hi!" and moves
                ' CurrSenPos to 3. It then gives "! Ok." and CurrSenPos becomes 8, the length, so
                ' the loop stops.
                If CurrSenPos = StrSen.Length Then Exit While

            Else
                Exit While

            End If
            If CurrSenPos = -1 Then Exit While
        End While
        SplitSenStr = sentenceList
    End Function
    ''' <summary>
    ''' After a successful split, ReplacedStrArray(i) holds the InitReading form of
    ''' SourceStrArray(i). Both are fields, and callers read them after this call.
    ''' </summary>
    Public Sub GetReplaceStr(ByVal txtStr As String)
        On Error Resume Next
        Dim i As Integer

        Dim RttxtStr As String = txtStr
        SourceStrArray = SplitSenStr(txtStr)
        For i = 0 To UBound(SourceStrArray)
            ReDim Preserve ReplacedStrArray(i)
            ReplacedStrArray(i) = InitReading(SourceStrArray(i))
        Next i

    End Sub

    ''' <summary>
    ''' Maps each start offset in pos to GetEndPos. Nothing gives Nothing and an empty array gives
    ''' an empty copy. pos is ByRef but is only read.
    ''' </summary>
    Public Function GetEndPosList(ByVal text As String, ByRef pos() As Long) As Long()
        On Error Resume Next
        If pos Is Nothing Then

            Return Nothing

        End If

        If pos.Length = 0 Then

            Return pos.Clone
        End If

        Dim endPosList() As Long = Nothing, i As Integer

        For i = 0 To pos.Length - 1
            ReDim Preserve endPosList(i)
            endPosList(i) = GetEndPos(text, pos(i))
        Next i

        Return endPosList
    End Function
    ''' <summary>
    ''' Returns the offset just past the first separator at or after pos: comma, period, !, ?, their
    ''' full-width forms, or LF. Characters whose surrounding word is listed in CA.xml are skipped.
    ''' Example: if CA.xml lists "Mr.", then "Mr. Smith, hi" from 0 skips offsets 0 to 3 and returns
    ''' 10, one past the comma. A pos at or past the end returns the text length.
    ''' </summary>
    Public Function GetEndPos(ByVal text As String, ByVal pos As Long) As Long
        On Error Resume Next
        If WordCommonAbb Is Nothing Then
            LoadWordCommonXml()
        End If

        Dim senSep() As String = {",", ".", "!", "?", "，", "。", "！", "？", ChrW(10)}
        Dim nextWordSepList() As String = {" ", ChrW(9), ChrW(10), ChrW(13)}

        Dim i As Integer, cursorWord As String, sentenceEndPos As Long, retu As Long

        If pos >= text.Length Then

            Return text.Length

        End If

        For i = pos To text.Length - 1
            If i >= text.Length Then

                Return retu = text.Length

            End If

            ' The word is cut at space, tab, LF or CR. A period inside "Mr." and the space right
            ' after it both yield the word "Mr.", so neither ends the search.
            cursorWord = GetCursorWord(i, text, nextWordSepList)
            If IsInStrArray(cursorWord, WordCommonAbb) Then Continue For
            If IsInStrArray(text.Substring(i, 1), senSep) Then Return i + 1
        Next i


    End Function
    ''' <summary>
    ''' Finds the sentence around cursorPos and moves cursorPos, which is ByRef, to that sentence's
    ''' end. SplitSenStr depends on this to advance. The end is exclusive and lies one past the
    ''' separator, so the separator stays in the sentence.
    ''' </summary>
    Public Function GetCursorSentence(ByRef cursorPos As Long, ByVal text As String, ByVal omitList() As String, _
                                      ByVal senSeps() As String) As String

        On Error Resume Next
        If cursorPos > text.Length Or cursorPos < 0 Then

            Throw New ArgumentOutOfRangeException("cursorPos")

        End If

        Dim sepList() As String = {ChrW(32), ChrW(9), ChrW(10), ChrW(13)}
        Dim lenStr As Integer = text.Length, currStartPos As Long = 0
        Dim currEndPos As Long = lenStr, i As Integer
        Dim sentenceStartPos As Integer
        Dim isInSentenceSeps As Boolean
        Dim j As Integer


        ' Walks left to the nearest separator that is neither a decimal point nor inside an
        ' omitted word. The sentence starts just after it, or at 0 when none is found.
        For i = cursorPos To 0 Step -1

            If i = 0 Then

                currStartPos = 0

                Exit For

            End If

            ' A period is skipped when digits stand on both sides or when its word is in omitList.
            ' Other separators always count.
            If IsInStrArray(text.Substring(i - 1, 1), senSeps) Then


                Select Case text.Substring(i - 1, 1)
                    Case "."
                        If IsNumberPoint(i - 1, text) Then
                            Continue For
                        Else
                            If omitList IsNot Nothing Then
                                If IsInStrArray(GetCursorWord(i - 1, text, sepList), omitList) Then Continue For
                            End If
                        End If

                    Case Else
                End Select

                currStartPos = i


                Exit For
            End If

        Next i


        For i = cursorPos To lenStr


            If i = lenStr Then

                currEndPos = lenStr

                Exit For

            End If

            ' Walks right to the first usable separator. The checks mirror the backward scan, but
            ' here the character at i itself is tested.
            If IsInStrArray(text.Substring(i, 1), senSeps) Then

                Select Case text.Substring(i, 1)
                    Case "."
                        If IsNumberPoint(i, text) Then
                            Continue For
                        Else
                            If omitList IsNot Nothing Then
                                If IsInStrArray(GetCursorWord(i, text, sepList), omitList) Then Continue For
                            End If
                        End If

                    Case Else
                End Select


                ' A separator counts only when something other than separators lies between the
                ' start and it. A run such as "!!" or "..." right after the previous end therefore
                ' does not produce an empty sentence, and is attached to the next one instead.
                isInSentenceSeps = True

                For j = currStartPos To i

                    If Not IsInStrArray(text.Substring(j, 1), senSeps) Then

                        isInSentenceSeps = False

                        Exit For

                    End If

                Next

                If isInSentenceSeps Then Continue For

                currEndPos = i + 1

                Exit For

            End If

        Next i


        ' Leading space, tab, LF and CR are dropped from the start. Quotes and other characters
        ' are kept.
        For i = currStartPos To currEndPos

            If i < lenStr Then

                If Not IsInStrArray(text.Substring(i, 1), sepList) Then

                    currStartPos = i

                    Exit For

                End If

            End If

        Next i

        ' cursorPos is moved even when Nothing is returned. SplitSenStr stops on Nothing anyway.
        cursorPos = currEndPos

        If currStartPos < currEndPos Then

            Return text.Substring(currStartPos, currEndPos - currStartPos)

        End If

        Return Nothing

    End Function

    '' ------------------------------------------------------------------------------------------------------------
    '' tools
    '' ------------------------------------------------------------------------------------------------------------

    Private Shared Function IsInStrArray(ByVal item As String, ByVal list() As String) As Boolean

        On Error Resume Next
        For Each keyword As String In list

            If item = keyword Then Return True

        Next keyword

        Return False

    End Function

    ''' <summary>
    ''' True only when the characters on both sides of pos are numeric, as in "3.5" with pos 1. pos
    ''' 0 and the last index always give False because one neighbour is missing.
    ''' </summary>
    Private Function IsNumberPoint(ByVal pos As Integer, ByVal text As String) As Boolean

        If pos > 0 And pos < text.Length - 1 Then

            If IsNumeric(text.Substring(pos - 1, 1)) And IsNumeric(text.Substring(pos + 1, 1)) Then Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns the run of non-separator characters around cursorPos. When cursorPos sits on a
    ''' separator, the word ends there, so "ab cd" at 2 gives "ab". It returns "" when the run is
    ''' empty.
    ''' </summary>
    Public Function GetCursorWord(ByVal cursorPos As Long, ByVal text As String, ByVal sepList() As String) As String

        On Error Resume Next
        Dim currStartPos As Integer, currEndPos As Integer, i As Integer

        For i = cursorPos To 0 Step -1
            If i = 0 Then

                currStartPos = 0

                Exit For

            End If

            If IsInStrArray(text.Substring(i - 1, 1), sepList) Then

                currStartPos = i

                Exit For

            End If

        Next i


        For i = cursorPos To text.Length

            If i = text.Length Then

                currEndPos = text.Length

                Exit For

            End If

            If IsInStrArray(text.Substring(i, 1), sepList) Then

                currEndPos = i

                Exit For

            End If

        Next i

        If currStartPos < currEndPos Then

            Return text.Substring(currStartPos, currEndPos - currStartPos)

        Else

            Return ""

        End If

    End Function

    ''' <summary>
    ''' CR and LF become spaces in the result, so line breaks read as word gaps. ReadNum and
    ''' g_ReplaceOffset are reset to 0 on every call.
    ''' </summary>
    Public Function InitReading(ByVal RtText As String) As String
        On Error Resume Next
        '' 1.2 version NLP
        Dim i As Integer
        Dim AfterConvertStr As String, AfterPosTextStr As String
        Dim lastEndPos As Integer = 1, CurrSpos As String  '缩写的位置

        ' pos is filled and sorted here. When WordReplace is Nothing, GetPosInText loads PE.xml
        ' into it through the ByRef argument.
        GetPosInText(RtText, WordReplace, pos)

        AfterPosTextStr = ""
        If Not pos Is Nothing Then
            ReDim PosD(UBound(pos))
            For i = 0 To UBound(pos)
                AfterConvertStr = Replace(RtText, pos(i).AbbWord.SourceWord, pos(i).AbbWord.ReplaceWord, pos(i).Position, 1)
                ' Copies the untouched text from lastEndPos up to the match, then appends the
                ' replacement. Example: "see Dr. Li" with "Dr." to "Doctor" gives Position 5, so
                ' "see " + "Doctor". lastEndPos becomes 8, PosD(0) = (5, 6), and the tail
                ' Mid(text, 8, 3) = " Li" yields "see Doctor Li".
                AfterPosTextStr = AfterPosTextStr & Mid(RtText, lastEndPos, pos(i).Position - lastEndPos) _
                                  & pos(i).AbbWord.ReplaceWord

                lastEndPos = pos(i).Position + Len(pos(i).AbbWord.SourceWord)
                ' Dpos is computed after appending, as the current length minus the replacement
                ' length plus 1, which is the replacement's 1-based start in the output.
                PosD(i).Dpos = Len(AfterPosTextStr) - Len(pos(i).AbbWord.ReplaceWord) + 1
                PosD(i).Lg = Len(pos(i).AbbWord.ReplaceWord)
            Next i
            AfterPosTextStr = AfterPosTextStr & Mid(RtText, lastEndPos, Len(RtText) - lastEndPos + 1)
            Debug.Print(AfterPosTextStr)

        Else
            AfterPosTextStr = RtText
            PosD = Nothing
        End If
        ReadNum = 0
        g_ReplaceOffset = 0
        Dim s As String

        ' CR and LF are swapped one for one with spaces, so the length and every PosD offset stay
        ' valid.
        s = Replace(AfterPosTextStr, vbCr, " ")
        s = Replace(s, vbLf, " ")

        Return s


    End Function

    ''' <summary>
    ''' Finds every whole-word occurrence of every source word, records its 1-based Position with
    ''' the pair, and sorts the list by Position. Blank text or an empty word list leaves posList
    ''' Nothing. Any exception is swallowed, leaving whatever was built so far. A list loaded here
    ''' from PE.xml gets no Category.
    ''' </summary>
    Public Sub GetPosInText(ByVal text As String, ByRef wordList As WordPair(), ByRef posList As PosInfo())

        Try
            posList = Nothing
            GC.Collect()
            Dim PN As Integer = 0, pos As Integer  '缩写的位置
            Dim curlev As Long()
            Dim l As Integer
            If text.Trim = "" Then Return
            If wordList Is Nothing Then
                Dim XmlLd As New XmlDocument
                Dim XmlMainL As XmlElement
                XmlLd.XmlResolver = Nothing
                XmlLd.Load(_MyDocument + "\PE.xml")
                XmlMainL = XmlLd.ChildNodes.Item(0)
                If XmlMainL.ChildNodes.Count = 0 Then
                    wordList = Nothing
                Else
                    For l = 0 To XmlMainL.ChildNodes.Count - 1
                        ReDim Preserve wordList(l)
                        wordList(l).SourceWord = XmlMainL.ChildNodes.Item(l).ChildNodes(0).InnerText
                        wordList(l).ReplaceWord = XmlMainL.ChildNodes.Item(l).ChildNodes(1).InnerText
                    Next
                End If
            End If

            If wordList Is Nothing Then
                posList = Nothing
                Exit Sub
            End If

            For Each we As WordPair In wordList
                pos = 1
                Do

                    ' InStr is 1-based and returns 0 when nothing more is found, which ends the
                    ' search for this word.
                    pos = InStr(pos, text, we.SourceWord)

                    If pos = 0 Then Exit Do

                    ' A match joined to letters or other characters outside the allowed
                    ' separators, like "Dr." inside "(Dr.", is rejected. The search resumes one
                    ' character later.
                    If Not IsAbbWordFinish(text, we.SourceWord, pos) Then
                        pos = pos + 1
                        Continue Do
                    End If
                    '' the for-each loop has already judged the abbreviation exists. NOTE HERE
                    If we.SourceWord.Length > 1 Then

                        If Mid(text, pos + 1, we.SourceWord.Length - 1) <> Mid(we.SourceWord, 2, we.SourceWord.Length - 1) Then
                            Continue Do
                        End If

                    End If

                    ReDim Preserve posList(PN)
                    posList(PN).Position = pos

                    posList(PN).AbbWord = we
                    PN = PN + 1
                    ' Advancing by one, not by the word length, lets overlapping occurrences of
                    ' the same word be found too.
                    pos = pos + 1

                Loop

            Next
            If Not posList Is Nothing Then
                ' Exchange sort: each slot i is swapped with any later slot holding a smaller
                ' Position, leaving the list in ascending order. Only Position, SourceWord and
                ' ReplaceWord are exchanged.
                For i As Integer = 0 To posList.Length - 2
                    For j As Integer = i To posList.Length - 1
                        If posList(i).Position > posList(j).Position Then
                            Dim tmppos As PosInfo
                            tmppos.AbbWord = New WordPair
                            tmppos.Position = posList(i).Position
                            tmppos.AbbWord.SourceWord = posList(i).AbbWord.SourceWord
                            tmppos.AbbWord.ReplaceWord = posList(i).AbbWord.ReplaceWord

                            posList(i).Position = posList(j).Position
                            posList(i).AbbWord.SourceWord = posList(j).AbbWord.SourceWord
                            posList(i).AbbWord.ReplaceWord = posList(j).AbbWord.ReplaceWord

                            posList(j).Position = tmppos.Position
                            posList(j).AbbWord.SourceWord = tmppos.AbbWord.SourceWord
                            posList(j).AbbWord.ReplaceWord = tmppos.AbbWord.ReplaceWord
                        End If
                    Next

                Next
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''judge whether the abbreviation appears paired with full stop, white space, line feed
    Private Function IsAbbWordFinish(ByVal text As String, ByVal word As String, ByVal pos As Long) As Boolean

        ' The character before the match must be space, tab, LF, CR, ?, !, ;, : or a comma. The
        ' character after it may also be a period. The start or end of the text counts as a
        ' boundary.
        On Error Resume Next
        Dim pauseSepList As String() = {" ", ChrW(9), ChrW(10), ChrW(13), "?", "!", ";", ":", ","}
        Dim prevSepList As String() = CType(pauseSepList.Clone(), String())
        Dim nextSepList As String() = CType(pauseSepList.Clone(), String())

        ' Only the list for the following character gets the extra ".", so "etc" matches in "etc."
        ' but not in "x.etc".
        ReDim Preserve nextSepList(nextSepList.Length)
        nextSepList(nextSepList.Length - 1) = "."
        Dim i As Integer, j As Integer

        If pos > 1 Then

            For i = 0 To prevSepList.Length - 1

                If Mid(text, pos - 1, 1) = prevSepList(i) Then Exit For

            Next

            ' Exit For leaves i below the length. A full pass with no match leaves i equal to the
            ' length, which means the previous character is not a separator.
            If i = prevSepList.Length Then Return False

        End If

        If pos + word.Length - 1 < text.Length Then

            For j = 0 To nextSepList.Length - 1

                If Mid(text, pos + word.Length, 1) = nextSepList(j) Then Exit For

            Next

            If j = nextSepList.Length Then Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' Reads the sentence or paragraph at Pos according to _strReadBy. m_StartPos is set to Pos and
    ''' m_EndPos to the end, and the character at m_EndPos is included. Example in paragraph mode:
    ''' "ab" &amp; vbLf &amp; "cd" with Pos 0 sets m_EndPos 2 and returns "ab" plus the LF.
    ''' </summary>
    Public Function NowPassage(ByVal rch As RichTextBox, ByVal Pos As Long) As String
        If Pos > rch.TextLength Or Pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")

        End If


        If m_StartPos <> rch.SelectionStart Then
            m_StartPos = 0
        End If
        Dim nLen As Integer, nPos As Integer, str As String, strSentence As String
        str = rch.Text
        nLen = str.Length
        m_StartPos = Pos

        g_Posinfo = Sd.SentencePositionDetect(str)
        Dim ParaInfo() As String = Sd.SentenceDetect(str)

        g_Posinfo_total = g_Posinfo.Length - 1
        ' With no boundaries and not in paragraph mode, everything from Pos to the end is
        ' returned.
        If g_Posinfo.Length = 0 And _strReadBy <> "paragraph" Then
            m_EndPos = nLen
            NowPassage = Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
            Exit Function
        End If
        ' OrElse stops the index from being evaluated on an empty array. An empty list receives
        ' the text length as its only boundary.
        If g_Posinfo.Length = 0 OrElse g_Posinfo(g_Posinfo.Length - 1) < str.Length Then

            ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
            g_Posinfo(g_Posinfo_total + 1) = str.Length
        End If
        If g_Posinfo.Length = 0 Then
            m_EndPos = nLen

        End If

        Dim i As Integer

        Dim j As Integer
        Select Case _strReadBy
            Case "sentence"
                For i = 0 To g_Posinfo.Length - 1
                    If Pos < g_Posinfo(i) Then
                        ' The end is the offset just before the boundary, and Mid includes it.
                        ' With {12, 30} and Pos 5, the result is Mid(str, 6, 7), covering offsets
                        ' 5 to 11.
                        m_EndPos = g_Posinfo(i) - 1

                        Exit For
                    End If
                Next i
                strSentence = Trim(str.Substring(m_StartPos, m_EndPos - m_StartPos)).Replace(vbCr, "")
                strSentence = strSentence.Replace(vbLf, "")


                ' A blank range moves to the next boundary pair, with the same -1 end rule, or to
                ' the text length after the last boundary.
                If Trim(strSentence) = "" Then
                    m_StartPos = g_Posinfo(i)
                    If (i < g_Posinfo.Length - 1) Then
                        m_EndPos = g_Posinfo(i + 1) - 1
                    Else
                        m_EndPos = nLen
                    End If
                End If
                NowPassage = Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)

            Case "paragraph"
                ' The paragraph runs from Pos to the first LF at or after Pos, including that LF,
                ' or to the end of the text.
                For j = Pos To nLen
                    If j = nLen Then

                        m_EndPos = nLen
                        GoTo parend
                    End If
                    If str.Substring(j, 1) = vbLf Then
                        m_EndPos = j
                        GoTo parend
                    End If
                Next j
parend:
                NowPassage = Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)

            ' Any other mode returns Nothing, with m_StartPos already moved to Pos.
            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Reads the range before Pos. With the flag at 0 it follows _strReadBy. Otherwise it always
    ''' works from sentence boundaries and uses different end and start rules. It returns "" when
    ''' the caret is at 0 in the first mode.
    ''' </summary>
    Public Function PrevPassage(ByVal rch As RichTextBox, ByVal Pos As Long) As String
        If Pos > rch.TextLength Or Pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")

        End If

        Dim i As Integer, nPos As Integer, str As String, strSentence As String
        If g_VoiceReaderflag = 0 Then
            If m_StartPos <> rch.SelectionStart Then
                m_StartPos = 0
            End If


            If rch.SelectionStart = 0 Then
                Return ""
            End If


            str = rch.Text

            ' '' to find the paragraph end 
            g_Posinfo = Sd.SentencePositionDetect(str)
            g_Posinfo_total = g_Posinfo.Length - 1
            If g_Posinfo.Length = 0 OrElse g_Posinfo(g_Posinfo.Length - 1) < str.Length Then

                ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
                g_Posinfo(g_Posinfo_total + 1) = str.Length
            End If
            Try
                Select Case _strReadBy
                    Case "sentence"
                        If g_Posinfo.Length = 0 Then

                            m_StartPos = 0
                            Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                        End If
                        ' Picks the first boundary above Pos, or the last one. The previous range
                        ' ends one before the boundary below it. With {12, 30, 50} and Pos 35,
                        ' m_EndPos is 29.
                        For i = 0 To g_Posinfo.Length - 1
                            If Pos < g_Posinfo(i) Or i = g_Posinfo.Length - 1 Then
                                ' When Pos lies before the first boundary, the range starts at 0
                                ' and m_EndPos keeps whatever value it had before this call.
                                If i = 0 Then
                                    m_StartPos = 0
                                    Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                                Else
                                    m_EndPos = g_Posinfo(i - 1) - 1
                                End If
                                Exit For
                            End If
                        Next

                        ' The start is the largest boundary below m_EndPos, or 0. In the Pos 35
                        ' example this gives 12, and the result covers offsets 12 to 29.
                        For i = g_Posinfo.Length - 1 To 0 Step -1

                            If m_EndPos > g_Posinfo(i) Then
                                m_StartPos = g_Posinfo(i)
                                Exit For
                            Else
                                m_StartPos = 0
                            End If
                        Next

                        Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)

                    Case "paragraph"
                        ' Scans left for an LF whose left neighbour is not another LF, so blank
                        ' lines are stepped over. That LF is the end of the previous paragraph.
                        ' Example: "ab" & vbLf & "cd" & vbLf & "ef" with Pos 8 sets m_EndPos to 5
                        ' and returns "cd" plus its LF.
                        For i = Pos To 1 Step -1
                            If str.Substring(i - 1, 1) = vbLf Then
                                If (i - 2 < 0) Then
                                    m_EndPos = 0
                                ElseIf str.Substring(i - 2, 1) <> vbLf Then
                                    m_EndPos = i - 1
                                Else
                                    GoTo next1
                                End If

                                For nPos = m_EndPos To 1 Step -1
                                    If str.Substring(nPos - 1, 1) = vbLf Then
                                        ' Only whitespace between the two LFs means an empty
                                        ' paragraph, so the search restarts from the earlier LF.
                                        If IsStringUnreadable(rch.Text.Substring(nPos, m_EndPos - nPos)) Then
                                            Return PrevPassage(rch, nPos)
                                        End If

                                        For j = nPos To i
                                            If Not str.Substring(j, 1) = " " And Not str.Substring(j, 1) = Chr(34) And Not str.Substring(j, 1) = Chr(10) Then
                                                m_StartPos = j
                                                Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)

                                            End If
                                        Next j

                                    End If
                                Next nPos
                                ' No earlier LF exists, so the paragraph starts at the beginning
                                ' of the text.
                                m_StartPos = 0
                                Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                            End If
next1:

                        Next i

                End Select


            Catch ex As Exception
            End Try
            ' Reached when no LF stands left of Pos, when an exception was caught, or for an
            ' unknown mode.
            Return ""
        Else
            Try
                If m_StartPos <> rch.SelectionStart Then
                    m_StartPos = 0
                End If


                If rch.SelectionStart = 0 Then

                End If


                str = rch.Text
                ' '' to find the paragraph end 
                g_Posinfo = Sd.SentencePositionDetect(str)
                g_Posinfo_total = g_Posinfo.Length - 1
                If g_Posinfo(g_Posinfo.Length - 1) < str.Length Then

                    ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
                    g_Posinfo(g_Posinfo_total + 1) = str.Length
                End If
                If g_Posinfo.Length = 0 Then

                    m_StartPos = 0

                End If


                ' Here the end is the boundary itself, not one before it. When Pos lies before the
                ' first boundary, i = 0 only zeroes the start and the loop goes on, so the end
                ' becomes the next boundary.
                For i = 0 To g_Posinfo.Length - 1
                    If Pos < g_Posinfo(i) Or i = g_Posinfo.Length - 1 Then
                        If i = 0 Then
                            m_StartPos = 0
                        Else
                            m_EndPos = g_Posinfo(i - 1)

                            Exit For
                        End If
                    End If
                Next i

                For i = g_Posinfo.Length - 1 To 0 Step -1

                    If m_EndPos > g_Posinfo(i) Then
                        m_StartPos = g_Posinfo(i)
                        Exit For
                    Else
                        m_StartPos = 0
                    End If
                Next
                ' A non-zero start is used as the 1-based Mid index without + 1, so the text
                ' begins one character before m_StartPos. With {12, 30, 50} and Pos 35 the result
                ' is Mid(text, 12, 19), which is offsets 11 to 29.
                If m_StartPos = 0 Then
                    Return Mid(rch.Text, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                Else
                    Return Mid(rch.Text, m_StartPos, m_EndPos - m_StartPos + 1)
                End If
            Catch ex As Exception
            End Try

        End If


    End Function

    ''' <summary>
    ''' Reads the range after Pos. With the flag at 0 it follows _strReadBy and returns "" at the
    ''' end of the text. Otherwise it uses sentence boundaries with the same start and end rules as
    ''' the second branch of PrevPassage.
    ''' </summary>
    Public Function NextPassage(ByVal rch As RichTextBox, ByVal Pos As Long) As String
        If Pos > rch.TextLength Or Pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")

        End If
        If m_StartPos <> rch.SelectionStart Then
            m_StartPos = 0
        End If


        If g_VoiceReaderflag = 0 Then

            If Pos = rch.TextLength Then
                Return ""
            End If

            Dim str As String = rch.Text, nLen As Integer = str.Length, i As Integer, nPos As Integer, strSentence As String, j As Integer

            g_Posinfo = Sd.SentencePositionDetect(str)
            g_Posinfo_total = g_Posinfo.Length - 1

            If g_Posinfo.Length = 0 OrElse g_Posinfo(g_Posinfo.Length - 1) < str.Length Then

                ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
                g_Posinfo(g_Posinfo_total + 1) = str.Length
            End If
            Try
                Select Case _strReadBy
                    Case "sentence"
                        If g_Posinfo.Length = 0 Then

                            m_EndPos = nLen

                            Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)

                        End If
                        ' The next sentence starts at the first boundary above Pos. Its end is one
                        ' before the following boundary. With {12, 30, 50} and Pos 5, the result
                        ' covers offsets 12 to 29.
                        For i = 0 To g_Posinfo.Length - 1
                            If Pos < g_Posinfo(i) Then

                                m_StartPos = g_Posinfo(i)

                                Exit For
                            End If
                        Next i


                        For i = 0 To g_Posinfo.Length - 1

                            If m_StartPos < g_Posinfo(i) Then
                                m_EndPos = g_Posinfo(i) - 1

                                Exit For
                            End If
                            ' This runs for every boundary not above the start, so when none lies
                            ' beyond it the end stays at the text length.
                            m_EndPos = nLen

                        Next
                        Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)




                    Case "paragraph"

                        ' Finds the first LF at or after Pos. The next paragraph starts at the
                        ' first character after it that is not a space, quote or LF, and ends at
                        ' the next LF (included) or the text end. An LF only at the final
                        ' character gives "".
                        For i = Pos To nLen - 1
                            If i = nLen - 1 Then
                                Return ""

                            End If
                            If str.Substring(i, 1) = vbLf Then
                                For nPos = i + 1 To nLen - 1
                                    If nPos >= nLen - 1 Then
                                        Return ""
                                    End If
                                    If Not str.Substring(nPos, 1) = " " And Not str.Substring(nPos, 1) = Chr(34) And Not str.Substring(nPos, 1) = Chr(10) Then
                                        m_StartPos = nPos

                                        Exit For
                                    End If
                                Next nPos

                                For j = m_StartPos + 1 To nLen
                                    If j = nLen Then
                                        m_EndPos = nLen
                                        Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                                    End If

                                    If str.Substring(j, 1) = vbLf Then
                                        m_EndPos = j
                                        Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                                    End If
                                Next j
                                m_EndPos = nLen
                                Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)


                            End If
                        Next i
                End Select
            Catch ex As Exception
            End Try
            Return ""
        Else
            Try
                If Pos = rch.TextLength Then

                End If


                Dim str As String = rch.Text
                Dim nLen As Integer, i As Integer
                nLen = str.Length
                g_Posinfo = Sd.SentencePositionDetect(str)
                g_Posinfo_total = g_Posinfo.Length - 1
                If g_Posinfo(g_Posinfo.Length - 1) < str.Length Then

                    ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
                    g_Posinfo(g_Posinfo_total + 1) = str.Length
                End If
                If g_Posinfo.Length = 0 Then

                    m_EndPos = nLen

                End If
                ' Same selection as the sentence mode above, but the end is the boundary itself.
                ' The returned text again begins one character early when the start is not 0: with
                ' {12, 30, 50} and Pos 5 it is Mid(text, 12, 19).
                For i = 0 To g_Posinfo.Length - 1
                    If Pos < g_Posinfo(i) Then

                        m_StartPos = g_Posinfo(i)

                        Exit For
                    End If
                Next i


                For i = 0 To g_Posinfo.Length - 1

                    If m_StartPos < g_Posinfo(i) Then

                        m_EndPos = g_Posinfo(i)

                        Exit For
                    End If
                    m_EndPos = nLen

                Next


                If m_StartPos = 0 Then
                    Return Mid(rch.Text, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                Else
                    Return Mid(rch.Text, m_StartPos, m_EndPos - m_StartPos + 1)
                End If
            Catch ex As Exception
            End Try
        End If

    End Function

    ''' <summary>
    ''' Reads the clause before Pos, with clause marks , . : ! ? ; and the same decimal and
    ''' abbreviation exceptions. Example: "a, bc; d" with Pos 8 finds ";" at 5 and then "," at 1,
    ''' and returns "bc;". When no mark stands before the found one, m_StartPos becomes 0 and "" is
    ''' returned.
    ''' </summary>
    Public Function PrevSen(ByVal rch As RichTextBox, ByVal Pos As Long) As String
        Dim nPos As Integer, i As Integer

        If Pos > rch.TextLength Or Pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")

        End If


        If m_StartPos <> rch.SelectionStart Then
            m_StartPos = 0
        End If


        If rch.SelectionStart = 0 Then
            Return ""
        End If


        Dim str As String = rch.Text, strSentence As String
        Try
            For nPos = Pos To 1 Step -1
                If InStr(",.:!?;", str.Substring(nPos - 1, 1)) Then
                    Select Case str.Substring(nPos - 1, 1)
                        Case "."
                            If IsNumberPoint(nPos - 1, str) Then
                                GoTo continue2

                            ElseIf IsAbblist(nPos - 1, str) Then
                                GoTo continue2
                            End If
                    End Select

                    ' m_EndPos is the mark's own offset, and Mid's + 1 length keeps the mark in
                    ' the result.
                    m_EndPos = nPos - 1

                    For i = m_EndPos To 1 Step -1
                        If InStr(",.:!?;", str.Substring(i - 1, 1)) Then
                            Select Case str.Substring(i - 1, 1)
                                Case "."
                                    If IsNumberPoint(i - 1, str) Then
                                        GoTo continue1

                                    ElseIf IsAbblist(i - 1, str) Then
                                        GoTo continue1
                                    End If
                            End Select

                            ' The start is the first character after the earlier mark that is not
                            ' a space, double quote or LF.
                            For j = i To nPos
                                If Not str.Substring(j, 1) = " " And Not str.Substring(j, 1) = Chr(34) And Not str.Substring(j, 1) = Chr(10) Then
                                    m_StartPos = j
                                    Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                                End If
next2:
                            Next j

                        End If
continue1:
                    Next i
                    m_StartPos = 0
                    Return ""
                End If
continue2:
            Next nPos
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Reads the clause after Pos. It finds the first mark at or after Pos, starts at the first
    ''' later character that is not a space, quote or LF, and ends at the next mark (included) or
    ''' the text end. Example: "a, bc; d" with Pos 0 returns "bc;".
    ''' </summary>
    Public Function NextSen(ByVal rch As RichTextBox, ByVal Pos As Long) As String
        If Pos > rch.TextLength Or Pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")

        End If

        If m_StartPos <> rch.SelectionStart Then
            m_StartPos = 0
        End If


        If Pos = rch.TextLength Then
            Return ""

        End If

        Dim str As String = rch.Text, nLen As Integer = str.Length, i As Integer, nPos As Integer, strSentence As String
        Try
            For nPos = Pos To nLen - 1
                ' Reaching the last character returns "", even when that character is a mark.
                If nPos = nLen - 1 Then
                    Return ""
                End If
                If InStr(",.:!?;", str.Substring(nPos, 1)) Then
                    Select Case str.Substring(nPos, 1)
                        Case "."
                            If IsNumberPoint(nPos, str) Then
                                GoTo continue2
                            ElseIf IsAbblist(nPos, str) Then
                                GoTo continue2
                            End If

                    End Select



                    For i = nPos + 1 To nLen - 1
                        ' "" also comes back when only spaces, quotes and LFs follow the mark up
                        ' to the last character.
                        If i >= nLen - 1 Then
                            Return ""

                        End If
                        If Not str.Substring(i, 1) = " " And Not str.Substring(i, 1) = Chr(34) And Not str.Substring(i, 1) = Chr(10) Then
                            m_StartPos = i

                            Exit For
                        End If
next3:
                    Next i

                    For i = m_StartPos + 1 To nLen
                        If i = nLen Then
                            m_EndPos = nLen
                            Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)

                        End If

                        If InStr(",.:!?;", str.Substring(i, 1)) Then
                            Select Case str.Substring(i, 1)
                                Case "."
                                    If IsNumberPoint(i, str) Then
                                        GoTo continue4
                                    ElseIf IsAbblist(i, str) Then
                                        GoTo continue4
                                    End If

                            End Select

                            m_EndPos = i
                            Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                        End If

continue4:
                    Next i
                    m_EndPos = nLen
                    Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)

                End If

continue2:
continue3:
            Next nPos
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Tells whether the period at pos belongs to a fixed abbreviation list. This list is separate
    ''' from CA.xml and PE.xml. Example: in "at 5 p.m. today", either period gives the word "p.m.",
    ''' so the result is True.
    ''' </summary>
    Public Function IsAbblist(ByVal pos As Integer, ByVal text As String) As Boolean

        On Error Resume Next
        Dim str As String
        Dim i As Integer
        Dim Abblist() As String = New String() {"Mr.", "Dr.", "a.m.", "p.m.", "A.M.", "P.M.", "A.D.", "B.C."}

        ' A period at offset 0 or at the last offset never counts, so "Mr." closing the text ends
        ' a sentence.
        If pos = 0 Or pos >= text.Length - 1 Then

            Return False

        End If

        ' A period right after a space cannot be part of a listed word, so the lookup is skipped.
        If (text.Substring(pos - 1, 1) = " ") Then Return False

        Dim nearestWord As String = GetNearestWord(pos, text)

        For Each Sa As String In Abblist
            If nearestWord = Sa Then
                Return True

            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' Reads the clause containing Pos. The start is just after the previous usable mark, moved
    ''' past spaces, quotes and LFs but no further than Pos. The end is the next mark at or after
    ''' Pos, included, or the text end. Example: "a, bc; d" with Pos 4 returns "bc;".
    ''' </summary>
    Public Function NowSen(ByVal rch As RichTextBox, ByVal Pos As Long) As String
        If Pos > rch.TextLength Or Pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")

        End If


        If m_StartPos <> rch.SelectionStart Then
            m_StartPos = 0
        End If


        Dim str As String = rch.Text, nLen As Integer = str.Length, i As Integer, nPos As Integer, strSentence As String
        Try
            For nPos = Pos To 0 Step -1
                If nPos = 0 Then
                    m_StartPos = 0
                    Exit For
                End If

                If InStr(",.:!?;", str.Substring(nPos - 1, 1)) Then
                    Select Case str.Substring(nPos - 1, 1)
                        Case "."
                            If IsNumberPoint(nPos - 1, str) Then
                                GoTo continue3
                            ElseIf IsAbblist(nPos - 1, str) Then
                                GoTo continue3
                            End If

                    End Select


                    m_StartPos = nPos


                    Exit For

                End If
continue3:
            Next nPos

            ' nPos is 0 only when the backward scan reached the text start. In that case no
            ' leading whitespace is skipped.
            If nPos <> 0 Then
                For i = m_StartPos To Pos

                    If i < nLen Then
                        If Not str.Substring(i, 1) = " " And Not str.Substring(i, 1) = Chr(34) And Not str.Substring(i, 1) = Chr(10) Then
                            m_StartPos = i
                            GoTo afterfor
                        End If
                    End If
                Next i
            End If
afterfor:


            For nPos = Pos To nLen
                If nPos = nLen Then
                    m_EndPos = nLen

                    GoTo noneexit
                End If
                If InStr(",.:!?;", str.Substring(nPos, 1)) Then

                    Select Case str.Substring(nPos, 1)
                        Case "."
                            If IsNumberPoint(nPos, str) Then
                                GoTo continue2

                            ElseIf IsAbblist(nPos, str) Then
                                GoTo continue2

                            End If

                    End Select

                    m_EndPos = nPos


                    GoTo noneexit

                End If
continue2:
            Next nPos
noneexit:
        Catch ex As Exception

        End Try
        ' If an exception was caught, the offsets set so far, including values from earlier calls,
        ' decide the returned text.
        Return Mid(str, m_StartPos + 1, m_EndPos - m_StartPos + 1)
    End Function

    ''' <summary>
    ''' The word starts after LF, space or tab and ends at one of these or CR. Nothing comes back
    ''' when pos sits on one of these with no word before it.
    ''' </summary>
    Private Function GetNearestWord(ByVal pos As Integer, ByVal text As String) As String

        On Error Resume Next
        Dim currStartPos As Integer, currEndPos As Integer, i As Integer


        For i = pos To 0 Step -1
            If i = 0 Then

                currStartPos = 0

                Exit For

            End If

            If text.Substring(i - 1, 1) = ChrW(10) Or text.Substring(i - 1, 1) = ChrW(32) Or text.Substring(i - 1, 1) = ChrW(9) Then
                currStartPos = i

                Exit For
            End If

        Next i


        For i = pos To text.Length

            If i = text.Length Then

                currEndPos = text.Length

                Exit For

            End If

            If text.Substring(i, 1) = ChrW(10) Or text.Substring(i, 1) = ChrW(13) Or text.Substring(i, 1) = ChrW(32) Or text.Substring(i, 1) = ChrW(9) Then
                currEndPos = i

                Exit For
            End If

        Next i

        If currStartPos < currEndPos Then

            Return text.Substring(currStartPos, currEndPos - currStartPos)

        Else

            Return Nothing

        End If

        Return ""

    End Function

    ''' <summary>
    ''' True for "" or for text made only of spaces, LF, CR and tabs, so " " &amp; vbCrLf is
    ''' unreadable and " a" is not. nowStr and PrevPassage use it to step past empty ranges.
    ''' </summary>
    Private Shared Function IsStringUnreadable(ByVal str As String) As Boolean

        On Error Resume Next
        If str = "" Then Return True

        Dim fullSepList() As String = {ChrW(32), ChrW(10), ChrW(13), ChrW(9)}
        Dim i As Integer

        For i = 0 To Len(str) - 1
            If IsInStrArray(str.Substring(i, 1), fullSepList) = False Then Return False
        Next i

        Return True

    End Function

    '' ------------------------------------------------------------------------------------------------------------
    '' XML spec save/read
    '' ------------------------------------------------------------------------------------------------------------

    Private Sub LoadWordXml()

        ' Reads PE.xml from the settings folder. Each child of the root is one pair: child 0 is
        ' the source word, child 1 the replacement, and child 2 the category. A root with no
        ' children sets WordReplace to Nothing. Clearing XmlResolver keeps the loader from
        ' fetching external resources named in the file.
        Dim XmlLd As New XmlDocument
        Dim l As Integer

        XmlLd.XmlResolver = Nothing
        XmlLd.Load(_MyDocument + "\PE.xml")
        XmlMain = XmlLd.ChildNodes.Item(0)
        If XmlMain.ChildNodes.Count = 0 Then
            Me.WordReplace = Nothing
        Else

            For l = 0 To XmlMain.ChildNodes.Count - 1

                ReDim Preserve WordReplace(l)
                WordReplace(l).SourceWord = XmlMain.ChildNodes.Item(l).ChildNodes(0).InnerText
                WordReplace(l).ReplaceWord = XmlMain.ChildNodes.Item(l).ChildNodes(1).InnerText
                ' XmlNodeList returns Nothing for an index past its end, so entries with only two
                ' children get the "Default" category.
                If XmlMain.ChildNodes.Item(l).ChildNodes(2) Is Nothing Then
                    WordReplace(l).Category = "Default"
                Else
                    WordReplace(l).Category = XmlMain.ChildNodes.Item(l).ChildNodes(2).InnerText
                End If
            Next l

        End If

    End Sub

    Private Sub LoadWordCommonXml()

        ' Each child of CA.xml's root gives one entry from its InnerText. A root with no children
        ' leaves WordCommonAbb Nothing, so the next call tries to load it again.
        XmlDoc = New XmlDocument
        XmlDoc.XmlResolver = Nothing
        XmlDoc.Load(_AppPath & "\CA.xml")
        XmlMain = XmlDoc.ChildNodes.Item(0)
        If XmlMain.ChildNodes.Count = 0 Then
            WordCommonAbb = Nothing
        Else

            For i As Integer = 0 To XmlMain.ChildNodes.Count - 1

                ReDim Preserve WordCommonAbb(i)
                WordCommonAbb(i) = XmlMain.ChildNodes.Item(i).InnerText

            Next

        End If

    End Sub

    Private Sub LoadSenSepXml()

        ' Same layout as CA.xml: one separator per child node of SS.xml's root, taken from its
        ' InnerText.
        XmlDoc = New XmlDocument
        XmlDoc.XmlResolver = Nothing
        XmlDoc.Load(_AppPath & "\SS.xml")
        XmlMain = XmlDoc.ChildNodes.Item(0)
        If XmlMain.ChildNodes.Count = 0 Then
            SenSeparators = Nothing
        Else

            For j As Integer = 0 To XmlMain.ChildNodes.Count - 1

                ReDim Preserve SenSeparators(j)
                SenSeparators(j) = XmlMain.ChildNodes.Item(j).InnerText

            Next

        End If

    End Sub

    Public Sub New(ByVal mydocument As String)

        _MyDocument = mydocument
        ' The word list is loaded at once. LoadWordXml has no error handler, so a missing or
        ' malformed PE.xml makes construction throw.
        LoadWordXml()

    End Sub

End Class
