''' <summary>
''' Reads a serial number typed across four text boxes, validates it, and on success saves it to
''' settings.xml, shows the splash form and enables frmsystem's wait timer. Loading the form grants
''' four attempts, and each check uses one. Typing moves focus from box to box, and the fourth box
''' starts the check itself. Closing the form without a successful check kills the whole process.
''' </summary>
Public Class frmreg

    Dim count1 As Integer
    Dim str As String
    Public customerstatus2 As Integer
    Dim MBSerialNumber As String


    Public Function checkcode() As Integer

        On Error Resume Next

        Dim intflag As Integer
        Dim strname() As String = New String(5) {}
        Dim strnumber() As String = New String(5) {}
        Dim strdate() As String = New String(5) {}
        Dim strcheck() As String = New String(5) {}
        intflag = 0

        ' The decrement happens before validation. Starting from 4, attempts one to three are
        ' checked (count1 3, 2, 1), but the fourth call reaches 0 and closes the form without
        ' checking the code.
        count1 = count1 - 1
        If count1 <= 0 Then
            Me.Close()
            End
        End If

        registrationcode = Text1.Text & Text2.Text & Text3.Text & Text4.Text

        ' Only a CheckSN result of 111 is accepted. Any other result shows the retry message with
        ' the remaining count and returns 0.
        If clsvadidation.CheckSN(registrationcode) <> 111 Then
            clearbox()
            Return intflag
        End If

        xmlConfigure.SetXML(g_MyDocument & "\settings.xml", "FrmSet", "SN", registrationcode)

        clsvadidation.setserialnumber(registrationcode)

        intflag = 111
        ' This must be set before Me.Close, because FormClosing otherwise closes frmsystem and
        ' kills the process.
        SuccessFlag = True
        Me.Close()
        frmsplash.Show()
        frmsystem.TmrWait.Enabled = True


        Return intflag
    End Function

    Private Sub clearbox()

        On Error Resume Next

        Label1.Visible = True
        str = "Your serial number is not correct, please enter your serial number again. "
        str = str & "You can have more times to try the key number: " & count1

        Label1.Text = str
        Me.Label2.Visible = False

    End Sub

    Private Sub FrmReg_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing the window, or running out of attempts, ends the program unless a code was
        ' accepted.
        If SuccessFlag = False Then
            frmsystem.Close()

            Process.GetCurrentProcess().Kill()
        End If

    End Sub

    Private Sub FrmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        g_FrmName = "FrmReg"
        Me.BackgroundImage = System.Drawing.Image.FromFile(g_AppPath & "/picture/back/reg.jpg")

        count1 = 4

        frmsystem.Visible = False

        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""

    End Sub

    Private Sub NextBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextBtn.Click

        checkcode()

    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        If Len(Text1.Text) = 3 Then
            Text2.Focus()
        End If
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        On Error Resume Next

        If Len(Text2.Text) = 3 Then
            Text3.Focus()
        End If
    End Sub

    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        On Error Resume Next

        If Len(Text3.Text) = 3 Then
            Text4.Focus()
        End If
    End Sub

    Private Sub Text4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text4.KeyPress
        On Error Resume Next

        ' Runs the same check as NextBtn, so this path also uses one attempt.
        If Len(Text4.Text) = 4 Then
            checkcode()
        End If
    End Sub
End Class
