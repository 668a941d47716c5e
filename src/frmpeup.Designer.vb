<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpeup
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
        Me.lvWords = New System.Windows.Forms.ListView
        Me.ColWord = New System.Windows.Forms.ColumnHeader
        Me.ColReplace = New System.Windows.Forms.ColumnHeader
        Me.lblWord = New System.Windows.Forms.Label
        Me.TxtWord = New System.Windows.Forms.TextBox
        Me.lblReplace = New System.Windows.Forms.Label
        Me.TxtReplace = New System.Windows.Forms.TextBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdChange = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PicClose = New System.Windows.Forms.PictureBox
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvWords
        '
        Me.lvWords.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColWord, Me.ColReplace})
        Me.lvWords.FullRowSelect = True
        Me.lvWords.HideSelection = False
        Me.lvWords.Location = New System.Drawing.Point(16, 65)
        Me.lvWords.MultiSelect = False
        Me.lvWords.Name = "lvWords"
        Me.lvWords.Size = New System.Drawing.Size(455, 155)
        Me.lvWords.TabIndex = 0
        Me.lvWords.UseCompatibleStateImageBehavior = False
        Me.lvWords.View = System.Windows.Forms.View.Details
        '
        'ColWord
        '
        Me.ColWord.Text = "Word"
        Me.ColWord.Width = 200
        '
        'ColReplace
        '
        Me.ColReplace.Text = "Pronounce as"
        Me.ColReplace.Width = 230
        '
        'lblWord
        '
        Me.lblWord.AutoSize = True
        Me.lblWord.Location = New System.Drawing.Point(16, 235)
        Me.lblWord.Name = "lblWord"
        Me.lblWord.Size = New System.Drawing.Size(40, 15)
        Me.lblWord.TabIndex = 1
        Me.lblWord.Text = "Word"
        '
        'TxtWord
        '
        Me.TxtWord.Location = New System.Drawing.Point(125, 232)
        Me.TxtWord.Name = "TxtWord"
        Me.TxtWord.Size = New System.Drawing.Size(210, 21)
        Me.TxtWord.TabIndex = 2
        '
        'lblReplace
        '
        Me.lblReplace.AutoSize = True
        Me.lblReplace.Location = New System.Drawing.Point(16, 265)
        Me.lblReplace.Name = "lblReplace"
        Me.lblReplace.Size = New System.Drawing.Size(80, 15)
        Me.lblReplace.TabIndex = 3
        Me.lblReplace.Text = "Pronounce as"
        '
        'TxtReplace
        '
        Me.TxtReplace.Location = New System.Drawing.Point(125, 262)
        Me.TxtReplace.Name = "TxtReplace"
        Me.TxtReplace.Size = New System.Drawing.Size(210, 21)
        Me.TxtReplace.TabIndex = 4
        '
        'cmdAdd
        '
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAdd.Location = New System.Drawing.Point(349, 230)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(124, 24)
        Me.cmdAdd.TabIndex = 5
        Me.cmdAdd.Text = "&Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdChange
        '
        Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdChange.Location = New System.Drawing.Point(349, 260)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(124, 24)
        Me.cmdChange.TabIndex = 6
        Me.cmdChange.Text = "C&hange"
        Me.cmdChange.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDelete.Location = New System.Drawing.Point(349, 290)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(124, 24)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.Text = "&Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSave.Location = New System.Drawing.Point(217, 330)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(124, 24)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Location = New System.Drawing.Point(349, 330)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(124, 24)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(19, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Pronunciation Editor"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(486, 52)
        Me.Label6.TabIndex = 11
        '
        'PicClose
        '
        Me.PicClose.BackColor = System.Drawing.Color.IndianRed
        Me.PicClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicClose.Location = New System.Drawing.Point(449, 4)
        Me.PicClose.Name = "PicClose"
        Me.PicClose.Size = New System.Drawing.Size(30, 23)
        Me.PicClose.TabIndex = 12
        Me.PicClose.TabStop = False
        '
        'frmpeup
        '
        Me.AcceptButton = Me.cmdAdd
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(486, 370)
        Me.Controls.Add(Me.PicClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdChange)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.TxtReplace)
        Me.Controls.Add(Me.lblReplace)
        Me.Controls.Add(Me.TxtWord)
        Me.Controls.Add(Me.lblWord)
        Me.Controls.Add(Me.lvWords)
        Me.Controls.Add(Me.Label6)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpeup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pronunciation Editor"
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvWords As System.Windows.Forms.ListView
    Friend WithEvents ColWord As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColReplace As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblWord As System.Windows.Forms.Label
    Friend WithEvents TxtWord As System.Windows.Forms.TextBox
    Friend WithEvents lblReplace As System.Windows.Forms.Label
    Friend WithEvents TxtReplace As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdChange As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PicClose As System.Windows.Forms.PictureBox
End Class
