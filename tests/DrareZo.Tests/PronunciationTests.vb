''' <summary>
''' Uses the pronunciation editor twice on the UI thread: first it adds and saves a pair mapping Dr.
''' to Doctor, then it deletes that pair and saves again. The saved state is checked by applying it
''' to reading and by reloading the pairs from the documents folder.
''' </summary>
Public Class PronunciationTests
    ''' <summary>A pair added and saved in the editor is applied to reading; deleted and saved, PE.xml as read at the next start has none.</summary>
    <Fact>
    Public Sub SavedPairIsReadAndDeletedPairIsGoneAfterRestart()
        Dim spoken As String = App.Ui(Function()
                                          Dim f As frmpeup = DrareZo.My.Forms.frmpeup
                                          f.Show()
                                          f.TxtWord.Text = "Dr."
                                          f.TxtReplace.Text = "Doctor"
                                          f.cmdAdd.PerformClick()
                                          f.cmdSave.PerformClick()
                                          ' InitReading on the shared g_PE returns the text as it
                                          ' would be read, so "Dr. Smith" comes back as "Doctor
                                          ' Smith" once the saved pair applies.
                                          Return g_PE.InitReading("Dr. Smith")
                                      End Function)
        Assert.Equal("Doctor Smith", spoken)
        Dim left() As CLSNLP.WordPair = App.Ui(Function()
                                                   Dim f As frmpeup = DrareZo.My.Forms.frmpeup
                                                   f.Show()
                                                   ' Item 0 is taken as the pair just added; after it
                                                   ' is deleted, the reloaded list is expected to be
                                                   ' empty.
                                                   f.lvWords.Items(0).Selected = True
                                                   f.cmdDelete.PerformClick()
                                                   f.cmdSave.PerformClick()
                                                   ' A new CLSNLP over g_MyDocument reads the saved
                                                   ' file afresh, as the next start would, and a
                                                   ' Nothing result means no pair is left.
                                                   Return New CLSNLP(g_MyDocument).Getwordreplace
                                               End Function)
        Assert.Null(left)
    End Sub
End Class
