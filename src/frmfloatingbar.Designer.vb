<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfloatingbar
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
        Me.lblDrag = New System.Windows.Forms.Label
        Me.PicRead = New System.Windows.Forms.Button
        Me.PicPause = New System.Windows.Forms.Button
        Me.PicResume = New System.Windows.Forms.Button
        Me.picwait = New System.Windows.Forms.Label
        Me.PicStop = New System.Windows.Forms.Button
        Me.picsetting = New System.Windows.Forms.Button
        Me.PicMain = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblDrag
        '
        Me.lblDrag.Location = New System.Drawing.Point(0, 0)
        Me.lblDrag.Name = "lblDrag"
        Me.lblDrag.Size = New System.Drawing.Size(80, 32)
        Me.lblDrag.TabIndex = 7
        Me.lblDrag.Text = "Floating Bar"
        Me.lblDrag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicRead
        '
        Me.PicRead.Location = New System.Drawing.Point(84, 4)
        Me.PicRead.Name = "PicRead"
        Me.PicRead.Size = New System.Drawing.Size(64, 24)
        Me.PicRead.TabIndex = 0
        Me.PicRead.Text = "Read"
        '
        'PicPause
        '
        Me.PicPause.Location = New System.Drawing.Point(84, 4)
        Me.PicPause.Name = "PicPause"
        Me.PicPause.Size = New System.Drawing.Size(64, 24)
        Me.PicPause.TabIndex = 1
        Me.PicPause.Text = "Pause"
        Me.PicPause.Visible = False
        '
        'PicResume
        '
        Me.PicResume.Location = New System.Drawing.Point(84, 4)
        Me.PicResume.Name = "PicResume"
        Me.PicResume.Size = New System.Drawing.Size(64, 24)
        Me.PicResume.TabIndex = 2
        Me.PicResume.Text = "Resume"
        Me.PicResume.Visible = False
        '
        'picwait
        '
        Me.picwait.Location = New System.Drawing.Point(84, 4)
        Me.picwait.Name = "picwait"
        Me.picwait.Size = New System.Drawing.Size(64, 24)
        Me.picwait.TabIndex = 3
        Me.picwait.Text = "Wait..."
        Me.picwait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.picwait.Visible = False
        '
        'PicStop
        '
        Me.PicStop.Enabled = False
        Me.PicStop.Location = New System.Drawing.Point(152, 4)
        Me.PicStop.Name = "PicStop"
        Me.PicStop.Size = New System.Drawing.Size(64, 24)
        Me.PicStop.TabIndex = 4
        Me.PicStop.Text = "Stop"
        '
        'picsetting
        '
        Me.picsetting.Location = New System.Drawing.Point(220, 4)
        Me.picsetting.Name = "picsetting"
        Me.picsetting.Size = New System.Drawing.Size(64, 24)
        Me.picsetting.TabIndex = 5
        Me.picsetting.Text = "Settings"
        '
        'PicMain
        '
        Me.PicMain.Location = New System.Drawing.Point(288, 4)
        Me.PicMain.Name = "PicMain"
        Me.PicMain.Size = New System.Drawing.Size(90, 24)
        Me.PicMain.TabIndex = 6
        Me.PicMain.Text = "Main window"
        '
        'frmfloatingbar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(382, 32)
        Me.Controls.Add(Me.PicMain)
        Me.Controls.Add(Me.picsetting)
        Me.Controls.Add(Me.PicStop)
        Me.Controls.Add(Me.picwait)
        Me.Controls.Add(Me.PicResume)
        Me.Controls.Add(Me.PicPause)
        Me.Controls.Add(Me.PicRead)
        Me.Controls.Add(Me.lblDrag)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmfloatingbar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Floating Bar"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDrag As System.Windows.Forms.Label
    Friend WithEvents PicRead As System.Windows.Forms.Button
    Friend WithEvents PicPause As System.Windows.Forms.Button
    Friend WithEvents PicResume As System.Windows.Forms.Button
    Friend WithEvents picwait As System.Windows.Forms.Label
    Friend WithEvents PicStop As System.Windows.Forms.Button
    Friend WithEvents picsetting As System.Windows.Forms.Button
    Friend WithEvents PicMain As System.Windows.Forms.Button
End Class
