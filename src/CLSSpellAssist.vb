' Loads two sorted word lists from binary dictionary files in the AppPath folder and turns them
' into paged word suggestions for a RichTextBox editor, shown in a ListView. LoadWordHelp must run
' after AppPath is set and before any lookup, because it fills the word arrays and the per-letter
' index ranges that both binary searches rely on. WordHelpUp and WordHelpDown fill each page from
' GetSpellWordHelper, first from the WordInfo.NTW list and then topping up from the WordInfos.NTW
' list, and AddTotalList shows at most ten numbered entries. During loading, WordInfos.NTW entries
' that also occur in WordInfo.NTW are flagged, so the top-up does not repeat them. GetWord and
' GetSubword each return the text between the caret and the nearest word delimiter before it.
Option Strict Off
Option Explicit On

Public Class CLSSpellAssist
	
	''' <summary>
	''' Per-letter index range into a sorted word array. The binary searches start with wordmin as
	''' the low end and wordmax as the high end, and the truncated midpoint never reaches wordmax,
	''' so the entry at wordmax is read only once the two ends meet.
	''' </summary>
	Public Structure WordNum
        Public wordmin As Long 'Single max ,min
        Public wordmax As Long
	End Structure
	
	''' <summary>
	''' GetSpellWordHelper lists only entries whose Flag is 0, and it neither counts nor shows
	''' entries with Flag 1; FindWordInType is what sets Flag to 1.
	''' </summary>
	Public Structure WordAd 'Added flag
		Dim word As word
        Dim Flag As Long '0: original word; 1: added word
	End Structure
	
	''' <summary>
	''' FileGet reads this record straight from the file, so its field order and types must match
	''' the file layout.
	''' </summary>
	Public Structure word 'single word's info
		Dim WordString As String 'Word string
		Dim WordLetter As String 'Word First Letter
	End Structure
	
    ''' <summary>
    ''' Header entry for one initial letter. WordNum is the letter's entry count and is summed to
    ''' size the word array, while StartNum and EndNum become the search range. EndNum is a String
    ''' that Option Strict Off converts to Long when it is copied.
    ''' </summary>
    Private Structure WordHeadInfo 'head Word info
        Public WordNum As Long
        Public WordLetter As String
        Public StartNum As Long '首字母开始位置
        Public EndNum As String '首字母结束位置
    End Structure

    ''' <summary>
    ''' The whole file header, read in one FileGet. The 26 fields are read in declaration order, a
    ''' to Z, and LoadWordHelp copies them to indexes 0 to 25 in that order, which matches
    ''' Asc(letter) - Asc("a").
    ''' </summary>
    Private Structure WordHeadTotal
        Dim a As WordHeadInfo
        Dim B As WordHeadInfo
        Dim C As WordHeadInfo
        Dim D As WordHeadInfo
        Dim E As WordHeadInfo
        Dim f As WordHeadInfo
        Dim G As WordHeadInfo
        Dim H As WordHeadInfo
        Dim i As WordHeadInfo
        Dim J As WordHeadInfo
        Dim k As WordHeadInfo
        Dim L As WordHeadInfo
        Dim M As WordHeadInfo
        Dim N As WordHeadInfo
        Dim O As WordHeadInfo
        Dim p As WordHeadInfo
        Dim Q As WordHeadInfo
        Dim r As WordHeadInfo
        Dim S As WordHeadInfo
        Dim T As WordHeadInfo
        Dim U As WordHeadInfo
        Dim V As WordHeadInfo
        Dim W As WordHeadInfo
        Dim x As WordHeadInfo
        Dim y As WordHeadInfo
        Dim Z As WordHeadInfo
    End Structure

    ''' <summary>
    ''' Folder of the two .NTW files; LoadWordHelp builds both paths from it, so it must be set
    ''' first.
    ''' </summary>
    Private _AppPath As String

    ''' <summary>
    ''' Header buffer shared by both loads: it holds the WordInfos.NTW header first and is then
    ''' overwritten by the WordInfo.NTW header.
    ''' </summary>
    Private WordFileH As WordHeadTotal
    ''' <summary>
    ''' Entries of WordInfos.NTW in file order, later copied into WordTotalAd.
    ''' </summary>
    Private WordTotal() As word
    ''' <summary>
    ''' Entries of WordInfo.NTW in file order, later copied into WordTotalAdBs.
    ''' </summary>
    Public WordTotalBs() As word
    ''' <summary>
    ''' Letter ranges into WordTotal and WordTotalAd, with index 0 for a.
    ''' </summary>
    Public g_WordN() As WordNum

    ''' <summary>
    ''' Letter ranges into WordTotalBs and WordTotalAdBs, with index 0 for a.
    ''' </summary>
    Public g_WordNBas() As WordNum
    ''' <summary>
    ''' Copy of WordTotal. Flag becomes 1 on entries whose word also appears in WordInfo.NTW, which
    ''' keeps them out of the top-up part of a page.
    ''' </summary>
    Public WordTotalAd() As WordAd 'Dictionary file and added word
    ''' <summary>
    ''' Copy of WordTotalBs; LoadWordHelp sets all of its flags to 0, so all of its matches are
    ''' listed.
    ''' </summary>
    Public WordTotalAdBs() As WordAd 'Dictionary file and added word

    Public Property AppPath As String
        Set(ByVal value As String)
            _AppPath = value
        End Set
        Get
            Return _AppPath
        End Get
    End Property

    'load wordinfo.ntw file
    Public Sub LoadWordHelp()
        Dim lngfind As Long
        Dim wordIdx As Integer
        Dim AllWordNum As Long

        ' A failure such as a missing file is skipped and execution goes on with the next
        ' statement, so the arrays may be left empty or only partly filled.
        On Error Resume Next
        ' File number 1 is hard-coded. It is closed before WordInfo.NTW opens under the same
        ' number, so the two reads must stay one after the other.
        FileOpen(1, _AppPath & "\WordInfos.NTW", OpenMode.Binary)
        FileGet(1, WordFileH)
        ' The 26 per-letter counts add up to the entry total. The entries follow the header
        ' directly and are read one record at a time from the current position.
        AllWordNum = WordFileH.a.WordNum + WordFileH.B.WordNum + WordFileH.C.WordNum + WordFileH.D.WordNum + WordFileH.E.WordNum + WordFileH.f.WordNum + WordFileH.G.WordNum + WordFileH.H.WordNum + WordFileH.i.WordNum + WordFileH.J.WordNum + WordFileH.k.WordNum + WordFileH.L.WordNum + WordFileH.M.WordNum + WordFileH.N.WordNum + WordFileH.O.WordNum + WordFileH.p.WordNum + WordFileH.Q.WordNum + WordFileH.r.WordNum + WordFileH.S.WordNum + WordFileH.T.WordNum + WordFileH.U.WordNum + WordFileH.V.WordNum + WordFileH.W.WordNum + WordFileH.x.WordNum + WordFileH.y.WordNum + WordFileH.Z.WordNum
        ' ReDim to AllWordNum - 1 gives exactly AllWordNum slots; a total of 0 gives an empty
        ' array.
        ReDim WordTotal(AllWordNum - 1)
        'Get First head word's total num & dim array
        For lngfind = 0 To AllWordNum - 1
            FileGet(1, WordTotal(lngfind))
        Next
        FileClose(1)

        ' Index k holds the range for the letter Asc("a") + k.
        ReDim g_WordN(25)


        g_WordN(0).wordmax = WordFileH.a.EndNum
        g_WordN(0).wordmin = WordFileH.a.StartNum

        g_WordN(1).wordmax = WordFileH.B.EndNum
        g_WordN(1).wordmin = WordFileH.B.StartNum

        g_WordN(2).wordmax = WordFileH.C.EndNum
        g_WordN(2).wordmin = WordFileH.C.StartNum

        g_WordN(3).wordmax = WordFileH.D.EndNum
        g_WordN(3).wordmin = WordFileH.D.StartNum

        g_WordN(4).wordmax = WordFileH.E.EndNum
        g_WordN(4).wordmin = WordFileH.E.StartNum

        g_WordN(5).wordmax = WordFileH.f.EndNum
        g_WordN(5).wordmin = WordFileH.f.StartNum

        g_WordN(6).wordmax = WordFileH.G.EndNum
        g_WordN(6).wordmin = WordFileH.G.StartNum

        g_WordN(7).wordmax = WordFileH.H.EndNum
        g_WordN(7).wordmin = WordFileH.H.StartNum

        g_WordN(8).wordmax = WordFileH.i.EndNum
        g_WordN(8).wordmin = WordFileH.i.StartNum

        g_WordN(9).wordmax = WordFileH.J.EndNum
        g_WordN(9).wordmin = WordFileH.J.StartNum

        g_WordN(10).wordmax = WordFileH.k.EndNum
        g_WordN(10).wordmin = WordFileH.k.StartNum

        g_WordN(11).wordmax = WordFileH.L.EndNum
        g_WordN(11).wordmin = WordFileH.L.StartNum

        g_WordN(12).wordmax = WordFileH.M.EndNum
        g_WordN(12).wordmin = WordFileH.M.StartNum

        g_WordN(13).wordmax = WordFileH.N.EndNum
        g_WordN(13).wordmin = WordFileH.N.StartNum

        g_WordN(14).wordmax = WordFileH.O.EndNum
        g_WordN(14).wordmin = WordFileH.O.StartNum

        g_WordN(15).wordmax = WordFileH.p.EndNum
        g_WordN(15).wordmin = WordFileH.p.StartNum

        g_WordN(16).wordmax = WordFileH.Q.EndNum
        g_WordN(16).wordmin = WordFileH.Q.StartNum

        g_WordN(17).wordmax = WordFileH.r.EndNum
        g_WordN(17).wordmin = WordFileH.r.StartNum

        g_WordN(18).wordmax = WordFileH.S.EndNum
        g_WordN(18).wordmin = WordFileH.S.StartNum

        g_WordN(19).wordmax = WordFileH.T.EndNum
        g_WordN(19).wordmin = WordFileH.T.StartNum

        g_WordN(20).wordmax = WordFileH.U.EndNum
        g_WordN(20).wordmin = WordFileH.U.StartNum

        g_WordN(21).wordmax = WordFileH.V.EndNum
        g_WordN(21).wordmin = WordFileH.V.StartNum

        g_WordN(22).wordmax = WordFileH.W.EndNum
        g_WordN(22).wordmin = WordFileH.W.StartNum

        g_WordN(23).wordmax = WordFileH.x.EndNum
        g_WordN(23).wordmin = WordFileH.x.StartNum


        g_WordN(24).wordmax = WordFileH.y.EndNum
        g_WordN(24).wordmin = WordFileH.y.StartNum

        g_WordN(25).wordmax = WordFileH.Z.EndNum
        g_WordN(25).wordmin = WordFileH.Z.StartNum


        ' Repeats the same steps for WordInfo.NTW, filling WordTotalBs and g_WordNBas. From here
        ' on WordFileH holds only this file's header.
        FileOpen(1, AppPath & "\WordInfo.NTW", OpenMode.Binary)
        FileGet(1, WordFileH)
        AllWordNum = WordFileH.a.WordNum + WordFileH.B.WordNum + WordFileH.C.WordNum + WordFileH.D.WordNum + WordFileH.E.WordNum + WordFileH.f.WordNum + WordFileH.G.WordNum + WordFileH.H.WordNum + WordFileH.i.WordNum + WordFileH.J.WordNum + WordFileH.k.WordNum + WordFileH.L.WordNum + WordFileH.M.WordNum + WordFileH.N.WordNum + WordFileH.O.WordNum + WordFileH.p.WordNum + WordFileH.Q.WordNum + WordFileH.r.WordNum + WordFileH.S.WordNum + WordFileH.T.WordNum + WordFileH.U.WordNum + WordFileH.V.WordNum + WordFileH.W.WordNum + WordFileH.x.WordNum + WordFileH.y.WordNum + WordFileH.Z.WordNum

        ReDim WordTotalBs(AllWordNum - 1)
        'Get First head word's total num & dim array
        For lngfind = 0 To AllWordNum - 1
            FileGet(1, WordTotalBs(lngfind))
        Next
        FileClose(1)


        ReDim g_WordNBas(25)
        g_WordNBas(0).wordmax = WordFileH.a.EndNum
        g_WordNBas(0).wordmin = WordFileH.a.StartNum

        g_WordNBas(1).wordmax = WordFileH.B.EndNum
        g_WordNBas(1).wordmin = WordFileH.B.StartNum

        g_WordNBas(2).wordmax = WordFileH.C.EndNum
        g_WordNBas(2).wordmin = WordFileH.C.StartNum

        g_WordNBas(3).wordmax = WordFileH.D.EndNum
        g_WordNBas(3).wordmin = WordFileH.D.StartNum

        g_WordNBas(4).wordmax = WordFileH.E.EndNum
        g_WordNBas(4).wordmin = WordFileH.E.StartNum

        g_WordNBas(5).wordmax = WordFileH.f.EndNum
        g_WordNBas(5).wordmin = WordFileH.f.StartNum

        g_WordNBas(6).wordmax = WordFileH.G.EndNum
        g_WordNBas(6).wordmin = WordFileH.G.StartNum

        g_WordNBas(7).wordmax = WordFileH.H.EndNum
        g_WordNBas(7).wordmin = WordFileH.H.StartNum

        g_WordNBas(8).wordmax = WordFileH.i.EndNum
        g_WordNBas(8).wordmin = WordFileH.i.StartNum

        g_WordNBas(9).wordmax = WordFileH.J.EndNum
        g_WordNBas(9).wordmin = WordFileH.J.StartNum

        g_WordNBas(10).wordmax = WordFileH.k.EndNum
        g_WordNBas(10).wordmin = WordFileH.k.StartNum

        g_WordNBas(11).wordmax = WordFileH.L.EndNum
        g_WordNBas(11).wordmin = WordFileH.L.StartNum

        g_WordNBas(12).wordmax = WordFileH.M.EndNum
        g_WordNBas(12).wordmin = WordFileH.M.StartNum

        g_WordNBas(13).wordmax = WordFileH.N.EndNum
        g_WordNBas(13).wordmin = WordFileH.N.StartNum

        g_WordNBas(14).wordmax = WordFileH.O.EndNum
        g_WordNBas(14).wordmin = WordFileH.O.StartNum

        g_WordNBas(15).wordmax = WordFileH.p.EndNum
        g_WordNBas(15).wordmin = WordFileH.p.StartNum

        g_WordNBas(16).wordmax = WordFileH.Q.EndNum
        g_WordNBas(16).wordmin = WordFileH.Q.StartNum

        g_WordNBas(17).wordmax = WordFileH.r.EndNum
        g_WordNBas(17).wordmin = WordFileH.r.StartNum

        g_WordNBas(18).wordmax = WordFileH.S.EndNum
        g_WordNBas(18).wordmin = WordFileH.S.StartNum

        g_WordNBas(19).wordmax = WordFileH.T.EndNum
        g_WordNBas(19).wordmin = WordFileH.T.StartNum

        g_WordNBas(20).wordmax = WordFileH.U.EndNum
        g_WordNBas(20).wordmin = WordFileH.U.StartNum

        g_WordNBas(21).wordmax = WordFileH.V.EndNum
        g_WordNBas(21).wordmin = WordFileH.V.StartNum

        g_WordNBas(22).wordmax = WordFileH.W.EndNum
        g_WordNBas(22).wordmin = WordFileH.W.StartNum

        g_WordNBas(23).wordmax = WordFileH.x.EndNum
        g_WordNBas(23).wordmin = WordFileH.x.StartNum


        g_WordNBas(24).wordmax = WordFileH.y.EndNum
        g_WordNBas(24).wordmin = WordFileH.y.StartNum

        g_WordNBas(25).wordmax = WordFileH.Z.EndNum
        g_WordNBas(25).wordmin = WordFileH.Z.StartNum


        'Added Dictionary file flag
        ReDim WordTotalAd(UBound(WordTotal))


        ' Every WordInfos.NTW entry starts with Flag 0; only the loop below changes the flags.
        For wordIdx = 0 To UBound(WordTotal)
            WordTotalAd(wordIdx).word = WordTotal(wordIdx)
            WordTotalAd(wordIdx).Flag = 0
        Next wordIdx

        ReDim WordTotalAdBs(UBound(WordTotalBs))


        For wordIdx = 0 To UBound(WordTotalBs)
            WordTotalAdBs(wordIdx).word = WordTotalBs(wordIdx)
            WordTotalAdBs(wordIdx).Flag = 0
            ' An array passed ByVal still refers to the same array, so FindWordInType's Flag = 1
            ' lands in WordTotalAd itself, on the entry equal to this WordInfo.NTW word. Only that
            ' side effect is used here; the Boolean result is ignored.
            FindWordInType(WordTotalAd, g_WordN, WordTotalAdBs(wordIdx).word.WordString)
        Next wordIdx
    End Sub

	' Dictionary up
    Public Sub WordHelpUp(ByVal PageNum As Integer, ByVal FString As String, _
                          ByVal rchText As System.Windows.Forms.RichTextBox, _
                          ByVal LView As System.Windows.Forms.ListView)
        '向上翻滚单词列表
        'PageNum 当前页数
        'FString 查找的字符
        Dim str1, str2, Wordstr As String
        Dim WordNum As Long

        Try
            ' Page 0 is the first page and has nothing above it, so for page 0 only the focus is
            ' restored.
            If PageNum > 0 Then

                ' PageNum is ByVal, so stepping back only affects this call; the caller must lower
                ' its own page count.
                PageNum = PageNum - 1
               
                ' First part of the page: up to 10 matches from the WordInfo.NTW list, after
                ' skipping PageNum * 10 of them.
                str1 = GetSpellWordHelper(WordTotalAdBs, g_WordNBas, FString, PageNum * 10, 10, 1)
                ' UBound of the split is one less than the word count, so k words give WordNum =
                ' 11 - k. An empty str1 splits into one empty item and also gives 10. For example,
                ' 4 words give 7.
                WordNum = 10 - UBound(Split(Trim(str1), " "))
                ' With fewer than 10 words, the page is topped up from the WordInfos.NTW list. On
                ' page 0 the skip of 0 - WordNum is negative, so nothing is skipped.
                If UBound(Split(Trim(str1), " ")) < 9 Then
                    str2 = GetSpellWordHelper(WordTotalAd, g_WordN, FString, PageNum * 10 - WordNum, WordNum, 2)
                Else
                    str2 = ""
                End If

                ' Trim removes the joining space when either part is empty. AddTotalList shows
                ' only the first 10 words, so with 4 + 7 the last word is not shown.
                Wordstr = Trim(str1 & " " & str2)
                ' Lets pending UI messages run before the list is rebuilt.
                Application.DoEvents()
                ' An empty result leaves the list that is already shown.
                If Not Trim(Wordstr) = "" Then
                    AddTotalList(Wordstr, LView)
                End If
            End If
            ' Gives keyboard focus back to the editor after the list work.
            rchText.Focus()
        Catch ex As Exception

        End Try
    End Sub

    'Dictionary down
    Public Sub WordHelpDown(ByVal PageNum As Integer, ByVal FString As String, _
                            ByVal rchText As System.Windows.Forms.RichTextBox, _
                            ByVal LView As System.Windows.Forms.ListView)
        '向下翻滚单词列表
        'PageNum 当前页数
        'FString 查找的字符
        Dim str1, str2, Wordstr As String
        Dim WordNum As Long

        Try
            ' Moves to the next page first, so both skip counts below use the new page number.
            PageNum = PageNum + 1
            str1 = GetSpellWordHelper(WordTotalAdBs, g_WordNBas, FString, PageNum * 10, 10, 1)
            WordNum = 10 - UBound(Split(Trim(str1), " "))
            If UBound(Split(Trim(str1), " ")) < 9 Then
                ' The top-up skips WordNum + PageNum * 10 matches. For example, moving to page 1
                ' with 3 words found gives WordNum 8 and a skip of 18.
                str2 = GetSpellWordHelper(WordTotalAd, g_WordN, FString, WordNum + PageNum * 10, WordNum, 2)
            Else
                str2 = ""
            End If

            Wordstr = Trim(str1 & " " & str2)
            Application.DoEvents()
            If Not Trim(Wordstr) = "" Then
                AddTotalList(Wordstr, LView)
            Else
                ' No words on the new page: the old list stays, and since PageNum is ByVal, the
                ' caller sees neither the increment nor this undo.
                PageNum = PageNum - 1
            End If
            rchText.Focus()
        Catch ex As Exception
            Return
        End Try
    End Sub

    ' Get word 
    Public Function GetWord(ByVal rchText As System.Windows.Forms.RichTextBox) As String
        '现在的光标进行向前查找空格
        '返回所选的单词
        Dim sStartIdx, sEndIdx As Integer
        Dim sStr As String
        Dim sText As String
        ' The caret position; at 0 nothing comes before it, so the result is the empty default.
        sStartIdx = rchText.SelectionStart
        GetWord = ""
        sText = rchText.Text
        If sStartIdx = 0 Then Exit Function
        ' Any error leaves the empty default as the result.
        Try
            ' Walks left from the caret; sText(charIdx - 1) is the character just before position
            ' charIdx.
            For charIdx As Integer = sStartIdx To 1 Step -1
                sStr = sText.Substring(charIdx - 1, 1)

                ' A line feed directly before the caret does not stop the scan and stays in the
                ' result. For example, "abc" & vbLf with the caret at 4 returns all four
                ' characters.
                If sStr = vbLf And charIdx = sStartIdx Then

                ElseIf sStr = vbLf Or ISWordFinish(CChar(sStr)) Then
                    sEndIdx = charIdx
                    Exit For
                Else
                    ' Reset on every non-delimiter, so when no delimiter is found the word starts
                    ' at index 0.
                    sEndIdx = 0
                End If
            Next

            'Return wordString on selection
            GetWord = sText.Substring(sEndIdx, sStartIdx - sEndIdx)
        Catch ex As Exception

        End Try
       
    End Function

    '添加查找的单词到列表中
    Public Sub AddTotalList(ByVal Wordstr As String, ByVal LView As System.Windows.Forms.ListView)
        Dim lngtotal, lngfind As Long
        Dim Strword() As String
        Dim LItem As System.Windows.Forms.ListViewItem

        Try
            ' Split works on single spaces, so a doubled space would give an empty item.
            Strword = Split(Wordstr, " ")
            ' lngtotal is the last index shown and is capped at 9, so at most 10 items appear.
            If UBound(Strword) < 9 Then
                lngtotal = UBound(Strword)
            Else
                lngtotal = 9
            End If

            ' Clear removes the columns as well as the items, so the single column is added again
            ' every time.
            LView.Clear()
            LView.Columns.Add("单词", 200, HorizontalAlignment.Left)
            For lngfind = 0 To lngtotal
                LItem = New System.Windows.Forms.ListViewItem
                ' Labels run from 1. to 9. and then 0. for the tenth item. For example, "cat cap"
                ' becomes "1.cat" and "2.cap".
                If lngfind = 9 Then
                    LItem.Text = "0." & Strword(lngfind)
                Else
                    LItem.Text = (lngfind + 1).ToString & "." & Strword(lngfind)
                End If


                LView.Items.Add(LItem)
            Next
            ' Lets the ListView repaint before the method returns.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            Return
        End Try
    End Sub

    ' is word finished
    Private Function ISWordFinish(ByVal chr As Char) As Boolean
        ' Slots 7 to 10 are never filled, and the loop reads only 0 to 6.
        Dim wordend(10) As String
        Dim i As Integer
        'end flage
        wordend(0) = "."
        wordend(1) = " "
        wordend(2) = ";"
        wordend(3) = ","
        wordend(4) = "?"
        wordend(5) = "!"
        wordend(6) = """"
        ISWordFinish = False
        Try
            For i = 0 To 6
                ' A carriage return also counts as an ending. A line feed is not in the set;
                ' GetWord checks for it itself.
                If wordend(i) = chr Or chr = vbCr Then
                    ISWordFinish = True
                    Exit Function
                End If
            Next i
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the text from the last delimiter before the caret up to the caret. Its delimiters
    ''' are space . : ! ? " ' , CR and LF, so unlike GetWord it stops at a colon or apostrophe but
    ''' not at a semicolon.
    ''' </summary>
    Public Function GetSubword(ByVal rtb As System.Windows.Forms.RichTextBox) As String
        Dim lEnd, lStart, lpos As Long
        Dim sText As String
        On Error Resume Next
        sText = rtb.Text
        lStart = rtb.SelectionStart

        ' lpos is 1-based, and Mid(sText, lpos - 1, 1) is the character just before it. For
        ' example, "hello wor" with the caret at 9 finds the space at lpos 7 and returns
        ' Mid(sText, 7, 3) = "wor".
        For lpos = lStart + 1 To 1 Step -1
            ' Reaching position 1 means no delimiter was found, so the word starts at the
            ' beginning. With the caret at 0 the length is 0 and the result is empty.
            If lpos = 1 Then Exit For
            If Mid(sText, lpos - 1, 1) = " " Or Mid(sText, lpos - 1, 1) = "." Or Mid(sText, lpos - 1, 1) = ":" Or Mid(sText, lpos - 1, 1) = "!" Or Mid(sText, lpos - 1, 1) = "?" Or Mid(sText, lpos - 1, 1) = """" Or Mid(sText, lpos - 1, 1) = "'" Or Mid(sText, lpos - 1, 1) = "," Or Asc(Mid(sText, lpos - 1, 1)) = 13 Or Asc(Mid(sText, lpos - 1, 1)) = 10 Then
                lEnd = lpos

                Exit For
            End If
        Next

        GetSubword = Mid(sText, lpos, lStart - lpos + 1)
    End Function

    ''' <summary>
    ''' Returns up to WordNum space-separated words from WordT that contain FindStr, after skipping
    ''' lStartIdx of them. A first character outside a to z gives an empty string.
    ''' </summary>
    Public Function GetSpellWordHelper(ByVal WordT() As WordAd, ByVal wordN() As WordNum, _
                                       ByVal FindStr As String, ByVal lStartIdx As Long, _
                                       ByVal WordNum As Integer, ByVal Mflag As Integer) As String
        ' Flag  0：get original word；１：get added words
        Dim lpos, lCompare As Long
        '对话框中显示的单词列表
        Dim spellStr As String
        Dim FirstL As Integer
        Dim MinNum, MaxNum As Long

        On Error Resume Next

        spellStr = ""
        ' Letter index from the lowercased first character, with a as 0; for example, "Cat" gives
        ' 2.
        FirstL = Asc(Mid(LCase(FindStr), 1, 1)) - Asc("a")

        If FirstL < 0 Or FirstL > 25 Then Return spellStr
        ' The range comes from the letter table that belongs to WordT, so the two arguments must
        ' be a matching pair.
        MinNum = wordN(FirstL).wordmin
        MaxNum = wordN(FirstL).wordmax

        ' Narrows toward where FindStr sorts, ignoring case. Because the midpoint is truncated it
        ' stays below MaxNum, and the lpos + 1 step makes progress when the ends are adjacent. For
        ' example, for entries 100 to 104 = cab, cap, car, cat, cow and "ca", the search tries
        ' car, then cap, then cab, and stops at 100.
        Do While (MinNum <> MaxNum)
            lpos = Fix((MinNum + MaxNum) / 2)

            lCompare = StrComp(FindStr, _
                               WordT(lpos).word.WordString, CompareMethod.Text)
            If lCompare = 0 Then
                MinNum = lpos
                Exit Do
            ElseIf lCompare > 0 Then
                If lpos = MinNum Then
                    MinNum = lpos + 1
                Else
                    MinNum = lpos
                End If
            Else
                MaxNum = lpos
            End If
        Loop
        ' If the entry where the search ended does not contain FindStr, listing starts one entry
        ' later.
        If InStr(1, WordT(MinNum).word.WordString, FindStr, CompareMethod.Text) <= 0 Then
            MinNum = MinNum + 1
        End If
        Dim i As Long
        ' A zero or negative lStartIdx, as WordHelpUp can pass on page 0, means the skip loop does
        ' not run.
        i = 0
        ' Skips lStartIdx earlier matches to reach the requested page. Entries with Flag 1 are
        ' passed over without being counted, and the first entry that does not contain FindStr
        ' stops the skip.
        Do While i < lStartIdx
            ' Past the last entry the skip ends early, and the listing loop then adds nothing.
            If MinNum > UBound(WordT) Then Exit Do
            If InStr(1, WordT(MinNum).word.WordString, FindStr, CompareMethod.Text) > 0 Then

                If WordT(MinNum).Flag = 0 Then
                    i = i + 1
                End If

                MinNum = MinNum + 1
            Else
                Exit Do
            End If
        Loop

        'displayed words to dialog
        Dim FoundNum As Long
        ' FoundNum counts only listed words: FoundNum - 1 cancels the count for a Flag 1 entry,
        ' which is then passed. An entry without FindStr leaves MinNum where it is, so every later
        ' pass sees it again and adds nothing; the list therefore ends at the first entry that
        ' does not contain FindStr.
        For FoundNum = 0 To WordNum - 1
            If MinNum > UBound(WordT) Then Exit For

            If InStr(1, WordT(MinNum).word.WordString, FindStr, CompareMethod.Text) > 0 Then
                If WordT(MinNum).Flag = 0 Then
                    ' Words are joined with single spaces and the trailing space is trimmed below,
                    ' which is the form the paging methods split.
                    spellStr = spellStr & Trim(WordT(MinNum).word.WordString) & " "
                Else
                    FoundNum = FoundNum - 1
                End If

                MinNum = MinNum + 1
            End If
        Next FoundNum
        spellStr = Trim(spellStr)
        GetSpellWordHelper = spellStr
    End Function

    ''' <summary>
    ''' Uses the same letter-range binary search as GetSpellWordHelper, but only an exact match
    ''' counts, compared without regard to case. On a match it sets that entry's Flag to 1 and
    ''' returns True.
    ''' </summary>
    Private Function FindWordInType(ByVal WordT() As WordAd, ByVal wordN() As WordNum, ByVal FindStr As String) As Boolean
        'Find Double Word in Wordinfo.ntw
        Dim lpos As Long
        Dim lCompare As Long
        Dim lFirstL As Integer
        Dim MinNum, MaxNum As Long
        On Error Resume Next
        FindWordInType = False 'defalt

        lFirstL = Asc(Mid(LCase(FindStr), 1, 1)) - Asc("a")
        MinNum = wordN(lFirstL).wordmin
        MaxNum = wordN(lFirstL).wordmax

        Do While (MinNum <> MaxNum)
            'Find is Text Match [When text is sorted]
            lpos = Fix((MinNum + MaxNum) / 2)
            lCompare = StrComp(FindStr, WordT(lpos).word.WordString, CompareMethod.Text)
            If lCompare = 0 Then
                MinNum = lpos
                FindWordInType = True
                ' WordT refers to the caller's array, so this flag stays set after the call
                ' returns.
                WordT(MinNum).Flag = 1
                Exit Do
            ElseIf lCompare > 0 Then
                If lpos = MinNum Then
                    MinNum = lpos + 1
                Else
                    MinNum = lpos
                End If
            Else
                MaxNum = lpos
            End If
        Loop
        Exit Function

    End Function
End Class
