<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmcheckupdate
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
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdLater = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblUpdate
        '
        Me.lblUpdate.Location = New System.Drawing.Point(20, 20)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(320, 40)
        Me.lblUpdate.TabIndex = 0
        Me.lblUpdate.Text = "A new version of DallaRix is available."
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(130, 70)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(100, 28)
        Me.cmdDownload.TabIndex = 1
        Me.cmdDownload.Text = "Download"
        '
        'cmdLater
        '
        Me.cmdLater.Location = New System.Drawing.Point(240, 70)
        Me.cmdLater.Name = "cmdLater"
        Me.cmdLater.Size = New System.Drawing.Size(100, 28)
        Me.cmdLater.TabIndex = 2
        Me.cmdLater.Text = "Later"
        '
        'Frmcheckupdate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(360, 116)
        Me.Controls.Add(Me.cmdLater)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.lblUpdate)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frmcheckupdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Update"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdLater As System.Windows.Forms.Button
End Class
