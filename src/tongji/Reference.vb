' Acts as a SOAP client for a remote service with two operations: one sends two strings and gets a
' Boolean back, and the other takes no arguments and returns a string. Each operation can be
' called synchronously, returning element 0 of the response array. It can also be called
' asynchronously: InvokeAsync runs the call, and a private callback wraps the outcome in a typed
' event-args object and raises the matching event. The endpoint comes from application settings at
' construction. The Url and UseDefaultCredentials overrides share a flag, so credentials switched
' on automatically for a local endpoint are switched off again when moving to a non-local address,
' unless the caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace tongji
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private RecordTimeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private returnTimeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or when the starting address
        ''' was not local. While it is true, the Url setter never changes credentials, so it only
        ''' undoes the default the constructor applied.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = Global.DrareZo.My.MySettings.Default.DrareZo_tongji_Service
            ' A localhost address on port 1024 or above gets default credentials, and the flag
            ' stays false so a later move to a remote Url can revert them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local start, the flag is set so the Url setter leaves credentials
                ' alone for the life of this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' For example, after construction with host localhost on port 8080, setting a
                ' remote host clears default credentials through MyBase, which leaves the flag
                ' false. Setting another localhost address on a high port keeps them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, stops the Url setter from resetting
                ' credentials later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RecordTimeCompleted As RecordTimeCompletedEventHandler
        
        Public Event returnTimeCompleted As returnTimeCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RecordTime", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RecordTime(ByVal R As String, ByVal remark As String) As Boolean
            ' Invoke sends both strings as wrapped literal parameters under the RecordTime action,
            ' and element 0 of the returned array carries the operation's return value.
            Dim results() As Object = Me.Invoke("RecordTime", New Object() {R, remark})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RecordTimeAsync(ByVal R As String, ByVal remark As String)
            Me.RecordTimeAsync(R, remark, Nothing)
        End Sub
        
        Public Overloads Sub RecordTimeAsync(ByVal R As String, ByVal remark As String, ByVal userState As Object)
            ' The callback delegate is created once, on the first async call, and reused for every
            ' later call on this instance.
            If (Me.RecordTimeOperationCompleted Is Nothing) Then
                Me.RecordTimeOperationCompleted = AddressOf Me.OnRecordTimeOperationCompleted
            End If
            ' userState is handed back in the completion event, and the same object lets
            ' CancelAsync target this call.
            Me.InvokeAsync("RecordTime", New Object() {R, remark}, Me.RecordTimeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecordTimeOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the completion is dropped, including any error it carried.
            If (Not (Me.RecordTimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Result is not read here, so an error or cancellation only surfaces when a
                ' handler reads e.Result.
                RaiseEvent RecordTimeCompleted(Me, New RecordTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/returnTime", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function returnTime() As String
            ' The operation takes no parameters, so an empty argument array is sent.
            Dim results() As Object = Me.Invoke("returnTime", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub returnTimeAsync()
            Me.returnTimeAsync(Nothing)
        End Sub
        
        Public Overloads Sub returnTimeAsync(ByVal userState As Object)
            If (Me.returnTimeOperationCompleted Is Nothing) Then
                Me.returnTimeOperationCompleted = AddressOf Me.OnreturnTimeOperationCompleted
            End If
            ' Follows the same lazy-callback and userState pattern as RecordTimeAsync.
            Me.InvokeAsync("returnTime", New Object(-1) {}, Me.returnTimeOperationCompleted, userState)
        End Sub
        
        Private Sub OnreturnTimeOperationCompleted(ByVal arg As Object)
            If (Not (Me.returnTimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent returnTimeCompleted(Me, New returnTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending async call that was started with this same userState object.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing address counts as not local, so no Uri parsing is attempted.
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw, so a bad setting
            ' fails in the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RecordTimeCompletedEventHandler(ByVal sender As Object, ByVal e As RecordTimeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RecordTimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the raw response array, and Result reads element 0 from it.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws the stored error, or reports the cancellation, before the value is
                ' touched, so Result is only readable after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub returnTimeCompletedEventHandler(ByVal sender As Object, ByVal e As returnTimeCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class returnTimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Guarded the same way, then element 0 is converted to the string the operation
                ' returned.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
