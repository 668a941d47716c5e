' Requests text-to-speech audio from a web service and reports the outcome through a
' caller-supplied callback. getAudioAsync fills a request structure and passes it to startRequest.
' startRequest builds the query URL, starts a WebClient download that carries the structure as its
' user state, and registers a thread-pool wait that cancels the download if it is not finished
' within the timeout. _wc_DownloadDataCompleted ends that wait and compares the response body with
' the known error replies. It retries once on a bad request token, a bad user token or a busy
' reply, and otherwise saves the bytes to the file path.
Imports System.Text
Imports System.Net
Imports System.Threading
Imports System.IO

Public Class dueeTTS
    Const ERROR_INVALIDREQUESTTOKEN As String = "{""rst"":""ERROR_INVALIDREQUESTTOKEN""}"
    Const ERROR_INVALIDUSERTOKEN As String = "{""rst"":""ERROR_INVALIDUSERTOKEN""}"
    Const ERROR_NOENOUGHQUOTA As String = "{""rst"":""ERROR_NOENOUGHQUOTA""}"
    Const ERROR_UNKNOWN As String = "{""rst"":""ERROR_UNKNOWN""}"
    Const ERROR_INVALIDPARAMS As String = "{""rst"":""ERROR_INVALIDPARAMS""}"
    Const ERROR_DEPRECATED As String = "{""rst"":""ERROR_DEPRECATED""}"
    Const ERROR_BUSY As String = "{""rst"":""ERROR_BUZY""}"

    ''' <summary>
    ''' When isAudio is True, info is the saved file path; otherwise it is one of the error strings.
    ''' </summary>
    Public Delegate Sub getAudioCallback(ByVal isAudio As Boolean, ByVal info As String)

    ''' <summary>
    ''' Boxed as download and wait state, so each handler unboxes and works on its own copy; changes
    ''' made in one copy reach later attempts only by being passed on to startRequest.
    ''' </summary>
    Public Structure getAudioRequestStc
        Public _cb As getAudioCallback
        Public _text As String
        Public _reader As Integer
        Public _speed As Integer
        Public _filepath As String
        Public _requestToken As String
        Public _recognKey As String

        ''' <summary>
        ''' Each starts True and is cleared before the single retry allowed for that kind of error.
        ''' </summary>
        Public isFirstRequestTokenError As Boolean
        Public isFirstUserTokenError As Boolean
        Public isFirstBusyError As Boolean
        Public timeLock As ManualResetEvent
        Public timeOutms As Integer
        Public _wc As WebClient
    End Structure

    ''' <summary>
    ''' ByRef, so the WebClient and the new event are stored in the caller's structure before it is
    ''' boxed for the download.
    ''' </summary>
    Private Shared Sub startRequest(ByRef requestStc As getAudioRequestStc)
        On Error Resume Next

        ' Retries pass a structure that already holds the WebClient, so the client is reused and
        ' its completed handler is attached only once.
        If (requestStc._wc Is Nothing) Then
            requestStc._wc = New WebClient()
            AddHandler requestStc._wc.DownloadDataCompleted, AddressOf _wc_DownloadDataCompleted
        End If

        Dim url As String = "http://api.tts.example/v2/tts?t=" & requestStc._text & "&r=" & requestStc._reader & "&s=" & requestStc._speed & "&requesttoken=" & requestStc._requestToken
        ' The recognkey parameter is added only when a key was given.
        If (requestStc._recognKey IsNot Nothing) Then
            url &= "&recognkey=" & requestStc._recognKey
        End If


        ' A WebClient allows one pending operation, so any running download is cancelled first.
        ' Each attempt waits on an event of its own, so a retry cannot hide the Set that ends the
        ' previous attempt's wait.
        requestStc.timeLock = New ManualResetEvent(False)
        requestStc._wc.CancelAsync()
        ' The structure is boxed here, after timeLock is assigned, so the completed handler
        ' signals this attempt's event.
        requestStc._wc.DownloadDataAsync(New Uri(url), requestStc)

        ' The wait runs once, with executeOnlyOnce True. It ends either when the completed handler
        ' sets the event or after timeOutms, which defaults to 30000 ms.
        ThreadPool.RegisterWaitForSingleObject(requestStc.timeLock, New WaitOrTimerCallback(AddressOf TimeoutCallback), requestStc, requestStc.timeOutms, True)
    End Sub

    ''' <summary>
    ''' The structure is passed by value, so clearing _wc affects only this copy; the cancel still
    ''' reaches the shared WebClient. Any exception is ignored.
    ''' </summary>
    Public Shared Sub CancelAudioAsync(requestStc As getAudioRequestStc)
        Try
            If (requestStc._wc IsNot Nothing) Then
                requestStc._wc.CancelAsync()
                requestStc._wc = Nothing
                GC.Collect()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The returned structure holds the WebClient created by startRequest, which lets the caller
    ''' pass it to CancelAudioAsync.
    ''' </summary>
    Public Shared Function getAudioAsync(cb As getAudioCallback, text As String, reader As Integer, speed As Integer, filepath As String, requestToken As String, recognKey As String, Optional timeoutms As Integer = 30000) As getAudioRequestStc
        On Error Resume Next

        Dim requestStc As getAudioRequestStc = New getAudioRequestStc()
        requestStc._cb = cb
        requestStc._text = text
        requestStc._reader = reader
        requestStc._speed = speed
        requestStc._filepath = filepath
        requestStc._requestToken = requestToken
        requestStc._recognKey = recognKey
        requestStc.isFirstRequestTokenError = True
        requestStc.isFirstUserTokenError = True
        requestStc.isFirstBusyError = True
        requestStc._wc = Nothing
        requestStc.timeOutms = timeoutms

        startRequest(requestStc)

        Return requestStc
    End Function

    ''' <summary>
    ''' When timedOut is False, the completed handler already set the event, so nothing is done. A
    ''' cancel makes the completed handler report ERROR_UNKNOWN.
    ''' </summary>
    Private Shared Sub TimeoutCallback(ByVal state As Object, ByVal timedOut As Boolean)
        If timedOut Then
            Dim requestStc As getAudioRequestStc = CType(state, getAudioRequestStc)

            If state IsNot Nothing Then
                requestStc._wc.CancelAsync()
            End If
        End If
    End Sub

    Private Shared Sub _wc_DownloadDataCompleted(sender As Object, e As System.Net.DownloadDataCompletedEventArgs)
        Try
            Dim requestStc As getAudioRequestStc = New getAudioRequestStc()
            If e.UserState IsNot Nothing Then
                requestStc = CType(e.UserState, getAudioRequestStc)
            End If
            ' Setting the event ends this attempt's timeout wait before any retry makes a new
            ' event.
            requestStc.timeLock.Set()

            ' Covers timeouts and CancelAudioAsync as well as network errors.
            If (e.Cancelled Or e.Error IsNot Nothing) Then
                requestStc._cb.Invoke(False, ERROR_UNKNOWN)
                Return
            End If

            Dim result As Byte() = e.Result
            If result IsNot Nothing Then
                ' The whole body is decoded as UTF-8 and compared for exact equality with the
                ' error constants.
                Dim reStr As String = System.Text.Encoding.UTF8.GetString(result)

                Select Case reStr
                    Case ERROR_INVALIDREQUESTTOKEN
                        ' A fresh token comes from getrequesttoken. The cleared flag travels in
                        ' this copy into the next download, so a second rejection goes to the
                        ' callback.
                        If (requestStc.isFirstRequestTokenError) Then
                            requestStc.isFirstRequestTokenError = False
                            requestStc._requestToken = Nothing
                            requestStc._requestToken = getrequesttoken()
                            startRequest(requestStc)
                        Else
                            requestStc._cb.Invoke(False, reStr)
                        End If
                    Case ERROR_INVALIDUSERTOKEN
                        ' Retried once with the same tokens.
                        If (requestStc.isFirstUserTokenError) Then
                            requestStc.isFirstUserTokenError = False
                            startRequest(requestStc)
                        Else
                            requestStc._cb.Invoke(False, reStr)
                        End If
                    ' Quota errors are reported without a retry.
                    Case ERROR_NOENOUGHQUOTA
                        requestStc._cb.Invoke(False, reStr)
                    Case ERROR_INVALIDPARAMS, ERROR_UNKNOWN
                        requestStc._cb.Invoke(False, reStr)
                    Case ERROR_DEPRECATED
                        ' The callback is not invoked in this case.
                        MsgBox("Please update to the latest version", MsgBoxStyle.OkOnly, "DallaRix")
                    ' Retried once; a second busy reply goes to the callback as ERROR_UNKNOWN.
                    Case ERROR_BUSY
                        If (requestStc.isFirstBusyError) Then
                            requestStc.isFirstBusyError = False
                            startRequest(requestStc)
                        Else
                            requestStc._cb.Invoke(False, ERROR_UNKNOWN)
                        End If
                    ' Any other body is taken to be audio; a file that cannot be written reports
                    ' ERROR_UNKNOWN.
                    Case Else
                        Try
                            ' An existing file at the path is overwritten.
                            File.WriteAllBytes(requestStc._filepath, result)
                        Catch ex As Exception
                            requestStc._cb.Invoke(False, ERROR_UNKNOWN)
                            Return
                        End Try
                        requestStc._cb.Invoke(True, requestStc._filepath)
                End Select
            Else
                ' A missing result is reported like any other failure.
                requestStc._cb.Invoke(False, ERROR_UNKNOWN)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
