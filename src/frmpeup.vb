''' <summary>
''' Lists g_PE's word pairs, adds, changes and deletes them, and Save writes them to PE.xml through
''' g_PE, which the next reading uses. Cancel keeps g_PE as it was.
''' </summary>
Public Class frmpeup
    Dim WordList As New List(Of CLSNLP.WordPair)

    Private Sub frmpeup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WordList.Clear()
        If g_PE.Getwordreplace IsNot Nothing Then WordList.AddRange(g_PE.Getwordreplace)
        ShowList()
        TxtWord.Text = ""
        TxtReplace.Text = ""
    End Sub

    Private Sub ShowList()
        lvWords.Items.Clear()
        For Each w As CLSNLP.WordPair In WordList
            lvWords.Items.Add(w.SourceWord).SubItems.Add(w.ReplaceWord)
        Next
    End Sub

    Private Sub lvWords_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvWords.SelectedIndexChanged
        If lvWords.SelectedIndices.Count = 0 Then Exit Sub
        TxtWord.Text = WordList(lvWords.SelectedIndices(0)).SourceWord
        TxtReplace.Text = WordList(lvWords.SelectedIndices(0)).ReplaceWord
    End Sub

    ''' <summary>
    ''' A word already in the list gets the new replacement instead of a second pair: InitReading
    ''' cannot stitch two replacements at one position.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If Trim(TxtWord.Text) = "" Then Exit Sub
        Dim w As CLSNLP.WordPair
        w.SourceWord = Trim(TxtWord.Text)
        w.ReplaceWord = Trim(TxtReplace.Text)
        w.Category = "Default"
        Dim i As Integer = WordList.FindIndex(Function(p) p.SourceWord = w.SourceWord)
        If i < 0 Then WordList.Add(w) Else WordList(i) = w
        ShowList()
        TxtWord.Text = ""
        TxtReplace.Text = ""
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        If lvWords.SelectedIndices.Count = 0 Or Trim(TxtWord.Text) = "" Then Exit Sub
        Dim i As Integer = lvWords.SelectedIndices(0)
        Dim w As CLSNLP.WordPair = WordList(i)
        w.SourceWord = Trim(TxtWord.Text)
        w.ReplaceWord = Trim(TxtReplace.Text)
        WordList(i) = w
        ShowList()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If lvWords.SelectedIndices.Count = 0 Then Exit Sub
        WordList.RemoveAt(lvWords.SelectedIndices(0))
        ShowList()
        TxtWord.Text = ""
        TxtReplace.Text = ""
    End Sub

    ''' <summary>
    ''' An empty list is saved as an empty array, not Nothing: SaveXml writes nothing for Nothing,
    ''' and the last deleted pair would come back at the next start.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        g_PE.Getwordreplace = WordList.ToArray()
        g_PE.SaveXml()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub PicClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicClose.Click
        Me.Close()
    End Sub

    Private Sub Label6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label6.MouseDown
        ' Only the left button drags the borderless window.
        If MouseButtons = Windows.Forms.MouseButtons.Left Then Modglobal.DragForm(Me)
    End Sub
End Class
