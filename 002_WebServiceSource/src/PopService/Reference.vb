' Queries a population SOAP service by personal identifier through five operations: two person
' lookups, relocation history, change history and an image fetch. Each operation has a blocking
' method that hands its argument to Invoke and casts element 0 of the reply. Each also has an
' event-based pair that routes the same argument through InvokeAsync to a lazily created callback,
' which raises the matching Completed event. GetPOPInfoByPID and GetAPOPInfoByPID take the
' identifier as a string, while the other three take a ULong. Every reply type derives from
' ResponseOut, and APopDataOut extends PopDataOut, so both person lookups share the base person
' fields.
Namespace PopService
    
    ''' <summary>
    ''' The SOAP binding groups the five operations under one port. The XmlInclude of ResponseOut
    ''' lets the serializer built for this proxy resolve the reply hierarchy that ResponseOut itself
    ''' lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="POPServiceSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseOut))>  _
    Public Class POPService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one callback field per operation, each filled on the first call to that
        ''' operation's Async method and reused afterwards. They stay Nothing while only blocking
        ''' methods are used.
        ''' </summary>
        Private GetPOPInfoByPIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAPOPInfoByPIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetReLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetChangePOPOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAlienImgOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only after the constructor switched default credentials on for a
        ''' localhost endpoint. Any explicit UseDefaultCredentials assignment, or a non-local
        ''' endpoint at construction, makes it True for good.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The setting value passes through the shadowed Url setter below, which inspects the
            ' base URL held before this assignment.
            Me.Url = Global.WebServiceSource.My.MySettings.Default.WebServiceSource_PopService_POPService
            ' Example: a setting on host localhost port 44300 is local, so default credentials are
            ' turned on. The same host on port 443 is not, because the port is under 1024.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The property setter above just set the flag to True. Putting it back to False
                ' marks default credentials as the proxy's own choice, which a later move to a
                ' non-local URL may reverse.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local start leaves credentials as the base class set them and freezes that
                ' choice against later Url changes.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three must hold: the old base URL is local, the flag is still False, and the
                ' new value is not local. Moving from localhost port 8080 to another host
                ' therefore drops default credentials, while moving to localhost port 9090 keeps
                ' them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This is set on MyBase so the shadowed setter doesn't flip the flag to True.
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
                ' Records the caller's choice; from now on the Url setter leaves credentials as
                ' set here, whatever URLs follow.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' There are five completion events, one per operation. A handler receives only outcomes of
        ''' calls started through that operation's Async method, not of blocking calls.
        ''' </summary>
        Public Event GetPOPInfoByPIDCompleted As GetPOPInfoByPIDCompletedEventHandler
        
        Public Event GetAPOPInfoByPIDCompleted As GetAPOPInfoByPIDCompletedEventHandler
        
        Public Event GetReLocationCompleted As GetReLocationCompletedEventHandler
        
        Public Event GetChangePOPCompleted As GetChangePOPCompletedEventHandler
        
        Public Event GetAlienImgCompleted As GetAlienImgCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPOPInfoByPID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPOPInfoByPID(ByVal PID As String) As PopDataOut
            ' The PID string goes out unchanged as the single wrapped request element, and the
            ' reply's element 0 is cast to PopDataOut. A SOAP fault or HTTP error is thrown from
            ' Invoke rather than returned.
            Dim results() As Object = Me.Invoke("GetPOPInfoByPID", New Object() {PID})
            Return CType(results(0),PopDataOut)
        End Function
        
        Public Overloads Sub GetPOPInfoByPIDAsync(ByVal PID As String)
            ' This forwards with a Nothing user state, which the completed event then reports as
            ' UserState.
            Me.GetPOPInfoByPIDAsync(PID, Nothing)
        End Sub
        
        Public Overloads Sub GetPOPInfoByPIDAsync(ByVal PID As String, ByVal userState As Object)
            ' The callback is created once, so repeated async lookups reuse one delegate.
            If (Me.GetPOPInfoByPIDOperationCompleted Is Nothing) Then
                Me.GetPOPInfoByPIDOperationCompleted = AddressOf Me.OnGetPOPInfoByPIDOperationCompleted
            End If
            ' This returns at once. The base class calls the cached callback when the reply
            ' arrives, fails or is cancelled, passing results, error, cancel flag and userState.
            Me.InvokeAsync("GetPOPInfoByPID", New Object() {PID}, Me.GetPOPInfoByPIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPOPInfoByPIDOperationCompleted(ByVal arg As Object)
            ' GetPOPInfoByPIDCompletedEvent is the event's backing delegate. With no subscriber,
            ' the outcome and any error in it are dropped.
            If (Not (Me.GetPOPInfoByPIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPOPInfoByPIDCompleted(Me, New GetPOPInfoByPIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAPOPInfoByPID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAPOPInfoByPID(ByVal PID As String) As APopDataOut
            ' The request has the same shape as GetPOPInfoByPID, but the reply is cast to
            ' APopDataOut, which adds the company, career, hospital and checkup members on top of
            ' PopDataOut.
            Dim results() As Object = Me.Invoke("GetAPOPInfoByPID", New Object() {PID})
            Return CType(results(0),APopDataOut)
        End Function
        
        Public Overloads Sub GetAPOPInfoByPIDAsync(ByVal PID As String)
            Me.GetAPOPInfoByPIDAsync(PID, Nothing)
        End Sub
        
        Public Overloads Sub GetAPOPInfoByPIDAsync(ByVal PID As String, ByVal userState As Object)
            If (Me.GetAPOPInfoByPIDOperationCompleted Is Nothing) Then
                Me.GetAPOPInfoByPIDOperationCompleted = AddressOf Me.OnGetAPOPInfoByPIDOperationCompleted
            End If
            ' This operation uses its own callback field, so its completions never reach the
            ' GetPOPInfoByPID handlers.
            Me.InvokeAsync("GetAPOPInfoByPID", New Object() {PID}, Me.GetAPOPInfoByPIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAPOPInfoByPIDOperationCompleted(ByVal arg As Object)
            ' GetAPOPInfoByPIDCompleted is raised only when something subscribes; the typed args
            ' receive the raw results array.
            If (Not (Me.GetAPOPInfoByPIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAPOPInfoByPIDCompleted(Me, New GetAPOPInfoByPIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetReLocation", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReLocation(ByVal PID As ULong) As ListRelocationDataOut
            ' PID is typed ULong here, so a caller holding a string converts it first, as
            ' GetRelocation_x does with CULng. CULng throws for text that is not a number.
            Dim results() As Object = Me.Invoke("GetReLocation", New Object() {PID})
            Return CType(results(0),ListRelocationDataOut)
        End Function
        
        Public Overloads Sub GetReLocationAsync(ByVal PID As ULong)
            Me.GetReLocationAsync(PID, Nothing)
        End Sub
        
        Public Overloads Sub GetReLocationAsync(ByVal PID As ULong, ByVal userState As Object)
            If (Me.GetReLocationOperationCompleted Is Nothing) Then
                Me.GetReLocationOperationCompleted = AddressOf Me.OnGetReLocationOperationCompleted
            End If
            ' The ULong is boxed into the argument array, and the serializer writes it as an
            ' unsigned long element.
            Me.InvokeAsync("GetReLocation", New Object() {PID}, Me.GetReLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetReLocationOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the relocation outcome is dropped without being raised.
            If (Not (Me.GetReLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetReLocationCompleted(Me, New GetReLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetChangePOP", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetChangePOP(ByVal PID As ULong) As ListChanpopDataOut
            ' This takes a ULong PID like GetReLocation; GetChangePop_x converts its string
            ' argument with CULng before calling.
            Dim results() As Object = Me.Invoke("GetChangePOP", New Object() {PID})
            Return CType(results(0),ListChanpopDataOut)
        End Function
        
        Public Overloads Sub GetChangePOPAsync(ByVal PID As ULong)
            Me.GetChangePOPAsync(PID, Nothing)
        End Sub
        
        Public Overloads Sub GetChangePOPAsync(ByVal PID As ULong, ByVal userState As Object)
            If (Me.GetChangePOPOperationCompleted Is Nothing) Then
                Me.GetChangePOPOperationCompleted = AddressOf Me.OnGetChangePOPOperationCompleted
            End If
            ' The ULong PID is boxed into the argument array, so the async path sends exactly what
            ' the blocking GetChangePOP would.
            Me.InvokeAsync("GetChangePOP", New Object() {PID}, Me.GetChangePOPOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetChangePOPOperationCompleted(ByVal arg As Object)
            ' Wraps results, error, cancel flag and user state for GetChangePOPCompleted
            ' subscribers.
            If (Not (Me.GetChangePOPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetChangePOPCompleted(Me, New GetChangePOPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetAlienImg", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAlienImg(ByVal pid As ULong) As GetImgOut
            ' This returns GetImgOut, whose byte buffer is filled from the reply's base64 text.
            ' The lowercase pid parameter name becomes the request element name.
            Dim results() As Object = Me.Invoke("GetAlienImg", New Object() {pid})
            Return CType(results(0),GetImgOut)
        End Function
        
        Public Overloads Sub GetAlienImgAsync(ByVal pid As ULong)
            Me.GetAlienImgAsync(pid, Nothing)
        End Sub
        
        Public Overloads Sub GetAlienImgAsync(ByVal pid As ULong, ByVal userState As Object)
            If (Me.GetAlienImgOperationCompleted Is Nothing) Then
                Me.GetAlienImgOperationCompleted = AddressOf Me.OnGetAlienImgOperationCompleted
            End If
            ' InvokeAsync is given the operation name as a string, which must match the method
            ' carrying the SoapDocumentMethod attribute.
            Me.InvokeAsync("GetAlienImg", New Object() {pid}, Me.GetAlienImgOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAlienImgOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.GetAlienImgCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAlienImgCompleted(Me, New GetAlienImgCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending async call started with the same userState object; the shadow
            ' simply forwards.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string is treated as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw
            ' UriFormatException, which then escapes from the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Only the host name localhost, compared without case, on a port of 1024 or more
            ' counts; a numeric loopback host does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' PopDataOut is the reply of GetPOPInfoByPID and the base of APopDataOut; the XmlInclude on
    ''' the class lets a reply declared as PopDataOut be read as the derived type. Members are plain
    ''' storage with no checks: when the reply omits an element, numbers stay 0 and strings Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlInclude(GetType(APopDataOut))>  _
    Public Class PopDataOut
        Inherits ResponseOut
        
        ''' <summary>
        ''' PID is a signed Long, while the request that produced this reply sent the identifier as
        ''' a string.
        ''' </summary>
        Private pIDField As Long
        
        ''' <summary>
        ''' Title and TitlePrint are two separate strings; neither is derived from the other here.
        ''' </summary>
        Private titleField As String
        
        Private titlePrintField As String
        
        ''' <summary>
        ''' FullName is stored apart from FirstName, MiddleName and LastName, and nothing here
        ''' builds one from the others.
        ''' </summary>
        Private fullNameField As String
        
        ''' <summary>
        ''' NationalityDescription is a text value kept apart from the Nationality member further
        ''' down; the class does not link them.
        ''' </summary>
        Private nationalityDescriptionField As String
        
        Private firstNameField As String
        
        Private middleNameField As String
        
        Private lastNameField As String
        
        ''' <summary>
        ''' Sex is free text; no set of allowed values is enforced.
        ''' </summary>
        Private sexField As String
        
        ''' <summary>
        ''' DateOfBirth is a plain Integer. This class does no date parsing, so its encoding is
        ''' whatever the service sends.
        ''' </summary>
        Private dateOfBirthField As Integer
        
        Private nationalityField As String
        
        ''' <summary>
        ''' OwnStatus and PopStatus are kept as strings; PopStatusDescription comes separately in
        ''' the reply rather than from a lookup here.
        ''' </summary>
        Private ownStatusField As String
        
        Private popStatusField As String
        
        Private popStatusDescriptionField As String
        
        ''' <summary>
        ''' DateMoveIn has the same Integer form as DateOfBirth, with no conversion.
        ''' </summary>
        Private dateMoveInField As Integer
        
        ''' <summary>
        ''' Age is a signed Integer here, unlike the UInteger Age in the house service's
        ''' PopInHouseDataOut.
        ''' </summary>
        Private ageField As Integer
        
        ''' <summary>
        ''' FatherPid and MotherPid are signed Longs and read 0 when the reply leaves them out.
        ''' </summary>
        Private fatherPidField As Long
        
        Private motherPidField As Long
        
        Private fatherNameField As String
        
        Private motherNameField As String
        
        ''' <summary>
        ''' The property name, spelled FatherNatationality, is also the XML element name. Renaming
        ''' it would stop the serializer from matching the service's element and leave the value
        ''' Nothing.
        ''' </summary>
        Private fatherNatationalityField As String
        
        Private motherNationalityField As String
        
        ''' <summary>
        ''' TerminateDate is a String, unlike the Integer date members above.
        ''' </summary>
        Private terminateDateField As String
        
        ''' <summary>
        ''' HouseID is a Long, while HOUSEService.GetHouseByHID takes the identifier as a string, so
        ''' a caller converts it before that lookup.
        ''' </summary>
        Private houseIDField As Long
        
        Private addrDescriptionField As String
        
        ''' <summary>
        ''' FlagWorkers is a Byte, holding 0 to 255; a larger value in the reply fails
        ''' deserialization.
        ''' </summary>
        Private flagWorkersField As Byte
        
        ''' <summary>
        ''' EngName is a separate string, not built from the other name members.
        ''' </summary>
        Private engNameField As String
        
        Public Property PID() As Long
            Get
                Return Me.pIDField
            End Get
            Set
                Me.pIDField = value
            End Set
        End Property
        
        Public Property Title() As String
            Get
                Return Me.titleField
            End Get
            Set
                Me.titleField = value
            End Set
        End Property
        
        Public Property TitlePrint() As String
            Get
                Return Me.titlePrintField
            End Get
            Set
                Me.titlePrintField = value
            End Set
        End Property
        
        Public Property FullName() As String
            Get
                Return Me.fullNameField
            End Get
            Set
                Me.fullNameField = value
            End Set
        End Property
        
        Public Property NationalityDescription() As String
            Get
                Return Me.nationalityDescriptionField
            End Get
            Set
                Me.nationalityDescriptionField = value
            End Set
        End Property
        
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        Public Property MiddleName() As String
            Get
                Return Me.middleNameField
            End Get
            Set
                Me.middleNameField = value
            End Set
        End Property
        
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
        
        Public Property Sex() As String
            Get
                Return Me.sexField
            End Get
            Set
                Me.sexField = value
            End Set
        End Property
        
        Public Property DateOfBirth() As Integer
            Get
                Return Me.dateOfBirthField
            End Get
            Set
                Me.dateOfBirthField = value
            End Set
        End Property
        
        Public Property Nationality() As String
            Get
                Return Me.nationalityField
            End Get
            Set
                Me.nationalityField = value
            End Set
        End Property
        
        Public Property OwnStatus() As String
            Get
                Return Me.ownStatusField
            End Get
            Set
                Me.ownStatusField = value
            End Set
        End Property
        
        Public Property PopStatus() As String
            Get
                Return Me.popStatusField
            End Get
            Set
                Me.popStatusField = value
            End Set
        End Property
        
        Public Property PopStatusDescription() As String
            Get
                Return Me.popStatusDescriptionField
            End Get
            Set
                Me.popStatusDescriptionField = value
            End Set
        End Property
        
        Public Property DateMoveIn() As Integer
            Get
                Return Me.dateMoveInField
            End Get
            Set
                Me.dateMoveInField = value
            End Set
        End Property
        
        Public Property Age() As Integer
            Get
                Return Me.ageField
            End Get
            Set
                Me.ageField = value
            End Set
        End Property
        
        Public Property FatherPid() As Long
            Get
                Return Me.fatherPidField
            End Get
            Set
                Me.fatherPidField = value
            End Set
        End Property
        
        Public Property MotherPid() As Long
            Get
                Return Me.motherPidField
            End Get
            Set
                Me.motherPidField = value
            End Set
        End Property
        
        Public Property FatherName() As String
            Get
                Return Me.fatherNameField
            End Get
            Set
                Me.fatherNameField = value
            End Set
        End Property
        
        Public Property MotherName() As String
            Get
                Return Me.motherNameField
            End Get
            Set
                Me.motherNameField = value
            End Set
        End Property
        
        Public Property FatherNatationality() As String
            Get
                Return Me.fatherNatationalityField
            End Get
            Set
                Me.fatherNatationalityField = value
            End Set
        End Property
        
        Public Property MotherNationality() As String
            Get
                Return Me.motherNationalityField
            End Get
            Set
                Me.motherNationalityField = value
            End Set
        End Property
        
        Public Property TerminateDate() As String
            Get
                Return Me.terminateDateField
            End Get
            Set
                Me.terminateDateField = value
            End Set
        End Property
        
        Public Property HouseID() As Long
            Get
                Return Me.houseIDField
            End Get
            Set
                Me.houseIDField = value
            End Set
        End Property
        
        Public Property AddrDescription() As String
            Get
                Return Me.addrDescriptionField
            End Get
            Set
                Me.addrDescriptionField = value
            End Set
        End Property
        
        Public Property FlagWorkers() As Byte
            Get
                Return Me.flagWorkersField
            End Get
            Set
                Me.flagWorkersField = value
            End Set
        End Property
        
        Public Property EngName() As String
            Get
                Return Me.engNameField
            End Get
            Set
                Me.engNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ResponseOut is the base of each reply type in this service; the seven XmlInclude entries let
    ''' a value declared as ResponseOut be read as any of those types. IsError stays False unless
    ''' the reply sets it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PopDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ListChanpopDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ChanpopDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ListRelocationDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RelocationDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(APopDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetImgOut))>  _
    Public Class ResponseOut
        
        Private isErrorField As Boolean
        
        ''' <summary>
        ''' Stays Nothing when the reply carries no message.
        ''' </summary>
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
    ''' GetImgOut is the reply of GetAlienImg. ImageHexSize is a separate UInteger sent by the
    ''' service; nothing here checks it against the length of ImageHexBuffer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class GetImgOut
        Inherits ResponseOut
        
        Private imageHexSizeField As UInteger
        
        Private imageHexBufferField() As Byte
        
        Public Property ImageHexSize() As UInteger
            Get
                Return Me.imageHexSizeField
            End Get
            Set
                Me.imageHexSizeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType base64Binary makes the serializer decode the element's base64 text into this
        ''' byte array on read and encode it back on write. The array stays Nothing when the element
        ''' is absent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property ImageHexBuffer() As Byte()
            Get
                Return Me.imageHexBufferField
            End Get
            Set
                Me.imageHexBufferField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ChanpopDataOut is one entry of the change history. ADATE is an unsigned 32-bit number with
    ''' no date conversion here, and the entry inherits its own IsError.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ChanpopDataOut
        Inherits ResponseOut
        
        Private aDATEField As UInteger
        
        ''' <summary>
        ''' TypeOfChange, OldData and NewData are kept as the text the service sent, with no
        ''' parsing.
        ''' </summary>
        Private typeOfChangeField As String
        
        Private newDataField As String
        
        Private oldDataField As String
        
        ''' <summary>
        ''' RcodeDescription is text only; this type carries no matching code.
        ''' </summary>
        Private rcodeDescriptionField As String
        
        Public Property ADATE() As UInteger
            Get
                Return Me.aDATEField
            End Get
            Set
                Me.aDATEField = value
            End Set
        End Property
        
        Public Property TypeOfChange() As String
            Get
                Return Me.typeOfChangeField
            End Get
            Set
                Me.typeOfChangeField = value
            End Set
        End Property
        
        Public Property NewData() As String
            Get
                Return Me.newDataField
            End Get
            Set
                Me.newDataField = value
            End Set
        End Property
        
        Public Property OldData() As String
            Get
                Return Me.oldDataField
            End Get
            Set
                Me.oldDataField = value
            End Set
        End Property
        
        Public Property RcodeDescription() As String
            Get
                Return Me.rcodeDescriptionField
            End Get
            Set
                Me.rcodeDescriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ListChanpopDataOut is the reply of GetChangePOP. DataCount arrives as its own value; nothing
    ''' here compares it with DataList's length.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ListChanpopDataOut
        Inherits ResponseOut
        
        Private dataCountField As Integer
        
        ''' <summary>
        ''' DataList holds ChanpopDataOut entries, each with its own inherited IsError. The array is
        ''' Nothing until the deserializer assigns it.
        ''' </summary>
        Private dataListField() As ChanpopDataOut
        
        Public Property DataCount() As Integer
            Get
                Return Me.dataCountField
            End Get
            Set
                Me.dataCountField = value
            End Set
        End Property
        
        Public Property DataList() As ChanpopDataOut()
            Get
                Return Me.dataListField
            End Get
            Set
                Me.dataListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' ListRelocationDataOut is the reply of GetReLocation and is shaped like ListChanpopDataOut:
    ''' DataCount is a separate value, and DataList holds RelocationDataOut entries.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ListRelocationDataOut
        Inherits ResponseOut
        
        Private dataCountField As Integer
        
        ''' <summary>
        ''' The array holds RelocationDataOut entries, each carrying its own inherited IsError and
        ''' ErrorMessage. It is Nothing until the deserializer assigns it.
        ''' </summary>
        Private dataListField() As RelocationDataOut
        
        Public Property DataCount() As Integer
            Get
                Return Me.dataCountField
            End Get
            Set
                Me.dataCountField = value
            End Set
        End Property
        
        Public Property DataList() As RelocationDataOut()
            Get
                Return Me.dataListField
            End Get
            Set
                Me.dataListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' RelocationDataOut is one earlier address record. HID_OLD is a signed Long, while the two
    ''' move dates are UInteger values with no date conversion here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class RelocationDataOut
        Inherits ResponseOut
        
        Private hID_OLDField As Long
        
        ''' <summary>
        ''' DATE_MOVE_IN and DATE_MOVE_OUT hold 0 to 4294967295; a negative value in the reply fails
        ''' deserialization.
        ''' </summary>
        Private dATE_MOVE_INField As UInteger
        
        Private dATE_MOVE_OUTField As UInteger
        
        Private rCODE_DESCRIPTIONField As String
        
        ''' <summary>
        ''' The upper-case, underscored property names are the XML element names and must match the
        ''' reply exactly.
        ''' </summary>
        Public Property HID_OLD() As Long
            Get
                Return Me.hID_OLDField
            End Get
            Set
                Me.hID_OLDField = value
            End Set
        End Property
        
        Public Property DATE_MOVE_IN() As UInteger
            Get
                Return Me.dATE_MOVE_INField
            End Get
            Set
                Me.dATE_MOVE_INField = value
            End Set
        End Property
        
        Public Property DATE_MOVE_OUT() As UInteger
            Get
                Return Me.dATE_MOVE_OUTField
            End Get
            Set
                Me.dATE_MOVE_OUTField = value
            End Set
        End Property
        
        Public Property RCODE_DESCRIPTION() As String
            Get
                Return Me.rCODE_DESCRIPTIONField
            End Get
            Set
                Me.rCODE_DESCRIPTIONField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' APopDataOut is the reply of GetAPOPInfoByPID and adds to every PopDataOut member. UpdateTime
    ''' and AddDate are UInteger values kept without date conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class APopDataOut
        Inherits PopDataOut
        
        Private updateTimeField As UInteger
        
        ''' <summary>
        ''' The company members are plain strings with no address formatting or validation.
        ''' </summary>
        Private companyTitleNameField As String
        
        Private companyAddress1Field As String
        
        Private companyAddress2Field As String
        
        ''' <summary>
        ''' CareerCode is a Byte, 0 to 255, and CareerDescription is stored separately rather than
        ''' looked up from it.
        ''' </summary>
        Private careerCodeField As Byte
        
        Private careerDescriptionField As String
        
        ''' <summary>
        ''' Hospital and ProvincialHospital are independent strings.
        ''' </summary>
        Private hospitalField As String
        
        Private provincialHospitalField As String
        
        ''' <summary>
        ''' BossPID is an unsigned ULong, whereas the inherited PID, FatherPid and MotherPid are
        ''' signed Longs. Moving a value between them needs a conversion that fails on a negative or
        ''' too large number.
        ''' </summary>
        Private bossPIDField As ULong
        
        Private entityNoField As String
        
        ''' <summary>
        ''' EntityNo is held as a string, not a number, so leading zeros survive.
        ''' </summary>
        Private legalNameField As String
        
        ''' <summary>
        ''' LegalHouseID is a ULong, unlike the inherited Long HouseID.
        ''' </summary>
        Private legalHouseIDField As ULong
        
        Private legalAddress1Field As String
        
        Private legalAddress2Field As String
        
        ''' <summary>
        ''' CompanyHouseID, like LegalHouseID, is unsigned, and it reads 0 when the reply leaves it
        ''' out.
        ''' </summary>
        Private companyHouseIDField As ULong
        
        ''' <summary>
        ''' CheckupSector and CheckupResult are the text the service sent, unparsed.
        ''' </summary>
        Private checkupSectorField As String
        
        Private checkupResultField As String
        
        Private companyAddNameField As String
        
        Private hospitalAddNameField As String
        
        Private addDateField As UInteger
        
        ''' <summary>
        ''' TypeOfBusiness is a UInt16, holding 0 to 65535; a value outside that range fails
        ''' deserialization.
        ''' </summary>
        Private typeOfBusinessField As UInt16
        
        Public Property UpdateTime() As UInteger
            Get
                Return Me.updateTimeField
            End Get
            Set
                Me.updateTimeField = value
            End Set
        End Property
        
        Public Property CompanyTitleName() As String
            Get
                Return Me.companyTitleNameField
            End Get
            Set
                Me.companyTitleNameField = value
            End Set
        End Property
        
        Public Property CompanyAddress1() As String
            Get
                Return Me.companyAddress1Field
            End Get
            Set
                Me.companyAddress1Field = value
            End Set
        End Property
        
        Public Property CompanyAddress2() As String
            Get
                Return Me.companyAddress2Field
            End Get
            Set
                Me.companyAddress2Field = value
            End Set
        End Property
        
        Public Property CareerCode() As Byte
            Get
                Return Me.careerCodeField
            End Get
            Set
                Me.careerCodeField = value
            End Set
        End Property
        
        Public Property CareerDescription() As String
            Get
                Return Me.careerDescriptionField
            End Get
            Set
                Me.careerDescriptionField = value
            End Set
        End Property
        
        Public Property Hospital() As String
            Get
                Return Me.hospitalField
            End Get
            Set
                Me.hospitalField = value
            End Set
        End Property
        
        Public Property ProvincialHospital() As String
            Get
                Return Me.provincialHospitalField
            End Get
            Set
                Me.provincialHospitalField = value
            End Set
        End Property
        
        Public Property BossPID() As ULong
            Get
                Return Me.bossPIDField
            End Get
            Set
                Me.bossPIDField = value
            End Set
        End Property
        
        Public Property EntityNo() As String
            Get
                Return Me.entityNoField
            End Get
            Set
                Me.entityNoField = value
            End Set
        End Property
        
        Public Property LegalName() As String
            Get
                Return Me.legalNameField
            End Get
            Set
                Me.legalNameField = value
            End Set
        End Property
        
        Public Property LegalHouseID() As ULong
            Get
                Return Me.legalHouseIDField
            End Get
            Set
                Me.legalHouseIDField = value
            End Set
        End Property
        
        Public Property LegalAddress1() As String
            Get
                Return Me.legalAddress1Field
            End Get
            Set
                Me.legalAddress1Field = value
            End Set
        End Property
        
        Public Property LegalAddress2() As String
            Get
                Return Me.legalAddress2Field
            End Get
            Set
                Me.legalAddress2Field = value
            End Set
        End Property
        
        Public Property CompanyHouseID() As ULong
            Get
                Return Me.companyHouseIDField
            End Get
            Set
                Me.companyHouseIDField = value
            End Set
        End Property
        
        Public Property CheckupSector() As String
            Get
                Return Me.checkupSectorField
            End Get
            Set
                Me.checkupSectorField = value
            End Set
        End Property
        
        Public Property CheckupResult() As String
            Get
                Return Me.checkupResultField
            End Get
            Set
                Me.checkupResultField = value
            End Set
        End Property
        
        Public Property CompanyAddName() As String
            Get
                Return Me.companyAddNameField
            End Get
            Set
                Me.companyAddNameField = value
            End Set
        End Property
        
        Public Property HospitalAddName() As String
            Get
                Return Me.hospitalAddNameField
            End Get
            Set
                Me.hospitalAddNameField = value
            End Set
        End Property
        
        Public Property AddDate() As UInteger
            Get
                Return Me.addDateField
            End Get
            Set
                Me.addDateField = value
            End Set
        End Property
        
        Public Property TypeOfBusiness() As UInt16
            Get
                Return Me.typeOfBusinessField
            End Get
            Set
                Me.typeOfBusinessField = value
            End Set
        End Property
    End Class
    
End Namespace
