<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmp3update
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PicClose = New System.Windows.Forms.PictureBox
        Me.lblVoice = New System.Windows.Forms.Label
        Me.cmbVoice = New System.Windows.Forms.ComboBox
        Me.lblSpeed = New System.Windows.Forms.Label
        Me.TrkSpeed = New System.Windows.Forms.TrackBar
        Me.lblSpeedValue = New System.Windows.Forms.Label
        Me.lblFile = New System.Windows.Forms.Label
        Me.TxtFile = New System.Windows.Forms.TextBox
        Me.lblExt = New System.Windows.Forms.Label
        Me.lblPath = New System.Windows.Forms.Label
        Me.cmdConvert = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrkSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(19, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Convert to Audio"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(486, 52)
        Me.Label6.TabIndex = 12
        '
        'PicClose
        '
        Me.PicClose.BackColor = System.Drawing.Color.IndianRed
        Me.PicClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicClose.Location = New System.Drawing.Point(449, 4)
        Me.PicClose.Name = "PicClose"
        Me.PicClose.Size = New System.Drawing.Size(30, 23)
        Me.PicClose.TabIndex = 13
        Me.PicClose.TabStop = False
        '
        'lblVoice
        '
        Me.lblVoice.AutoSize = True
        Me.lblVoice.Location = New System.Drawing.Point(16, 75)
        Me.lblVoice.Name = "lblVoice"
        Me.lblVoice.Size = New System.Drawing.Size(40, 17)
        Me.lblVoice.TabIndex = 0
        Me.lblVoice.Text = "Voice"
        '
        'cmbVoice
        '
        Me.cmbVoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVoice.FormattingEnabled = True
        Me.cmbVoice.Location = New System.Drawing.Point(125, 72)
        Me.cmbVoice.Name = "cmbVoice"
        Me.cmbVoice.Size = New System.Drawing.Size(250, 23)
        Me.cmbVoice.TabIndex = 1
        '
        'lblSpeed
        '
        Me.lblSpeed.AutoSize = True
        Me.lblSpeed.Location = New System.Drawing.Point(16, 115)
        Me.lblSpeed.Name = "lblSpeed"
        Me.lblSpeed.Size = New System.Drawing.Size(45, 17)
        Me.lblSpeed.TabIndex = 2
        Me.lblSpeed.Text = "Speed"
        '
        'TrkSpeed
        '
        Me.TrkSpeed.Location = New System.Drawing.Point(125, 108)
        Me.TrkSpeed.Maximum = 10
        Me.TrkSpeed.Minimum = -10
        Me.TrkSpeed.Name = "TrkSpeed"
        Me.TrkSpeed.Size = New System.Drawing.Size(250, 45)
        Me.TrkSpeed.TabIndex = 3
        '
        'lblSpeedValue
        '
        Me.lblSpeedValue.AutoSize = True
        Me.lblSpeedValue.Location = New System.Drawing.Point(385, 115)
        Me.lblSpeedValue.Name = "lblSpeedValue"
        Me.lblSpeedValue.Size = New System.Drawing.Size(15, 17)
        Me.lblSpeedValue.TabIndex = 4
        Me.lblSpeedValue.Text = "0"
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(16, 165)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(70, 17)
        Me.lblFile.TabIndex = 5
        Me.lblFile.Text = "File name"
        '
        'TxtFile
        '
        Me.TxtFile.Location = New System.Drawing.Point(125, 162)
        Me.TxtFile.Name = "TxtFile"
        Me.TxtFile.Size = New System.Drawing.Size(250, 23)
        Me.TxtFile.TabIndex = 6
        '
        'lblExt
        '
        Me.lblExt.AutoSize = True
        Me.lblExt.Location = New System.Drawing.Point(380, 165)
        Me.lblExt.Name = "lblExt"
        Me.lblExt.Size = New System.Drawing.Size(35, 17)
        Me.lblExt.TabIndex = 7
        Me.lblExt.Text = ".wav"
        '
        'lblPath
        '
        Me.lblPath.Location = New System.Drawing.Point(16, 200)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(455, 45)
        Me.lblPath.TabIndex = 8
        '
        'cmdConvert
        '
        Me.cmdConvert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdConvert.Location = New System.Drawing.Point(217, 260)
        Me.cmdConvert.Name = "cmdConvert"
        Me.cmdConvert.Size = New System.Drawing.Size(124, 24)
        Me.cmdConvert.TabIndex = 9
        Me.cmdConvert.Text = "&Convert"
        Me.cmdConvert.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(349, 260)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(124, 24)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmmp3update
        '
        Me.AcceptButton = Me.cmdConvert
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(486, 301)
        Me.Controls.Add(Me.PicClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdConvert)
        Me.Controls.Add(Me.lblPath)
        Me.Controls.Add(Me.lblExt)
        Me.Controls.Add(Me.TxtFile)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.lblSpeedValue)
        Me.Controls.Add(Me.TrkSpeed)
        Me.Controls.Add(Me.lblSpeed)
        Me.Controls.Add(Me.cmbVoice)
        Me.Controls.Add(Me.lblVoice)
        Me.Controls.Add(Me.Label6)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmmp3update"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convert to Audio"
        CType(Me.PicClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrkSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PicClose As System.Windows.Forms.PictureBox
    Friend WithEvents lblVoice As System.Windows.Forms.Label
    Friend WithEvents cmbVoice As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents TrkSpeed As System.Windows.Forms.TrackBar
    Friend WithEvents lblSpeedValue As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents TxtFile As System.Windows.Forms.TextBox
    Friend WithEvents lblExt As System.Windows.Forms.Label
    Friend WithEvents lblPath As System.Windows.Forms.Label
    Friend WithEvents cmdConvert As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
