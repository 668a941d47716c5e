' Gives the program a SOAP client for a remote service with eight operations, and each operation
' can be called in a blocking way or in an event-based asynchronous way. A blocking method passes
' its arguments in order to the base Invoke, takes element 0 of the returned array and casts it to
' the declared type. An Async method stores a callback delegate in a per-operation field the first
' time it is needed and passes it to InvokeAsync with the caller's userState. When the call
' finishes, that callback wraps the results, error, cancelled flag and userState in a
' per-operation event-args class and raises the matching event only if a handler is attached. Url
' and UseDefaultCredentials shadow the base members, so credentials that were switched on
' automatically for a localhost endpoint are switched off again when the address moves elsewhere,
' unless the caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace RegWeb
    
    ''' <summary>
    ''' Client proxy whose binding is named ServiceSoap. The inherited SoapHttpClientProtocol does
    ''' the HTTP transport and the XML serialization. Each public operation reads its SOAP action
    ''' and namespaces from the attribute on the blocking method of the same name. That is why the
    ''' name strings passed to Invoke and InvokeAsync must match those method names exactly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for CheckRegAsync. It is Nothing until the first asynchronous
        ''' CheckReg call. After that, every later call reuses the same delegate, so at most one
        ''' delegate is ever created per operation and per instance.
        ''' </summary>
        Private CheckRegOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOCRRegOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetBlacklistOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegLogoutOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSNOperationCompleted As System.Threading.SendOrPostCallback
        
        Private regOperationCompleted As System.Threading.SendOrPostCallback
        
        Private gettimeleftOperationCompleted As System.Threading.SendOrPostCallback
        
        Private isexpiredOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the credentials setting belongs to the caller. It is left False only
        ''' when the constructor switched default credentials on by itself for a local address. The
        ''' Url setter reads it to decide whether it may undo that choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the proxy from the address held in the application settings. The assignment goes
        ''' through the shadowed Url setter. At that moment the flag still has its Boolean default
        ''' of False, so the setter changes credentials only if the base address it replaces is
        ''' already a localhost one.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = Global.DrareZo.My.MySettings.Default.DrareZo_RegWeb_Service
            ' A localhost address on port 1024 or above is treated as a local service, and the
            ' proxy sends the current user's default credentials to it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowed setter on the line above marks the flag True. Resetting it here,
                ' after that assignment, marks the choice as automatic. If the two lines were
                ' swapped, the flag would stay True and a later move to a remote address would
                ' keep sending default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote starting address the flag is set True, so later Url changes never
                ' touch the credentials setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that a change of address can also adjust the credentials setting.
        ''' Code that reaches the object through the base type bypasses this logic.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. Example: the proxy was built with a localhost
                ' address on port 8080, the caller never touched UseDefaultCredentials, and the
                ' new address names a remote host. Then credentials are switched off. If the
                ' caller had set UseDefaultCredentials at any point, the flag is True and the
                ' setting is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the flag stays False and is not
                    ' turned into an explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property counts as the caller's decision, even one that
        ''' repeats the current value. From then on, Url changes leave credentials alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised when an asynchronous CheckReg finishes, whether it succeeded, failed or was
        ''' cancelled. Handlers receive this proxy as the sender.
        ''' </summary>
        Public Event CheckRegCompleted As CheckRegCompletedEventHandler
        
        Public Event GetOCRRegCompleted As GetOCRRegCompletedEventHandler
        
        Public Event GetBlacklistCompleted As GetBlacklistCompletedEventHandler
        
        Public Event RegLogoutCompleted As RegLogoutCompletedEventHandler
        
        Public Event GetSNCompleted As GetSNCompletedEventHandler
        
        ''' <summary>
        ''' Raised when an asynchronous reg finishes. Its event args expose the returned Integer
        ''' array through Result.
        ''' </summary>
        Public Event regCompleted As regCompletedEventHandler
        
        Public Event gettimeleftCompleted As gettimeleftCompletedEventHandler
        
        Public Event isexpiredCompleted As isexpiredCompletedEventHandler
        
        ''' <summary>
        ''' Blocks until the service replies. R and M are sent in this order as the wrapped request
        ''' elements. A failure reported by the service or by the transport comes out of Invoke as
        ''' an exception, and in that case no value is returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckReg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckReg(ByVal R As String, ByVal M As String) As Boolean
            Dim results() As Object = Me.Invoke("CheckReg", New Object() {R, M})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts CheckReg with no userState. The completion event then carries Nothing as
        ''' UserState, so the caller cannot tell such calls apart or cancel one of them in
        ''' particular.
        ''' </summary>
        Public Overloads Sub CheckRegAsync(ByVal R As String, ByVal M As String)
            Me.CheckRegAsync(R, M, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState goes with the call: it is handed back in the event args and is the key
        ''' CancelAsync uses to find this call.
        ''' </summary>
        Public Overloads Sub CheckRegAsync(ByVal R As String, ByVal M As String, ByVal userState As Object)
            ' The delegate is created lazily and cached in the field. Overlapping calls therefore
            ' share one callback, and each call is told apart only by its userState.
            If (Me.CheckRegOperationCompleted Is Nothing) Then
                Me.CheckRegOperationCompleted = AddressOf Me.OnCheckRegOperationCompleted
            End If
            ' Returns at once. The reply is delivered later through OnCheckRegOperationCompleted.
            Me.InvokeAsync("CheckReg", New Object() {R, M}, Me.CheckRegOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion data for one CheckReg call. It reads the event's
        ''' hidden backing field, so when no handler is attached nothing is built and the outcome is
        ''' dropped without error.
        ''' </summary>
        Private Sub OnCheckRegOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckRegCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args get the raw results array even on failure. Any error is surfaced
                ' only when a handler reads Result.
                RaiseEvent CheckRegCompleted(Me, New CheckRegCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends R as the single wrapped element and returns the service's string reply. With
        ''' Option Strict Off, CType does the conversion of element 0 at run time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOCRReg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOCRReg(ByVal R As String) As String
            Dim results() As Object = Me.Invoke("GetOCRReg", New Object() {R})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetOCRRegAsync(ByVal R As String)
            Me.GetOCRRegAsync(R, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as CheckRegAsync, with a single argument and its own cached callback field.
        ''' </summary>
        Public Overloads Sub GetOCRRegAsync(ByVal R As String, ByVal userState As Object)
            If (Me.GetOCRRegOperationCompleted Is Nothing) Then
                Me.GetOCRRegOperationCompleted = AddressOf Me.OnGetOCRRegOperationCompleted
            End If
            Me.InvokeAsync("GetOCRReg", New Object() {R}, Me.GetOCRRegOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOCRRegOperationCompleted(ByVal arg As Object)
            ' With no GetOCRRegCompleted handler attached, the completion is ignored.
            If (Not (Me.GetOCRRegCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOCRRegCompleted(Me, New GetOCRRegCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends R and returns the Boolean the service places in the first result slot.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetBlacklist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetBlacklist(ByVal R As String) As Boolean
            Dim results() As Object = Me.Invoke("GetBlacklist", New Object() {R})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub GetBlacklistAsync(ByVal R As String)
            Me.GetBlacklistAsync(R, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts GetBlacklist without blocking. The outcome arrives through GetBlacklistCompleted.
        ''' </summary>
        Public Overloads Sub GetBlacklistAsync(ByVal R As String, ByVal userState As Object)
            If (Me.GetBlacklistOperationCompleted Is Nothing) Then
                Me.GetBlacklistOperationCompleted = AddressOf Me.OnGetBlacklistOperationCompleted
            End If
            Me.InvokeAsync("GetBlacklist", New Object() {R}, Me.GetBlacklistOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetBlacklistOperationCompleted(ByVal arg As Object)
            ' Raises GetBlacklistCompleted only when at least one handler is subscribed.
            If (Not (Me.GetBlacklistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetBlacklistCompleted(Me, New GetBlacklistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same two inputs as CheckReg, in the same order, and returns the service's
        ''' Boolean reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegLogout", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegLogout(ByVal R As String, ByVal M As String) As Boolean
            Dim results() As Object = Me.Invoke("RegLogout", New Object() {R, M})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RegLogoutAsync(ByVal R As String, ByVal M As String)
            Me.RegLogoutAsync(R, M, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of RegLogout. The cached callback field is filled on first use.
        ''' </summary>
        Public Overloads Sub RegLogoutAsync(ByVal R As String, ByVal M As String, ByVal userState As Object)
            If (Me.RegLogoutOperationCompleted Is Nothing) Then
                Me.RegLogoutOperationCompleted = AddressOf Me.OnRegLogoutOperationCompleted
            End If
            Me.InvokeAsync("RegLogout", New Object() {R, M}, Me.RegLogoutOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegLogoutOperationCompleted(ByVal arg As Object)
            ' Builds RegLogoutCompletedEventArgs from the base completion data when a handler
            ' exists.
            If (Not (Me.RegLogoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegLogoutCompleted(Me, New RegLogoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends Mcode and returns the string the service replies with.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetSN", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSN(ByVal Mcode As String) As String
            Dim results() As Object = Me.Invoke("GetSN", New Object() {Mcode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetSNAsync(ByVal Mcode As String)
            Me.GetSNAsync(Mcode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous GetSN. The reply is read from GetSNCompletedEventArgs.Result.
        ''' </summary>
        Public Overloads Sub GetSNAsync(ByVal Mcode As String, ByVal userState As Object)
            If (Me.GetSNOperationCompleted Is Nothing) Then
                Me.GetSNOperationCompleted = AddressOf Me.OnGetSNOperationCompleted
            End If
            Me.InvokeAsync("GetSN", New Object() {Mcode}, Me.GetSNOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSNOperationCompleted(ByVal arg As Object)
            ' Without a GetSNCompleted handler, the reply of the asynchronous call is dropped.
            If (Not (Me.GetSNCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSNCompleted(Me, New GetSNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends four strings in the order sn, Mcode, interest, email. The reply is deserialized as
        ''' an array and handed back as the Integer array in slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/reg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function reg(ByVal sn As String, ByVal Mcode As String, ByVal interest As String, ByVal email As String) As Integer()
            Dim results() As Object = Me.Invoke("reg", New Object() {sn, Mcode, interest, email})
            Return CType(results(0),Integer())
        End Function
        
        Public Overloads Sub regAsync(ByVal sn As String, ByVal Mcode As String, ByVal interest As String, ByVal email As String)
            Me.regAsync(sn, Mcode, interest, email, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous reg. The four arguments travel in the same order as in the blocking call.
        ''' </summary>
        Public Overloads Sub regAsync(ByVal sn As String, ByVal Mcode As String, ByVal interest As String, ByVal email As String, ByVal userState As Object)
            If (Me.regOperationCompleted Is Nothing) Then
                Me.regOperationCompleted = AddressOf Me.OnregOperationCompleted
            End If
            Me.InvokeAsync("reg", New Object() {sn, Mcode, interest, email}, Me.regOperationCompleted, userState)
        End Sub
        
        Private Sub OnregOperationCompleted(ByVal arg As Object)
            ' Builds regCompletedEventArgs only if regCompleted has a subscriber.
            If (Not (Me.regCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent regCompleted(Me, New regCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends sn and returns the single Integer from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/gettimeleft", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function gettimeleft(ByVal sn As String) As Integer
            Dim results() As Object = Me.Invoke("gettimeleft", New Object() {sn})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub gettimeleftAsync(ByVal sn As String)
            Me.gettimeleftAsync(sn, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous gettimeleft, using its own cached callback field.
        ''' </summary>
        Public Overloads Sub gettimeleftAsync(ByVal sn As String, ByVal userState As Object)
            If (Me.gettimeleftOperationCompleted Is Nothing) Then
                Me.gettimeleftOperationCompleted = AddressOf Me.OngettimeleftOperationCompleted
            End If
            Me.InvokeAsync("gettimeleft", New Object() {sn}, Me.gettimeleftOperationCompleted, userState)
        End Sub
        
        Private Sub OngettimeleftOperationCompleted(ByVal arg As Object)
            ' Raises gettimeleftCompleted only when a handler is attached.
            If (Not (Me.gettimeleftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent gettimeleftCompleted(Me, New gettimeleftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends sn and Mcode and returns the Integer array found in the first result slot.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/isexpired", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function isexpired(ByVal sn As String, ByVal Mcode As String) As Integer()
            Dim results() As Object = Me.Invoke("isexpired", New Object() {sn, Mcode})
            Return CType(results(0),Integer())
        End Function
        
        Public Overloads Sub isexpiredAsync(ByVal sn As String, ByVal Mcode As String)
            Me.isexpiredAsync(sn, Mcode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous isexpired. The result is read later from
        ''' isexpiredCompletedEventArgs.Result.
        ''' </summary>
        Public Overloads Sub isexpiredAsync(ByVal sn As String, ByVal Mcode As String, ByVal userState As Object)
            If (Me.isexpiredOperationCompleted Is Nothing) Then
                Me.isexpiredOperationCompleted = AddressOf Me.OnisexpiredOperationCompleted
            End If
            Me.InvokeAsync("isexpired", New Object() {sn, Mcode}, Me.isexpiredOperationCompleted, userState)
        End Sub
        
        Private Sub OnisexpiredOperationCompleted(ByVal arg As Object)
            ' Raises isexpiredCompleted only when a handler is attached.
            If (Not (Me.isexpiredCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent isexpiredCompleted(Me, New isexpiredCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base cancellation. The argument must be the same userState object passed
        ''' to the Async call. The matching completion event then reports Cancelled as True, and
        ''' reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local service. The credential logic in the
        ''' constructor and in the Url setter depends on this answer. Nothing, or the String.Empty
        ''' instance, returns False before any parsing. A string that is not an absolute URI makes
        ''' the Uri constructor throw, and that exception reaches the caller.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The host name is compared ignoring case, so LOCALHOST on port 8080 gives True.
            ' localhost on port 80 gives False because the port is below 1024. A numeric loopback
            ' address also gives False, because only the name is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Completion data for CheckRegAsync. It keeps the raw results array and exposes element 0 as a
    ''' Boolean through Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckRegCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This is the array handed over by the proxy's completion callback, stored as given. On a
        ''' failed or cancelled call it may not hold a usable value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, here the proxy callback, creates these objects.
        ''' The error, cancelled flag and userState go to AsyncCompletedEventArgs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws first if the call failed or was cancelled: a TargetInvocationException
                ' wrapping the error, or an InvalidOperationException after cancellation. This
                ' means the cast below runs only on a completed reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetOCRRegAsync. Result yields the string reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOCRRegCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows any stored failure or cancellation before touching the results array.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetBlacklistAsync. Result yields the Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetBlacklistCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws for a failed or cancelled call, so handlers should check Error or
                ' Cancelled first if they must not throw.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for RegLogoutAsync. Result yields the Boolean reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegLogoutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetSNAsync. Result yields the string reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetSNCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for regAsync. Result yields the Integer array from slot 0 of the results.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class regCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer()
            Get
                ' Guards the cast below. A failed call would otherwise cast whatever the results
                ' array holds.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for gettimeleftAsync. Result yields a single Integer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class gettimeleftCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for isexpiredAsync. Result yields an Integer array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class isexpiredCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer()
            Get
                ' Throws the stored error, or reports cancellation, before reading slot 0.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
    
    ''' <summary>
    ''' Handler shape for regCompleted. The sender is the Service instance that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub regCompletedEventHandler(ByVal sender As Object, ByVal e As regCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for RegLogoutCompleted. The sender is the raising Service instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegLogoutCompletedEventHandler(ByVal sender As Object, ByVal e As RegLogoutCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for gettimeleftCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub gettimeleftCompletedEventHandler(ByVal sender As Object, ByVal e As gettimeleftCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for isexpiredCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub isexpiredCompletedEventHandler(ByVal sender As Object, ByVal e As isexpiredCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for CheckRegCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CheckRegCompletedEventHandler(ByVal sender As Object, ByVal e As CheckRegCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for GetSNCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetSNCompletedEventHandler(ByVal sender As Object, ByVal e As GetSNCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for GetOCRRegCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetOCRRegCompletedEventHandler(ByVal sender As Object, ByVal e As GetOCRRegCompletedEventArgs)
    
    ''' <summary>
    ''' Handler shape for GetBlacklistCompleted. Like the others, it takes the raising Service
    ''' instance and the typed event args.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetBlacklistCompletedEventHandler(ByVal sender As Object, ByVal e As GetBlacklistCompletedEventArgs)
    
End Namespace
