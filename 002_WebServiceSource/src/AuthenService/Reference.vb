' Calls an authentication SOAP service with two operations, RegisterService and AuthenConfirm, and
' defines the reply types the XML serializer fills. Each operation has a blocking method and an
' event-based pair. The blocking method passes its arguments to Invoke and casts the first result.
' The event-based pair sends the same argument array through InvokeAsync with a cached callback,
' which wraps the outcome in typed event args and raises the matching Completed event. Both
' replies derive from ResponseOut. The endpoint comes from an application setting, and the
' shadowed Url and UseDefaultCredentials properties share a flag that decides whether leaving a
' localhost endpoint turns default credentials off.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AuthenService
    
    ''' <summary>
    ''' SoapHttpClientProtocol handles transport and SOAP envelopes; the XmlInclude registers
    ''' ResponseOut with the serializer built for this proxy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AuthenRenlanexServiceSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseOut))>  _
    Public Class AuthenRenlanexService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private RegisterServiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AuthenConfirmOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only when the constructor chose default credentials for a localhost
        ''' endpoint. Any assignment to UseDefaultCredentials, or a non-local endpoint at
        ''' construction, sets it True, and after that the Url setter no longer touches credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.WebServiceSource_DemoWebService_MOIService
            ' A localhost endpoint on port 1024 or above starts with UseDefaultCredentials on, so
            ' requests can authenticate with the current user's credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The UseDefaultCredentials setter just set the flag to True. Resetting it marks
                ' the choice as automatic, so the Url setter may undo it later.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are cleared only when the current base URL is local, the flag is
                ' False and the new value is not local. Example: base URL on localhost port 8080,
                ' flag False, new host elsewhere, so UseDefaultCredentials becomes False. A new
                ' value on localhost port 8081 leaves it on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This is written through MyBase so the flag stays False instead of being set
                    ' by the shadowed setter.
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
                ' Any assignment, even of the current value, hands the choice to the caller and
                ' stops the Url setter from changing it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RegisterServiceCompleted As RegisterServiceCompletedEventHandler
        
        Public Event AuthenConfirmCompleted As AuthenConfirmCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterService", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterService(ByVal CID As String, ByVal PID As ULong) As RegisterServiceOut
            ' Invoke serializes the arguments in this order as the wrapped request elements and
            ' returns the reply parts as an array whose element 0 is the return value. A SOAP
            ' fault or transport failure is thrown from this call, not returned.
            Dim results() As Object = Me.Invoke("RegisterService", New Object() {CID, PID})
            Return CType(results(0),RegisterServiceOut)
        End Function
        
        Public Overloads Sub RegisterServiceAsync(ByVal CID As String, ByVal PID As ULong)
            Me.RegisterServiceAsync(CID, PID, Nothing)
        End Sub
        
        Public Overloads Sub RegisterServiceAsync(ByVal CID As String, ByVal PID As ULong, ByVal userState As Object)
            If (Me.RegisterServiceOperationCompleted Is Nothing) Then
                Me.RegisterServiceOperationCompleted = AddressOf Me.OnRegisterServiceOperationCompleted
            End If
            ' This returns without waiting. When the call ends, the base class invokes the cached
            ' callback with an InvokeCompletedEventArgs holding the results, the error, the cancel
            ' flag and this userState.
            Me.InvokeAsync("RegisterService", New Object() {CID, PID}, Me.RegisterServiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterServiceOperationCompleted(ByVal arg As Object)
            ' RegisterServiceCompletedEvent is the event's hidden backing delegate. With no
            ' subscriber, the outcome, including any error, is discarded without being raised.
            If (Not (Me.RegisterServiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterServiceCompleted(Me, New RegisterServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AuthenConfirm", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AuthenConfirm(ByVal Envelope As String) As AuthenConfirmOut
            ' The Envelope string is sent unchanged as the single request element.
            ' AuthenWebService in CallWebService maps IsError on this result to a False return.
            Dim results() As Object = Me.Invoke("AuthenConfirm", New Object() {Envelope})
            Return CType(results(0),AuthenConfirmOut)
        End Function
        
        Public Overloads Sub AuthenConfirmAsync(ByVal Envelope As String)
            Me.AuthenConfirmAsync(Envelope, Nothing)
        End Sub
        
        Public Overloads Sub AuthenConfirmAsync(ByVal Envelope As String, ByVal userState As Object)
            If (Me.AuthenConfirmOperationCompleted Is Nothing) Then
                Me.AuthenConfirmOperationCompleted = AddressOf Me.OnAuthenConfirmOperationCompleted
            End If
            Me.InvokeAsync("AuthenConfirm", New Object() {Envelope}, Me.AuthenConfirmOperationCompleted, userState)
        End Sub
        
        Private Sub OnAuthenConfirmOperationCompleted(ByVal arg As Object)
            If (Not (Me.AuthenConfirmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AuthenConfirmCompleted(Me, New AuthenConfirmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string counts as not local, so an unset endpoint never turns
            ' default credentials on.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a string that is not an absolute
            ' URI, so such an endpoint fails here during construction or a Url assignment.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Local means host localhost in any letter case and port 1024 or more. Localhost on
            ' port 80, or a numeric loopback host, returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class RegisterServiceOut
        Inherits ResponseOut
        
        Private foundAccountField As Boolean
        
        Private randomField As String
        
        Public Property FoundAccount() As Boolean
            Get
                Return Me.foundAccountField
            End Get
            Set
                Me.foundAccountField = value
            End Set
        End Property
        
        Public Property Random() As String
            Get
                Return Me.randomField
            End Get
            Set
                Me.randomField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RegisterServiceOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenConfirmOut))>  _
    Public Class ResponseOut
        
        ''' <summary>
        ''' ResponseOut is the base of RegisterServiceOut and AuthenConfirmOut; the XmlInclude
        ''' entries let a reply declared as ResponseOut be read as either one. IsError stays False
        ''' unless the reply sets it.
        ''' </summary>
        Private isErrorField As Boolean
        
        Private errorMessageField As String
        
        Public Property IsError() As Boolean
            Get
                Return Me.isErrorField
            End Get
            Set
                Me.isErrorField = value
            End Set
        End Property
        
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This type adds no members, so only IsError and ErrorMessage come back from AuthenConfirm.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class AuthenConfirmOut
        Inherits ResponseOut
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterServiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RegisterServiceOut
            Get
                ' RaiseExceptionIfNecessary throws TargetInvocationException wrapping the stored
                ' error after a failure, or InvalidOperationException after a cancel. The cast
                ' below therefore runs only after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RegisterServiceOut)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AuthenConfirmCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AuthenConfirmOut
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AuthenConfirmOut)
            End Get
        End Property
    End Class
End Namespace
