' Runs a borderless main window whose panels serve as its title-bar buttons. It handles maximize
' and restore, minimize, close and a drop-down menu, drags and resizes the window through native
' messages, and switches column layouts. It also applies global font and color settings to the
' rich text box and builds a click region from a bitmap. bIsMax is set only by the maximize
' toggle, and the drag and resize handlers read it to decide whether to act. bIsTextChanged
' decides whether closing asks to save, and SetFont keeps it unchanged. exitflag makes the
' close-time shutdown run once.
Imports System.Web
Imports System.Linq
Imports System.Threading
Imports System.Management
Imports System.Drawing.Drawing2D
Imports Newtonsoft.Json
Imports System.ComponentModel

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The toggle keeps bIsMax in step with WindowState. The drag and grip handlers test bIsMax, so
    ''' they stay idle while the form is maximized through this panel.
    ''' </summary>
    Private Sub Panel35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel35.Click
        If bIsMax = False Then
            bIsMax = True
            Me.WindowState = FormWindowState.Maximized
        Else
            bIsMax = False
            Me.WindowState = FormWindowState.Normal
            ' Under Mono the form reports Normal while the window manager keeps it maximized, so the
            ' line above sends nothing; a window shown again is given back its earlier size and place.
            Me.Hide()
            Me.Show()
        End If
    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Panel3.MouseDown, Panel2.MouseDown
        ' A maximized form is never dragged, so it cannot be pulled out of its maximized place.
        If bIsMax = True Then Return
        ' This reads the shared Control.MouseButtons state rather than e.Button, so it sees the
        ' buttons held down while the handler runs.
        If (MouseButtons = System.Windows.Forms.MouseButtons.Left) Then
            Call DragForm(Me)
        End If
    End Sub

    Private Sub Panel34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel34.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Panel36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel36.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' For each of the four tables, only columns 1, 3 and 5 are rewritten, giving 15/70/15 percent
    ''' when max is True and 2/96/2 otherwise. ColumnStyle is a reference type, so changing cs
    ''' changes the table's own style. With 1000 pixels of percent space, the middle column gets 700
    ''' pixels when max is True and 960 when it is False.
    ''' </summary>
    Private Sub checksize(ByVal max As Boolean)
        Dim tlplist(3) As TableLayoutPanel
        tlplist(0) = TableLayoutPanel1
        tlplist(1) = TableLayoutPanel2
        tlplist(2) = TableLayoutPanel3
        tlplist(3) = TableLayoutPanel4
        For i As Integer = 0 To tlplist.Length - 1
            Dim cs As ColumnStyle
            If max = True Then
                cs = tlplist(i).ColumnStyles.Item(1)
                cs.SizeType = SizeType.Percent
                cs.Width = 15


                cs = tlplist(i).ColumnStyles.Item(3)
                cs.SizeType = SizeType.Percent
                cs.Width = 70

                cs = tlplist(i).ColumnStyles.Item(5)
                cs.SizeType = SizeType.Percent
                cs.Width = 15

            Else
                cs = tlplist(i).ColumnStyles.Item(1)
                cs.SizeType = SizeType.Percent
                cs.Width = 2

                cs = tlplist(i).ColumnStyles.Item(3)
                cs.SizeType = SizeType.Percent
                cs.Width = 96
                cs = tlplist(i).ColumnStyles.Item(5)
                cs.SizeType = SizeType.Percent
                cs.Width = 2
            End If
        Next


        ' Panel40 and Panel41 take Panel11's left edge and width, so they stay lined up with it
        ' after the columns change.
        Panel40.Left = Panel11.Left
        Panel40.Width = Panel11.Width
        Panel41.Left = Panel11.Left
        Panel41.Width = Panel11.Width

    End Sub

    Private Sub Panel33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel33.Click
        ' The menu opens with its top-left corner at Panel33's bottom-left corner, just below the
        ' panel.
        ContextMenuStrip4.Show(Panel33, 0, Panel33.Height)
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' The grip starts a resize only when the form is neither maximized by the system nor
        ' flagged by bIsMax.
        If (e.Button = System.Windows.Forms.MouseButtons.Left) And WindowState <> FormWindowState.Maximized And Not bIsMax Then
            ResizeForm(ResizeDirection.BottomRight)
        End If
    End Sub

    ''' <summary>
    ''' The method maps the direction to a Win32 hit-test code and sends WM_NCLBUTTONDOWN with it,
    ''' so the system runs its own sizing loop as if that border had been grabbed. A direction with
    ''' no case leaves flag at -1, and nothing is sent.
    ''' </summary>
    Private Sub ResizeForm(ByVal direction As ResizeDirection)
        Dim flag As Integer = -1
        Select Case direction
            Case ResizeDirection.Left
                flag = HTLEFT
            Case ResizeDirection.TopLeft
                flag = HTTOPLEFT
            Case ResizeDirection.Top
                flag = HTTOP
            Case ResizeDirection.TopRight
                flag = HTTOPRIGHT
            Case ResizeDirection.Right
                flag = HTRIGHT
            Case ResizeDirection.BottomRight
                flag = HTBOTTOMRIGHT
            Case ResizeDirection.Bottom
                flag = HTBOTTOM
            Case ResizeDirection.BottomLeft
                flag = HTBOTTOMLEFT
        End Select
        If flag <> -1 Then
            ' Capture is released first so the system's sizing loop can take the mouse from the
            ' control that received MouseDown.
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, flag, 0)
        End If
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        ' The cursor is set on the whole form, so leaving the grip must put the default back.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Me.Cursor = Cursors.SizeNWSE
    End Sub

    ''' <summary>
    ''' The setter stores the direction and picks a matching cursor: horizontal for Left or Right,
    ''' vertical for Top or Bottom, a diagonal for each corner pair, and the default for anything
    ''' else. It does not start a resize itself.
    ''' </summary>
    Public Property resizeDir() As ResizeDirection
        Get
            Return _resizeDir
        End Get
        Set(ByVal value As ResizeDirection)
            _resizeDir = value
            Select Case value
                Case ResizeDirection.Left
                    Me.Cursor = Cursors.SizeWE
                Case ResizeDirection.Right
                    Me.Cursor = Cursors.SizeWE
                Case ResizeDirection.Top
                    Me.Cursor = Cursors.SizeNS
                Case ResizeDirection.Bottom
                    Me.Cursor = Cursors.SizeNS
                Case ResizeDirection.BottomLeft
                    Me.Cursor = Cursors.SizeNESW
                Case ResizeDirection.TopRight
                    Me.Cursor = Cursors.SizeNESW
                Case ResizeDirection.BottomRight
                    Me.Cursor = Cursors.SizeNWSE
                Case ResizeDirection.TopLeft
                    Me.Cursor = Cursors.SizeNWSE
                Case Else
                    Me.Cursor = Cursors.Default
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The global font name, size, style and colors are applied to RchText. CSng converts the size
    ''' string, so a non-numeric g_strFontSize throws here.
    ''' </summary>
    Public Sub SetFont()
        Dim fs As FontStyle
        ' bIsTextChanged is put back at the end, whatever the restyling does to it, so a restyle
        ' alone never makes the close prompt ask to save.
        Dim bChanged As Boolean = bIsTextChanged
        fs = GetFontStyle()
        RchText.Font = New Font(g_strFontName, CSng(g_strFontSize), fs)
        RchText.ForeColor = Color.FromArgb(g_nForeColor)
        RchText.BackColor = Color.FromArgb(g_nBackColor)
        RchText.SelectionStart = 0
        ' Selecting all text before setting SelectionBackColor paints every run with the new back
        ' color. This replaces any earlier per-run highlight, and the caret is then left at
        ' position 0.
        RchText.SelectionLength = Len(RchText.Text)
        RchText.SelectionBackColor = Color.FromArgb(g_nBackColor)
        RchText.SelectionLength = 0
        bIsTextChanged = bChanged
    End Sub

    ''' <summary>
    ''' Panel46 is set 194, 40 or 75 pixels wide and always placed flush right in Panel11. For types
    ''' 1 and 2, Panel47 and then Panel44 are laid directly to its left. For example, if Panel11 is
    ''' 800 wide and Panel47 is 30 wide, type 1 gives Panel46.Left 760 and Panel47.Left 730. Type 0
    ''' leaves Panel47 and Panel44 where they are, and any other value changes nothing.
    ''' </summary>
    Private Sub showtools(ByVal xtype As Integer)
        If xtype = 0 Then
            Panel46.Width = 194
            Panel46.Left = Panel11.Width - Panel46.Width
            panelOffset = CStr(0)
        ElseIf xtype = 1 Then
            ' panelOffset holds the width freed compared with the 194-pixel layout: 194 - 40 = 154
            ' here, 194 - 75 = 119 below, and 0 for the full layout.
            panelOffset = CStr(154)
            Panel46.Width = 40
            Panel46.Left = Panel11.Width - Panel46.Width
            Panel47.Left = Panel46.Left - Panel47.Width
            Panel44.Left = Panel11.Width - Panel46.Width - Panel47.Width - Panel44.Width
        ElseIf xtype = 2 Then
            panelOffset = CStr(119)
            Panel46.Width = 75
            Panel46.Left = Panel11.Width - Panel46.Width
            Panel47.Left = Panel46.Left - Panel47.Width
            Panel44.Left = Panel11.Width - Panel46.Width - Panel47.Width - Panel44.Width
        End If
    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' exitflag is set below before the app-wide exit runs, so any later close of this form
        ' skips the prompt and the shutdown steps.
        If exitflag Then Exit Sub
        ' Any exception in the closing steps is swallowed, and the close is not cancelled by it.
        Try
            ' While ConverttoMini is set, this close only clears the flag and goes ahead, with no
            ' prompt, no save and no shutdown.
            If Not ConverttoMini Then
                If bIsTextChanged Then
                    Dim id As Integer = MsgBox("Do you need save the file?", MsgBoxStyle.YesNoCancel, "DallaRix")
                    Select Case id
                        Case MsgBoxResult.Yes
                            Try
                                Dim fileExtension = LCase(System.IO.Path.GetExtension(m_Currentfile))
                                ' The file is saved in place only when it has a name, is not the
                                ' app's InitText.txt, and ends in .txt or .rtf, compared
                                ' case-insensitively through LCase. Every other case goes through
                                ' Save As.
                                If ((m_Currentfile <> "") And (m_Currentfile <> g_AppPath & "\InitText.txt") And (fileExtension = ".txt" Or fileExtension = ".rtf")) Then
                                    SaveFile()
                                Else
                                    If m_Currentfile = g_AppPath & "\InitText.txt" Then
                                        SaveAsFile()
                                    Else
                                        SaveAsFile()
                                    End If
                                End If
                            Catch ex As Exception

                            End Try
                            ' A cancelled or failed save keeps the form open.
                            If bIsTextChanged Then
                                e.Cancel = True
                                Return
                            End If
                        ' Choosing No drops the edits and falls through to the shutdown steps.
                        Case MsgBoxResult.No

                        Case MsgBoxResult.Cancel
                            ' Returning before exitflag is set keeps the form open and lets a
                            ' later close prompt again.
                            e.Cancel = True
                            Return
                    End Select
                End If

                exitflag = True
                ' The current file is remembered in g_strLastDoc before the application exits.
                g_strLastDoc = m_Currentfile
                g_bMainFormFlag = False
                bIsManMadeEnd = True
                ' Any voice playback is marked unpaused and stopped before the app-wide exit runs.
                If Not (frmsystem.VoiceTotal Is Nothing) Then
                    If m_bPaused Then
                        m_bPaused = False
                    End If
                    frmsystem.VoiceTotal.VoiceStop("")
                End If

                g_FrmName = ""
                frmsystem.ExitToolStripMenuItem_Click(sender, Nothing) 'when you do exit
            Else
                ConverttoMini = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub getVoiceTh()
        InitContextMenuReaderAll(ContextMenuStrip1)
    End Sub

    ''' <summary>
    ''' The bitmap is scanned row by row, and each horizontal run of non-transparent pixels is added
    ''' to the region as a rectangle one pixel high. A fully transparent bitmap gives an empty
    ''' region. For a 5-pixel row of T,A,A,T,A, a run opens at x=1 and closes at x=3 with width 2,
    ''' then x=4 opens and closes a run of width 1.
    ''' </summary>
    Private Function BmpRgn(ByVal Picture As Bitmap, ByVal TransparentColor As Color) As Region
        Dim Width As Integer = Picture.Width
        Dim Height As Integer = Picture.Height
        Dim myRegion As Region = New Region
        myRegion.MakeEmpty()
        Dim rect As Rectangle = New Rectangle
        rect.Height = 1
        Dim y As Integer = 0
        While y <= Height - 1
            ' inRect actually means the previous pixel was transparent. It starts True on each row
            ' so that a run can open at x=0.
            Dim inRect As Boolean = True
            Dim LineColor As Color
            Dim x As Integer = 0
            While x <= Width - 1
                LineColor = Picture.GetPixel(x, y)
                ' A transparent pixel closes an open run. The row's last pixel, when it is not
                ' transparent, is in the run, or starts one of its own, and closes it.
                If LineColor = TransparentColor Then
                    If Not inRect Then
                        rect.Width = x - rect.X
                        myRegion.Union(rect)
                    End If
                Else
                    If inRect Then
                        rect.X = x
                        rect.Y = y
                    End If
                    If x = Width - 1 Then
                        rect.Width = x - rect.X + 1
                        myRegion.Union(rect)
                    End If
                End If
                inRect = LineColor = TransparentColor
                x += 1
            End While
            y += 1
        End While
        Return myRegion
    End Function

    Public Sub addvoicepanel()
    End Sub
End Class
