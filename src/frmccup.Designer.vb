<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmccup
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
        Me.lblLine = New System.Windows.Forms.Label
        Me.TxtLine = New System.Windows.Forms.TextBox
        Me.cmdSpeak = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PicClose = New System.Windows.Forms.PictureBox
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLine
        '
        Me.lblLine.AutoSize = True
        Me.lblLine.Location = New System.Drawing.Point(16, 70)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(260, 15)
        Me.lblLine.TabIndex = 0
        Me.lblLine.Text = "Type what to say and press Enter"
        '
        'TxtLine
        '
        Me.TxtLine.Location = New System.Drawing.Point(16, 95)
        Me.TxtLine.Name = "TxtLine"
        Me.TxtLine.Size = New System.Drawing.Size(455, 21)
        Me.TxtLine.TabIndex = 1
        '
        'cmdSpeak
        '
        Me.cmdSpeak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSpeak.Location = New System.Drawing.Point(217, 140)
        Me.cmdSpeak.Name = "cmdSpeak"
        Me.cmdSpeak.Size = New System.Drawing.Size(124, 24)
        Me.cmdSpeak.TabIndex = 2
        Me.cmdSpeak.Text = "&Speak"
        Me.cmdSpeak.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Location = New System.Drawing.Point(349, 140)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(124, 24)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Close"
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
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Conversation Control"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(486, 52)
        Me.Label6.TabIndex = 5
        '
        'PicClose
        '
        Me.PicClose.BackColor = System.Drawing.Color.IndianRed
        Me.PicClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicClose.Location = New System.Drawing.Point(449, 4)
        Me.PicClose.Name = "PicClose"
        Me.PicClose.Size = New System.Drawing.Size(30, 23)
        Me.PicClose.TabIndex = 6
        Me.PicClose.TabStop = False
        '
        'frmccup
        '
        Me.AcceptButton = Me.cmdSpeak
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(486, 180)
        Me.Controls.Add(Me.PicClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSpeak)
        Me.Controls.Add(Me.TxtLine)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.Label6)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmccup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conversation Control"
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents TxtLine As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpeak As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PicClose As System.Windows.Forms.PictureBox
End Class
