Imports System.Reflection

''' <summary>
''' Types into the main window's text box through its own key handlers, then checks two typing aids:
''' words spoken while g_bSpellWord is on, and the Panel45 word list while g_bWordPrediction is on.
''' xUnit makes a new instance for each test, so the constructor and Dispose wrap every test.
''' Dispose also clears the three flags that a test may switch on.
''' </summary>
Public Class TypingTests
    Implements IDisposable
    ' Each test types on a line of its own after the text, which is taken away again after it.
    Private ReadOnly m_start As Integer = App.Ui(Function() App.Main.RchText.TextLength)

    Public Sub New()
        App.Ui(Sub()
                   App.Main.RchText.Select(m_start, 0)
                   App.Main.RchText.SelectedText = vbLf
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Ui(Sub()
                   g_bSpellWord = False
                   g_bIsSpell = False
                   g_bWordPrediction = False
                   ' Everything from m_start to the end is removed: the constructor's line break
                   ' and all the typed text.
                   App.Main.RchText.Select(m_start, App.Main.RchText.TextLength - m_start)
                   App.Main.RchText.SelectedText = ""
               End Sub)
    End Sub

    ' Types into the main window's text box as a key press does: KeyDown, KeyPress, then the
    ' character unless KeyPress handled it. (Mono's SendKeys reaches no window without a window manager.)
    Private Shared Sub Type(ByVal text As String)
        For Each c As Char In text
            App.Ui(Sub()
                       Dim e As New KeyPressEventArgs(c)
                       Dim rch As RichTextBox = App.Main.RchText
                       ' OnKeyDown and OnKeyPress are protected, so they are called through
                       ' reflection on Control. KeyDown carries only Keys.None, and the character
                       ' reaches the handlers through KeyPress alone.
                       GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(rch, {New KeyEventArgs(Keys.None)})
                       GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(rch, {e})
                       ' A KeyPress handler that sets Handled keeps the character out of the text,
                       ' as a digit choosing a word must.
                       If Not e.Handled Then rch.SelectedText = c
                   End Sub)
        Next
    End Sub

    Private Shared Function Words() As String()
        Return App.Ui(Function() App.Main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
    End Function

    <Fact>
    Public Sub ByWordSpeaksEachFinishedWord()
        Dim lengths As New List(Of Integer), ended As Integer, voice As CLSVoice = Nothing
        ' Each highlight adds its word length to lengths, which the final check compares in the
        ' order spoken.
        Dim onWord As CLSVoice.VoiceWordHighLightEventHandler = Sub(p, l) lengths.Add(l)
        Dim onEnd As CLSVoice.VoiceEndedEventHandler = Sub() ended += 1
        App.Ui(Sub()
                   voice = DrareZo.My.Forms.frmsystem.VoiceLocal
                   AddHandler voice.VoiceWordHighLight, onWord
                   AddHandler voice.VoiceEnded, onEnd
                   g_bSpellWord = True
               End Sub)
        Type("hi ")
        ' Waiting for the first word's highlight before typing on means "there" cuts off a word
        ' that is already being spoken.
        Assert.True(App.WaitFor(Function() lengths.Count = 1))
        Type("there.")
        ' "hi" ends when "there" cuts it off, then "there" ends.
        Assert.True(App.WaitFor(Function() ended = 2))
        App.Ui(Sub()
                   RemoveHandler voice.VoiceWordHighLight, onWord
                   RemoveHandler voice.VoiceEnded, onEnd
               End Sub)
        ' "hi" gives 2 and "there" gives 5, so neither the space nor the full stop counts in a
        ' word's length.
        Assert.Equal(New Integer() {2, 5}, lengths)
    End Sub

    <Fact>
    Public Sub SpellingHelpListsPagesAndDigitPutsWord()
        App.Ui(Sub() g_bWordPrediction = True)
        Type("th")
        Dim page1() As String = Words()
        Assert.True(App.Ui(Function() App.Main.Panel45.Visible))
        App.Raise(App.Main, "Button4_Click")
        Dim page2() As String = Words()
        ' Each list entry has two characters before the word, so the check looks at the entry from
        ' its third character on.
        Assert.All(page1.Concat(page2), Sub(w) Assert.StartsWith("th", w.Substring(2)))
        ' Union drops duplicates, so 20 distinct words show that Button4_Click turned to a page of
        ' other words.
        Assert.Equal(20, page1.Union(page2).Count())
        Type("3")
        ' Digit 3 picks index 2 of the page showing. The text ends with a line break and then that
        ' word, so the typed "th" was replaced.
        Assert.EndsWith(vbLf & page2(2).Substring(2), App.Ui(Function() App.Main.RchText.Text))
        Assert.False(App.Ui(Function() App.Main.Panel45.Visible))
    End Sub
End Class
