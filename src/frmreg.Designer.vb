<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmreg))
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.NextBtn = New System.Windows.Forms.Button
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(49, 284)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(509, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Please enter the Serial Number below and then click ""Next"" to activate the produc" & _
            "t.."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(42, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(463, 54)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'NextBtn
        '
        Me.NextBtn.Location = New System.Drawing.Point(408, 420)
        Me.NextBtn.Name = "NextBtn"
        Me.NextBtn.Size = New System.Drawing.Size(100, 29)
        Me.NextBtn.TabIndex = 11
        Me.NextBtn.Text = "Next"
        Me.NextBtn.UseVisualStyleBackColor = True
        '
        'Text4
        '
        Me.Text4.Location = New System.Drawing.Point(408, 333)
        Me.Text4.MaxLength = 4
        Me.Text4.Name = "Text4"
        Me.Text4.Size = New System.Drawing.Size(100, 21)
        Me.Text4.TabIndex = 10
        '
        'Text3
        '
        Me.Text3.Location = New System.Drawing.Point(287, 333)
        Me.Text3.MaxLength = 4
        Me.Text3.Name = "Text3"
        Me.Text3.Size = New System.Drawing.Size(100, 21)
        Me.Text3.TabIndex = 9
        '
        'Text2
        '
        Me.Text2.Location = New System.Drawing.Point(166, 333)
        Me.Text2.MaxLength = 4
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(100, 21)
        Me.Text2.TabIndex = 8
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(45, 333)
        Me.Text1.MaxLength = 4
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(100, 21)
        Me.Text1.TabIndex = 7
        '
        'frmreg
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(586, 480)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NextBtn)
        Me.Controls.Add(Me.Text4)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmreg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DallaRix"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NextBtn As System.Windows.Forms.Button
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
End Class
