' A SOAP client for a remote web service that exposes five operations, each called either by a
' blocking method or by an Async method that reports back through an event. The blocking methods
' pass their arguments to Invoke, which sends the request and returns the reply values; the first
' value is the operation's result. The Async methods hand InvokeAsync a cached callback. That
' callback wraps the raw completion data in a typed EventArgs and raises the matching event, and
' the EventArgs' Result property rethrows any error or cancellation. The Url and
' UseDefaultCredentials wrappers share one flag so that default credentials switched on for a
' localhost URL are dropped when the URL moves elsewhere.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace navcode
    
    ''' <summary>
    ''' Client class whose binding attribute, together with each method's SoapDocumentMethod
    ''' attribute, tells the base class how to build and parse the SOAP messages for these
    ''' operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://na.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback for finished HelloWorld async calls. It stays Nothing until the first async
        ''' call creates it, and every later call on this instance reuses it.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PCUseTimeUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PCNewUseTimeUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLatestPromotionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllPromotionsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is False only while default credentials were switched on by the constructor for a local
        ''' URL. Any explicit assignment, or a non-local URL at construction, sets it True, and then
        ''' Url changes leave credentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings. Assigning Me.Url runs the shadowed setter
        ''' while the flag is still False.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.DrareZo_navcode_Service
            ' A URL such as localhost on port 8080 counts as local, so default credentials are
            ' switched on. The same host on port 80 does not count as local.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, whose setter marks the flag True. The
                ' next line must run after it to mark the setting as automatic again.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Wraps the base Url so that credentials switched on automatically are undone when leaving
        ''' a local address.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. The old URL is local, credentials were not set
                ' explicitly, and the new URL is not local. A move from one local URL to another,
                ' or an earlier explicit credential choice, keeps the current setting.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to MyBase directly so that the flag stays False and this automatic
                    ' reset is not recorded as an explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, True or False, marks the choice as explicit, so a
        ''' later Url change will not override it.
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
        ''' Raised once per HelloWorldAsync call when it finishes, fails or is cancelled, provided a
        ''' handler is attached.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event PCUseTimeUpdateCompleted As PCUseTimeUpdateCompletedEventHandler
        
        Public Event PCNewUseTimeUpdateCompleted As PCNewUseTimeUpdateCompletedEventHandler
        
        Public Event GetLatestPromotionCompleted As GetLatestPromotionCompletedEventHandler
        
        Public Event GetAllPromotionsCompleted As GetAllPromotionsCompletedEventHandler
        
        ''' <summary>
        ''' The attribute gives the SOAP action and wrapped literal style that Invoke uses to build
        ''' the request for this operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://na.org/HelloWorld", RequestNamespace:="http://na.org/", ResponseNamespace:="http://na.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' A zero-length argument array is passed because the operation takes no parameters.
            ' Invoke blocks until the reply arrives and throws if the call fails.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' The reply's first value is the return value. An absent value gives Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state, which then comes back as UserState in the event args.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The callback is created lazily so that instances never used asynchronously do not
            ' allocate it.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns at once. The callback runs later with the completion data.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives an InvokeCompletedEventArgs from the base class. If no handler is attached, the
        ''' result and any error are discarded silently.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the backing delegate field that Visual Basic creates for
            ' the event. It is Nothing when no handler is attached.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation are passed along rather than thrown here. They surface
                ' only when a handler reads Result.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation takes two string parameters. Their order in the argument array must match
        ''' the method's parameter list, because Invoke maps the array to the parameters by
        ''' position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://na.org/PCUseTimeUpdate", RequestNamespace:="http://na.org/", ResponseNamespace:="http://na.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PCUseTimeUpdate(ByVal pcnetid As String, ByVal webpwd As String) As String
            ' Blocks until the reply arrives. The first reply value is the string result.
            Dim results() As Object = Me.Invoke("PCUseTimeUpdate", New Object() {pcnetid, webpwd})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PCUseTimeUpdateAsync(ByVal pcnetid As String, ByVal webpwd As String)
            Me.PCUseTimeUpdateAsync(pcnetid, webpwd, Nothing)
        End Sub
        
        ''' <summary>
        ''' The user state supplied here is returned in the completion event and is the value
        ''' CancelAsync uses to pick out this call.
        ''' </summary>
        Public Overloads Sub PCUseTimeUpdateAsync(ByVal pcnetid As String, ByVal webpwd As String, ByVal userState As Object)
            ' The callback is created on the first use and shared by all later PCUseTimeUpdate
            ' async calls on this instance.
            If (Me.PCUseTimeUpdateOperationCompleted Is Nothing) Then
                Me.PCUseTimeUpdateOperationCompleted = AddressOf Me.OnPCUseTimeUpdateOperationCompleted
            End If
            Me.InvokeAsync("PCUseTimeUpdate", New Object() {pcnetid, webpwd}, Me.PCUseTimeUpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion data into the typed args and raises the event only when a
        ''' handler exists.
        ''' </summary>
        Private Sub OnPCUseTimeUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.PCUseTimeUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PCUseTimeUpdateCompleted(Me, New PCUseTimeUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like PCUseTimeUpdate, but with a third string parameter sent after the other two.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://na.org/PCNewUseTimeUpdate", RequestNamespace:="http://na.org/", ResponseNamespace:="http://na.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PCNewUseTimeUpdate(ByVal pcnetid As String, ByVal webpwd As String, ByVal versioncode As String) As String
            ' The argument order must match the declared parameter order.
            Dim results() As Object = Me.Invoke("PCNewUseTimeUpdate", New Object() {pcnetid, webpwd, versioncode})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub PCNewUseTimeUpdateAsync(ByVal pcnetid As String, ByVal webpwd As String, ByVal versioncode As String)
            Me.PCNewUseTimeUpdateAsync(pcnetid, webpwd, versioncode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern, with the extra parameter carried in the argument array.
        ''' </summary>
        Public Overloads Sub PCNewUseTimeUpdateAsync(ByVal pcnetid As String, ByVal webpwd As String, ByVal versioncode As String, ByVal userState As Object)
            If (Me.PCNewUseTimeUpdateOperationCompleted Is Nothing) Then
                Me.PCNewUseTimeUpdateOperationCompleted = AddressOf Me.OnPCNewUseTimeUpdateOperationCompleted
            End If
            Me.InvokeAsync("PCNewUseTimeUpdate", New Object() {pcnetid, webpwd, versioncode}, Me.PCNewUseTimeUpdateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises PCNewUseTimeUpdateCompleted with results, error, cancellation flag and user state
        ''' passed through unchanged.
        ''' </summary>
        Private Sub OnPCNewUseTimeUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.PCNewUseTimeUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PCNewUseTimeUpdateCompleted(Me, New PCNewUseTimeUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same two credentials-style parameters as PCUseTimeUpdate and returns a single
        ''' string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://na.org/GetLatestPromotion", RequestNamespace:="http://na.org/", ResponseNamespace:="http://na.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLatestPromotion(ByVal pcnetid As String, ByVal webpwd As String) As String
            ' Blocks until the reply arrives and returns its first value as a string.
            Dim results() As Object = Me.Invoke("GetLatestPromotion", New Object() {pcnetid, webpwd})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetLatestPromotionAsync(ByVal pcnetid As String, ByVal webpwd As String)
            Me.GetLatestPromotionAsync(pcnetid, webpwd, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on the first call and starts the request without waiting.
        ''' </summary>
        Public Overloads Sub GetLatestPromotionAsync(ByVal pcnetid As String, ByVal webpwd As String, ByVal userState As Object)
            If (Me.GetLatestPromotionOperationCompleted Is Nothing) Then
                Me.GetLatestPromotionOperationCompleted = AddressOf Me.OnGetLatestPromotionOperationCompleted
            End If
            Me.InvokeAsync("GetLatestPromotion", New Object() {pcnetid, webpwd}, Me.GetLatestPromotionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the completion silently when no GetLatestPromotionCompleted handler is attached.
        ''' </summary>
        Private Sub OnGetLatestPromotionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLatestPromotionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLatestPromotionCompleted(Me, New GetLatestPromotionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation here that returns an array. The reply's first value is deserialized
        ''' as a string array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://na.org/GetAllPromotions", RequestNamespace:="http://na.org/", ResponseNamespace:="http://na.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllPromotions(ByVal pcnetid As String, ByVal webpwd As String) As String()
            Dim results() As Object = Me.Invoke("GetAllPromotions", New Object() {pcnetid, webpwd})
            ' An absent reply value casts to Nothing rather than to an empty array, so callers
            ' should check for Nothing.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub GetAllPromotionsAsync(ByVal pcnetid As String, ByVal webpwd As String)
            Me.GetAllPromotionsAsync(pcnetid, webpwd, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other async starters, with its own cached callback field.
        ''' </summary>
        Public Overloads Sub GetAllPromotionsAsync(ByVal pcnetid As String, ByVal webpwd As String, ByVal userState As Object)
            If (Me.GetAllPromotionsOperationCompleted Is Nothing) Then
                Me.GetAllPromotionsOperationCompleted = AddressOf Me.OnGetAllPromotionsOperationCompleted
            End If
            Me.InvokeAsync("GetAllPromotions", New Object() {pcnetid, webpwd}, Me.GetAllPromotionsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion data in GetAllPromotionsCompletedEventArgs, whose Result returns
        ''' the string array.
        ''' </summary>
        Private Sub OnGetAllPromotionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllPromotionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAllPromotionsCompleted(Me, New GetAllPromotionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending call started with this user state. Its event then fires with
        ''' Cancelled set, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A Nothing URL is not local and is never parsed.
                Return false
            End If
            ' The Uri constructor throws on a relative or malformed URL, so such a URL fails here
            ' rather than returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Holds the raw reply values of a HelloWorld async call. The base class keeps the error, the
    ''' cancellation flag and the user state.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these args, as the completion callbacks
        ''' do.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws InvalidOperationException if the call was cancelled, or
                ' TargetInvocationException wrapping the error if it failed, before touching
                ' results.
                Me.RaiseExceptionIfNecessary
                ' Reached only after a successful call. The first reply value is the result.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for PCUseTimeUpdateAsync, with the same structure as the HelloWorld args.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PCUseTimeUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Cancellation or failure is rethrown here instead of returning a value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for PCNewUseTimeUpdateAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PCNewUseTimeUpdateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows any error or cancellation before the result is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetLatestPromotionAsync.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetLatestPromotionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows any error or cancellation before the result is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for GetAllPromotionsAsync. It differs from the others only in its array
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetAllPromotionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the string array from the first reply value after the error check, or Nothing if
        ''' the reply carried none.
        ''' </summary>
        Public ReadOnly Property Result() As String()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    
    ''' <summary>
    ''' Handler signature for HelloWorldCompleted. The sender is the Service instance that started
    ''' the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for PCUseTimeUpdateCompleted, with the Service instance as sender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub PCUseTimeUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As PCUseTimeUpdateCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for PCNewUseTimeUpdateCompleted, with the Service instance as sender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub PCNewUseTimeUpdateCompletedEventHandler(ByVal sender As Object, ByVal e As PCNewUseTimeUpdateCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetLatestPromotionCompleted, with the Service instance as sender.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetLatestPromotionCompletedEventHandler(ByVal sender As Object, ByVal e As GetLatestPromotionCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for GetAllPromotionsCompleted. Its args expose a string array result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAllPromotionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllPromotionsCompletedEventArgs)
    
End Namespace
