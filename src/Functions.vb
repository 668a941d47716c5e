Imports System.IO

''' <summary>
''' Shared helpers: the error log written from Catch blocks and the cache name of an online sentence.
''' </summary>
Public Module Functions

    ''' <summary>
    ''' Appends one line to log.txt in the VelteRel folder; never throws, as it is called inside Catch blocks.
    ''' </summary>
    Public Sub WriteLog(ByVal className As String, ByVal subName As String, ByVal message As String)
        Try
            File.AppendAllText(Path.Combine(g_MyDocument, "log.txt"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & className & "." & subName & ": " & message & vbCrLf)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A file-name-safe hash of the sentence, the reader and the speed.
    ''' </summary>
    Public Function getstrMD5(ByVal text As String, ByVal readerId As Integer, ByVal speed As Integer) As String
        Return getmd5(text & "|" & readerId & "|" & speed)
    End Function
End Module
