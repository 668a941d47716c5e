<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFind
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFind))
        Me.lblFind = New System.Windows.Forms.Label
        Me.lblReplace = New System.Windows.Forms.Label
        Me.TxtFind = New System.Windows.Forms.ComboBox
        Me.TxtReplace = New System.Windows.Forms.ComboBox
        Me.chkWholeWord = New System.Windows.Forms.CheckBox
        Me.chkMatchCase = New System.Windows.Forms.CheckBox
        Me.cmdFind = New System.Windows.Forms.Button
        Me.cmdReplace = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdReplaceAll = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblFind
        '
        Me.lblFind.AutoSize = True
        Me.lblFind.BackColor = System.Drawing.Color.Transparent
        Me.lblFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFind.Location = New System.Drawing.Point(16, 75)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Size = New System.Drawing.Size(35, 17)
        Me.lblFind.TabIndex = 0
        Me.lblFind.Tag = "2067"
        Me.lblFind.Text = "Find"
        '
        'lblReplace
        '
        Me.lblReplace.AutoSize = True
        Me.lblReplace.BackColor = System.Drawing.Color.Transparent
        Me.lblReplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplace.Location = New System.Drawing.Point(16, 115)
        Me.lblReplace.Name = "lblReplace"
        Me.lblReplace.Size = New System.Drawing.Size(92, 17)
        Me.lblReplace.TabIndex = 1
        Me.lblReplace.Tag = "2063"
        Me.lblReplace.Text = "Replace With"
        '
        'TxtFind
        '
        Me.TxtFind.FormattingEnabled = True
        Me.TxtFind.Location = New System.Drawing.Point(125, 75)
        Me.TxtFind.Name = "TxtFind"
        Me.TxtFind.Size = New System.Drawing.Size(147, 23)
        Me.TxtFind.TabIndex = 2
        '
        'TxtReplace
        '
        Me.TxtReplace.FormattingEnabled = True
        Me.TxtReplace.Location = New System.Drawing.Point(125, 115)
        Me.TxtReplace.Name = "TxtReplace"
        Me.TxtReplace.Size = New System.Drawing.Size(147, 23)
        Me.TxtReplace.TabIndex = 3
        '
        'chkWholeWord
        '
        Me.chkWholeWord.AutoSize = True
        Me.chkWholeWord.BackColor = System.Drawing.Color.Transparent
        Me.chkWholeWord.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkWholeWord.Location = New System.Drawing.Point(21, 168)
        Me.chkWholeWord.Name = "chkWholeWord"
        Me.chkWholeWord.Size = New System.Drawing.Size(147, 19)
        Me.chkWholeWord.TabIndex = 4
        Me.chkWholeWord.Tag = "10007"
        Me.chkWholeWord.Text = "Find Whole Word &Only"
        Me.chkWholeWord.UseVisualStyleBackColor = False
        '
        'chkMatchCase
        '
        Me.chkMatchCase.AutoSize = True
        Me.chkMatchCase.BackColor = System.Drawing.Color.Transparent
        Me.chkMatchCase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMatchCase.Location = New System.Drawing.Point(21, 222)
        Me.chkMatchCase.Name = "chkMatchCase"
        Me.chkMatchCase.Size = New System.Drawing.Size(91, 19)
        Me.chkMatchCase.TabIndex = 5
        Me.chkMatchCase.Tag = "10008"
        Me.chkMatchCase.Text = "Match Ca&se"
        Me.chkMatchCase.UseVisualStyleBackColor = False
        '
        'cmdFind
        '
        Me.cmdFind.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdFind.Location = New System.Drawing.Point(349, 75)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(124, 24)
        Me.cmdFind.TabIndex = 6
        Me.cmdFind.Tag = "2060"
        Me.cmdFind.Text = "&Find"
        Me.cmdFind.UseVisualStyleBackColor = True
        '
        'cmdReplace
        '
        Me.cmdReplace.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReplace.Location = New System.Drawing.Point(349, 127)
        Me.cmdReplace.Name = "cmdReplace"
        Me.cmdReplace.Size = New System.Drawing.Size(124, 24)
        Me.cmdReplace.TabIndex = 7
        Me.cmdReplace.Tag = "2061"
        Me.cmdReplace.Text = "&Replace..."
        Me.cmdReplace.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Location = New System.Drawing.Point(351, 179)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(124, 24)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Tag = "5020"
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdReplaceAll
        '
        Me.cmdReplaceAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReplaceAll.Location = New System.Drawing.Point(349, 234)
        Me.cmdReplaceAll.Name = "cmdReplaceAll"
        Me.cmdReplaceAll.Size = New System.Drawing.Size(124, 24)
        Me.cmdReplaceAll.TabIndex = 9
        Me.cmdReplaceAll.Tag = "2062"
        Me.cmdReplaceAll.Text = "Replace &All"
        Me.cmdReplaceAll.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(19, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Find and Replace"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(482, 52)
        Me.Label6.TabIndex = 12
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(449, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 23)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'FrmFind
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(486, 301)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdReplaceAll)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdReplace)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.chkMatchCase)
        Me.Controls.Add(Me.chkWholeWord)
        Me.Controls.Add(Me.TxtReplace)
        Me.Controls.Add(Me.TxtFind)
        Me.Controls.Add(Me.lblReplace)
        Me.Controls.Add(Me.lblFind)
        Me.Controls.Add(Me.Label6)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFind"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "5408"
        Me.Text = "Find & Replace"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents lblReplace As System.Windows.Forms.Label
    Friend WithEvents TxtFind As System.Windows.Forms.ComboBox
    Friend WithEvents TxtReplace As System.Windows.Forms.ComboBox
    Friend WithEvents chkWholeWord As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFind As System.Windows.Forms.Button
    Friend WithEvents cmdReplace As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdReplaceAll As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
