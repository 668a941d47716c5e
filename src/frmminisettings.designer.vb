<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmminisettings
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmminisettings))
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.GTrackBar3 = New gTrackBar.gTrackBar()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.USSpanishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrenchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbreader = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PicClose = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboSelect = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CMBNetVoice = New System.Windows.Forms.ComboBox()
        Me.CMBLang = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox10
        '
        Me.PictureBox10.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(53, 184)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 58
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(54, 106)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox9.TabIndex = 57
        Me.PictureBox9.TabStop = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DarkOrange
        Me.Label57.Location = New System.Drawing.Point(413, 189)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(24, 18)
        Me.Label57.TabIndex = 56
        Me.Label57.Text = "-1"
        '
        'GTrackBar3
        '
        Me.GTrackBar3.AButColorA = System.Drawing.Color.Transparent
        Me.GTrackBar3.AButColorB = System.Drawing.Color.Transparent
        Me.GTrackBar3.AButColorBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ArrowColorDown = System.Drawing.Color.Transparent
        Me.GTrackBar3.ArrowColorHover = System.Drawing.Color.Transparent
        Me.GTrackBar3.ArrowColorUp = System.Drawing.Color.Transparent
        Me.GTrackBar3.BackColor = System.Drawing.Color.Transparent
        Me.GTrackBar3.BorderColor = System.Drawing.Color.Transparent
        Me.GTrackBar3.BorderShow = False
        Me.GTrackBar3.BrushDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GTrackBar3.BrushStyle = gTrackBar.gTrackBar.eBrushStyle.Solid
        Me.GTrackBar3.ChangeLarge = 1
        Me.GTrackBar3.ChangeSmall = 1
        Me.GTrackBar3.ColorDown = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorDownBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorDownHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorHover = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorHoverBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorHoverHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorUp = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorUpBorder = System.Drawing.Color.Transparent
        Me.GTrackBar3.ColorUpHiLt = System.Drawing.Color.Transparent
        Me.GTrackBar3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GTrackBar3.FloatValue = True
        Me.GTrackBar3.FloatValueFont = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GTrackBar3.FloatValueFontColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.Label = Nothing
        Me.GTrackBar3.LabelAlighnment = System.Drawing.StringAlignment.Near
        Me.GTrackBar3.LabelColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.LabelFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.GTrackBar3.LabelPadding = New System.Windows.Forms.Padding(3)
        Me.GTrackBar3.LabelShow = False
        Me.GTrackBar3.Location = New System.Drawing.Point(138, 189)
        Me.GTrackBar3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GTrackBar3.MaxValue = 10
        Me.GTrackBar3.MinValue = -10
        Me.GTrackBar3.Name = "GTrackBar3"
        Me.GTrackBar3.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.GTrackBar3.ShowFocus = False
        Me.GTrackBar3.Size = New System.Drawing.Size(270, 19)
        Me.GTrackBar3.SliderCapEnd = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar3.SliderCapStart = System.Drawing.Drawing2D.LineCap.Round
        Me.GTrackBar3.SliderColorHigh = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(99, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.GTrackBar3.SliderColorLow = System.Drawing.Color.DarkOrange
        Me.GTrackBar3.SliderFocalPt = CType(resources.GetObject("GTrackBar3.SliderFocalPt"), System.Drawing.PointF)
        Me.GTrackBar3.SliderHighlightPt = CType(resources.GetObject("GTrackBar3.SliderHighlightPt"), System.Drawing.PointF)
        Me.GTrackBar3.SliderImage = CType(resources.GetObject("GTrackBar3.SliderImage"), System.Drawing.Bitmap)
        Me.GTrackBar3.SliderShape = gTrackBar.gTrackBar.eShape.Round
        Me.GTrackBar3.SliderSize = New System.Drawing.Size(18, 18)
        Me.GTrackBar3.SliderWidthHigh = 5
        Me.GTrackBar3.SliderWidthLow = 5
        Me.GTrackBar3.TabIndex = 55
        Me.GTrackBar3.TickColor = System.Drawing.Color.DarkGray
        Me.GTrackBar3.TickInterval = 10
        Me.GTrackBar3.TickType = gTrackBar.gTrackBar.eTickType.Adaptive
        Me.GTrackBar3.TickWidth = 5
        Me.GTrackBar3.UpDownAutoWidth = True
        Me.GTrackBar3.UpDownShow = True
        Me.GTrackBar3.UpDownWidth = 30
        Me.GTrackBar3.Value = 0
        Me.GTrackBar3.ValueBox = gTrackBar.gTrackBar.eValueBox.Integer
        Me.GTrackBar3.ValueBoxBackColor = System.Drawing.Color.White
        Me.GTrackBar3.ValueBoxBorder = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.ValueBoxFont = New System.Drawing.Font("Arial", 8.25!)
        Me.GTrackBar3.ValueBoxFontColor = System.Drawing.Color.MediumBlue
        Me.GTrackBar3.ValueBoxShape = gTrackBar.gTrackBar.eShape.Rectangle
        Me.GTrackBar3.ValueBoxSize = New System.Drawing.Size(30, 20)
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(92, 189)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(49, 16)
        Me.Label55.TabIndex = 54
        Me.Label55.Text = "Speed"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(92, 111)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(61, 16)
        Me.Label54.TabIndex = 53
        Me.Label54.Text = "Speaker"
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(360, 250)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(88, 28)
        Me.PictureBox8.TabIndex = 64
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(250, 250)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(88, 28)
        Me.PictureBox7.TabIndex = 63
        Me.PictureBox7.TabStop = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KateToolStripMenuItem, Me.SamToolStripMenuItem, Me.PeterToolStripMenuItem, Me.HeatherToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(123, 92)
        '
        'KateToolStripMenuItem
        '
        Me.KateToolStripMenuItem.Name = "KateToolStripMenuItem"
        Me.KateToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.KateToolStripMenuItem.Text = "Kate"
        '
        'SamToolStripMenuItem
        '
        Me.SamToolStripMenuItem.Name = "SamToolStripMenuItem"
        Me.SamToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.SamToolStripMenuItem.Text = "Sam"
        '
        'PeterToolStripMenuItem
        '
        Me.PeterToolStripMenuItem.Name = "PeterToolStripMenuItem"
        Me.PeterToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.PeterToolStripMenuItem.Text = "Peter"
        '
        'HeatherToolStripMenuItem
        '
        Me.HeatherToolStripMenuItem.Name = "HeatherToolStripMenuItem"
        Me.HeatherToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.HeatherToolStripMenuItem.Text = "Heather"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.USSpanishToolStripMenuItem, Me.FrenchToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(138, 48)
        '
        'USSpanishToolStripMenuItem
        '
        Me.USSpanishToolStripMenuItem.Name = "USSpanishToolStripMenuItem"
        Me.USSpanishToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.USSpanishToolStripMenuItem.Text = "USSpanish"
        '
        'FrenchToolStripMenuItem
        '
        Me.FrenchToolStripMenuItem.Name = "FrenchToolStripMenuItem"
        Me.FrenchToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.FrenchToolStripMenuItem.Text = "French"
        '
        'cmbreader
        '
        Me.cmbreader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbreader.DropDownWidth = 250
        Me.cmbreader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbreader.FormattingEnabled = True
        Me.cmbreader.Location = New System.Drawing.Point(316, 108)
        Me.cmbreader.Name = "cmbreader"
        Me.cmbreader.Size = New System.Drawing.Size(148, 23)
        Me.cmbreader.TabIndex = 65
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 24)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Settings"
        '
        'PicClose
        '
        Me.PicClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicClose.Image = CType(resources.GetObject("PicClose.Image"), System.Drawing.Image)
        Me.PicClose.Location = New System.Drawing.Point(449, 4)
        Me.PicClose.Name = "PicClose"
        Me.PicClose.Size = New System.Drawing.Size(30, 23)
        Me.PicClose.TabIndex = 67
        Me.PicClose.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(479, 52)
        Me.Label2.TabIndex = 68
        '
        'ComboSelect
        '
        Me.ComboSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSelect.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSelect.FormattingEnabled = True
        Me.ComboSelect.Location = New System.Drawing.Point(167, 107)
        Me.ComboSelect.Name = "ComboSelect"
        Me.ComboSelect.Size = New System.Drawing.Size(103, 23)
        Me.ComboSelect.TabIndex = 69
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(283, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 1)
        Me.Label3.TabIndex = 70
        '
        'CMBNetVoice
        '
        Me.CMBNetVoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBNetVoice.FormattingEnabled = True
        Me.CMBNetVoice.Location = New System.Drawing.Point(316, 122)
        Me.CMBNetVoice.Name = "CMBNetVoice"
        Me.CMBNetVoice.Size = New System.Drawing.Size(148, 25)
        Me.CMBNetVoice.TabIndex = 72
        '
        'CMBLang
        '
        Me.CMBLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBLang.FormattingEnabled = True
        Me.CMBLang.Location = New System.Drawing.Point(316, 93)
        Me.CMBLang.Name = "CMBLang"
        Me.CMBLang.Size = New System.Drawing.Size(148, 25)
        Me.CMBLang.TabIndex = 71
        '
        'frmminisettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(486, 301)
        Me.Controls.Add(Me.CMBNetVoice)
        Me.Controls.Add(Me.CMBLang)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboSelect)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.PicClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.cmbreader)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GTrackBar3)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmminisettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents GTrackBar3 As gTrackBar.gTrackBar
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents KateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PeterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents USSpanishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrenchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbreader As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PicClose As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CMBNetVoice As System.Windows.Forms.ComboBox
    Friend WithEvents CMBLang As System.Windows.Forms.ComboBox
End Class
