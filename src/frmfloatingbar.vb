Public Class frmfloatingbar
    Inherits System.Windows.Forms.Form
    Public Sub PicPause_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub PicResume_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub PicStop_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Public Sub VoiceN_VoiceEnd()
    End Sub
    Public Sub VoiceTotal_VoiceStarted()
    End Sub
    Public Sub VoiceTotal_Needwait()
    End Sub
    Public Sub VoiceLocal_VoiceEnded()
    End Sub
    Public Sub VoiceLocal_HighLightSpokenWord(ByVal P As Long, ByVal l As Long)
    End Sub
End Class
