' Queries a house SOAP service by house identifier: GetHouseByHID returns one house record and
' GetPopInHouse returns the people listed in that house. Each lookup is a blocking call through
' Invoke and an event-based call through InvokeAsync, whose lazily created callback converts the
' raw outcome into typed event args and raises the matching Completed event. Both replies derive
' from ResponseOut, and so does each person entry in the list, so an error flag can appear on the
' list and on each item. The constructor takes the endpoint from an application setting, and the
' shadowed Url and UseDefaultCredentials properties share a flag governing default credentials for
' localhost endpoints.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace HouseService
    
    ''' <summary>
    ''' The binding attribute groups both lookups under one SOAP port. The XmlInclude registers
    ''' ResponseOut, which in turn lists the three reply types, with the serializer built for this
    ''' proxy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="HOUSEServiceSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ResponseOut))>  _
    Public Class HOUSEService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This field is filled by the first GetHouseByHIDAsync call and reused; it stays Nothing
        ''' while only the blocking method is called.
        ''' </summary>
        Private GetHouseByHIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPopInHouseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only after the constructor turned default credentials on for a
        ''' localhost endpoint. Any explicit UseDefaultCredentials assignment, or a non-local
        ''' starting endpoint, makes it True, and nothing sets it back.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter, which inspects the base URL
            ' held before this assignment.
            Me.Url = Global.WebServiceSource.My.MySettings.Default.WebServiceSource_HouseService_HOUSEService
            ' A localhost endpoint on port 1024 or higher starts with default credentials, so
            ' requests can authenticate as the current user. Localhost on port 80 does not
            ' qualify.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The setter call just above set the flag True. Resetting it keeps the credentials
                ' choice automatic, so a later non-local Url can clear it.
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
                ' Example: base URL on localhost port 5000, flag False, new value on another host.
                ' All three tests pass, and default credentials are switched off before the URL
                ' changes. A new value on localhost port 5001 fails the last test and leaves them
                ' on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This is written to MyBase so the flag is not flipped to True, as the
                    ' shadowed setter would do.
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
                ' Once the caller sets this, even to its current value, later Url assignments
                ' leave credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetHouseByHIDCompleted As GetHouseByHIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPopInHouseCompleted As GetPopInHouseCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetHouseByHID", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHouseByHID(ByVal HID As String) As HouseDataOut
            ' The HID string is sent unchanged as the single wrapped request element, and element
            ' 0 of the reply is cast to HouseDataOut. A SOAP fault or HTTP failure is thrown from
            ' Invoke rather than returned. GetHouseByHID_x in CallWebService forwards its string
            ' here.
            Dim results() As Object = Me.Invoke("GetHouseByHID", New Object() {HID})
            Return CType(results(0),HouseDataOut)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetHouseByHIDAsync(ByVal HID As String)
            ' This forwards with Nothing as the user state, which the completed event reports back
            ' as UserState.
            Me.GetHouseByHIDAsync(HID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetHouseByHIDAsync(ByVal HID As String, ByVal userState As Object)
            If (Me.GetHouseByHIDOperationCompleted Is Nothing) Then
                ' The delegate is created once and kept in its field, so repeated async lookups
                ' reuse it.
                Me.GetHouseByHIDOperationCompleted = AddressOf Me.OnGetHouseByHIDOperationCompleted
            End If
            ' This returns at once. When the call ends, fails or is cancelled, the base class
            ' invokes the callback with an InvokeCompletedEventArgs holding results, error, cancel
            ' flag and userState.
            Me.InvokeAsync("GetHouseByHID", New Object() {HID}, Me.GetHouseByHIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetHouseByHIDOperationCompleted(ByVal arg As Object)
            ' GetHouseByHIDCompletedEvent is the event's backing delegate. Without a subscriber,
            ' the outcome, including any error, is dropped.
            If (Not (Me.GetHouseByHIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetHouseByHIDCompleted(Me, New GetHouseByHIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPopInHouse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPopInHouse(ByVal HID As String) As ListPopInHouseDataOut
            ' This sends the same HID string as GetHouseByHID, but the reply is cast to the list
            ' wrapper ListPopInHouseDataOut. GetPopInHouse_x forwards here.
            Dim results() As Object = Me.Invoke("GetPopInHouse", New Object() {HID})
            Return CType(results(0),ListPopInHouseDataOut)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPopInHouseAsync(ByVal HID As String)
            Me.GetPopInHouseAsync(HID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPopInHouseAsync(ByVal HID As String, ByVal userState As Object)
            If (Me.GetPopInHouseOperationCompleted Is Nothing) Then
                Me.GetPopInHouseOperationCompleted = AddressOf Me.OnGetPopInHouseOperationCompleted
            End If
            ' This operation uses its own callback field, so its outcomes never reach
            ' GetHouseByHID handlers.
            Me.InvokeAsync("GetPopInHouse", New Object() {HID}, Me.GetPopInHouseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPopInHouseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPopInHouseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPopInHouseCompleted(Me, New GetPopInHouseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending async call that was started with this same userState object.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string is treated as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for text that is not an absolute URI,
            ' so a malformed setting fails while the proxy is constructed.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Local means the host name localhost in any letter case with a port of 1024 or more;
            ' a numeric loopback host returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class HouseDataOut
        Inherits ResponseOut
        
        ''' <summary>
        ''' HouseDataOut is the reply of GetHouseByHID, adding to the inherited error members. Hid
        ''' is a signed Long although the request sent the identifier as a string, and it reads 0
        ''' when the reply omits it.
        ''' </summary>
        Private hidField As Long
        
        ''' <summary>
        ''' Rcode and RcodeDesc arrive as separate strings; this class does not look one up from the
        ''' other.
        ''' </summary>
        Private rcodeField As String
        
        Private rcodeDescField As String
        
        ''' <summary>
        ''' HtypeDesc and Address are kept as the text the service sent, with no formatting here.
        ''' </summary>
        Private htypeDescField As String
        
        Private addressField As String
        
        ''' <summary>
        ''' TermDate is a plain Integer; no date conversion is done here.
        ''' </summary>
        Private termDateField As Integer
        
        '''<remarks/>
        Public Property Hid() As Long
            Get
                Return Me.hidField
            End Get
            Set
                Me.hidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rcode() As String
            Get
                Return Me.rcodeField
            End Get
            Set
                Me.rcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RcodeDesc() As String
            Get
                Return Me.rcodeDescField
            End Get
            Set
                Me.rcodeDescField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property HtypeDesc() As String
            Get
                Return Me.htypeDescField
            End Get
            Set
                Me.htypeDescField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TermDate() As Integer
            Get
                Return Me.termDateField
            End Get
            Set
                Me.termDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HouseDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ListPopInHouseDataOut)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PopInHouseDataOut))>  _
    Public Class ResponseOut
        
        ''' <summary>
        ''' This is the base of HouseDataOut, PopInHouseDataOut and ListPopInHouseDataOut; the three
        ''' XmlInclude entries above let a value declared as ResponseOut be read as any of them.
        ''' IsError stays False unless the reply sets it.
        ''' </summary>
        Private isErrorField As Boolean
        
        ''' <summary>
        ''' Stays Nothing when the reply carries no message.
        ''' </summary>
        Private errorMessageField As String
        
        '''<remarks/>
        Public Property IsError() As Boolean
            Get
                Return Me.isErrorField
            End Get
            Set
                Me.isErrorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class PopInHouseDataOut
        Inherits ResponseOut
        
        ''' <summary>
        ''' PopInHouseDataOut is one person in a house list. It inherits ResponseOut, so each entry
        ''' has an IsError apart from the list's own. PID is a signed Long.
        ''' </summary>
        Private pIDField As Long
        
        Private firstLNameField As String
        
        ''' <summary>
        ''' Age is a UInteger, 0 to 4294967295. A negative age in the reply can't be parsed and
        ''' makes deserialization fail.
        ''' </summary>
        Private ageField As UInteger
        
        ''' <summary>
        ''' NatDesc, OwnStatusDesc and PopStatusDesc are descriptions only; no matching codes are
        ''' carried.
        ''' </summary>
        Private natDescField As String
        
        Private ownStatusDescField As String
        
        Private popStatusDescField As String
        
        '''<remarks/>
        Public Property PID() As Long
            Get
                Return Me.pIDField
            End Get
            Set
                Me.pIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstLName() As String
            Get
                Return Me.firstLNameField
            End Get
            Set
                Me.firstLNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Age() As UInteger
            Get
                Return Me.ageField
            End Get
            Set
                Me.ageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NatDesc() As String
            Get
                Return Me.natDescField
            End Get
            Set
                Me.natDescField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OwnStatusDesc() As String
            Get
                Return Me.ownStatusDescField
            End Get
            Set
                Me.ownStatusDescField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PopStatusDesc() As String
            Get
                Return Me.popStatusDescField
            End Get
            Set
                Me.popStatusDescField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ListPopInHouseDataOut
        Inherits ResponseOut
        
        ''' <summary>
        ''' This array is the reply of GetPopInHouse. It is Nothing until the deserializer assigns
        ''' it, so loops need a Nothing check. Its length is the only count, as this class has no
        ''' count member.
        ''' </summary>
        Private listPopInHouseField() As PopInHouseDataOut
        
        '''<remarks/>
        Public Property ListPopInHouse() As PopInHouseDataOut()
            Get
                Return Me.listPopInHouseField
            End Get
            Set
                Me.listPopInHouseField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetHouseByHIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw reply array from InvokeCompletedEventArgs is kept as received; element 0 is cast
        ''' when Result is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As HouseDataOut
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException after a cancel, or
                ' TargetInvocationException wrapping the stored error after a failure. The cast
                ' therefore runs only after success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),HouseDataOut)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPopInHouseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ListPopInHouseDataOut
            Get
                ' The same guard runs before element 0 is cast to ListPopInHouseDataOut.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ListPopInHouseDataOut)
            End Get
        End Property
    End Class
End Namespace
