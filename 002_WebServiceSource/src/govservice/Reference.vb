' Queries a staff SOAP service with two operations. ListEmployeeData sends a pid, month and year
' as strings and gets back a DataModel holding an office name, two Officer arrays and a total.
' DetailEmployeeData sends a pid string and an Integer year and gets back a DetailEmployee with
' name, position, office and one Integer per month. Each operation has a blocking method through
' Invoke and an event-based pair through InvokeAsync, whose lazily created callback raises the
' matching Completed event with typed args. These replies don't share a base class; each carries
' its own isError and isErrorDescription.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace govservice
    
    ''' <summary>
    ''' No XmlInclude is needed because neither reply type has a base or derived type to resolve.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GovermentServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class GovermentService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' These callback fields are created on the first async call of each operation and reused
        ''' afterwards.
        ''' </summary>
        Private ListEmployeeDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DetailEmployeeDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only after the constructor turned default credentials on for a
        ''' localhost endpoint. It is set to True by any explicit assignment to
        ''' UseDefaultCredentials or by a non-local starting endpoint, and it is never reset after
        ''' that.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter, which examines the base URL
            ' held before this call.
            Me.Url = My.MySettings.Default.WebServiceSource_govservice_GovermentService
            ' For example, a setting on localhost port 5000 turns default credentials on, while
            ' localhost port 80 or any other host does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This undoes the flag change made by the UseDefaultCredentials setter just above,
                ' so a later switch to a non-local URL can turn credentials off again.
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
                ' All three checks pass, and default credentials are turned off before the new URL
                ' is stored. If the caller had ever set UseDefaultCredentials, the flag is True
                ' and nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This goes to MyBase so the flag is not set.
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
                ' Marks the credential choice as the caller's, which the Url setter then respects.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events are raised only for calls started through the matching Async method.
        ''' </summary>
        Public Event ListEmployeeDataCompleted As ListEmployeeDataCompletedEventHandler
        
        Public Event DetailEmployeeDataCompleted As DetailEmployeeDataCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ListEmployeeData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListEmployeeData(ByVal pid As String, ByVal month As String, ByVal year As String) As DataModel
            ' The three strings are sent in the order pid, month, year as wrapped request elements
            ' named after the parameters. Getlistemp_x in CallWebService passes its strings
            ' through unchanged. A fault or HTTP error is thrown from Invoke.
            Dim results() As Object = Me.Invoke("ListEmployeeData", New Object() {pid, month, year})
            ' Element 0 of the reply is the DataModel; check isError before using the officer
            ' arrays.
            Return CType(results(0),DataModel)
        End Function
        
        Public Overloads Sub ListEmployeeDataAsync(ByVal pid As String, ByVal month As String, ByVal year As String)
            ' Forwards with a Nothing user state.
            Me.ListEmployeeDataAsync(pid, month, year, Nothing)
        End Sub
        
        Public Overloads Sub ListEmployeeDataAsync(ByVal pid As String, ByVal month As String, ByVal year As String, ByVal userState As Object)
            ' The callback is created once, so repeated async listing requests share one delegate.
            If (Me.ListEmployeeDataOperationCompleted Is Nothing) Then
                Me.ListEmployeeDataOperationCompleted = AddressOf Me.OnListEmployeeDataOperationCompleted
            End If
            ' This returns immediately. The base class later calls the callback with the results,
            ' error, cancel flag and the given userState.
            Me.InvokeAsync("ListEmployeeData", New Object() {pid, month, year}, Me.ListEmployeeDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnListEmployeeDataOperationCompleted(ByVal arg As Object)
            ' ListEmployeeDataCompletedEvent is the backing delegate. Without a subscriber, the
            ' outcome, including any error, is discarded.
            If (Not (Me.ListEmployeeDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ListEmployeeDataCompleted(Me, New ListEmployeeDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DetailEmployeeData", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DetailEmployeeData(ByVal pid As String, ByVal year As Integer) As DetailEmployee
            ' year is an Integer here, so Getdetailemp_x converts its string with CInt first. CInt
            ' throws InvalidCastException for non-numeric text before any request is made.
            Dim results() As Object = Me.Invoke("DetailEmployeeData", New Object() {pid, year})
            Return CType(results(0),DetailEmployee)
        End Function
        
        Public Overloads Sub DetailEmployeeDataAsync(ByVal pid As String, ByVal year As Integer)
            Me.DetailEmployeeDataAsync(pid, year, Nothing)
        End Sub
        
        Public Overloads Sub DetailEmployeeDataAsync(ByVal pid As String, ByVal year As Integer, ByVal userState As Object)
            If (Me.DetailEmployeeDataOperationCompleted Is Nothing) Then
                Me.DetailEmployeeDataOperationCompleted = AddressOf Me.OnDetailEmployeeDataOperationCompleted
            End If
            ' The Integer year is boxed into the argument array in the same position as for the
            ' blocking call.
            Me.InvokeAsync("DetailEmployeeData", New Object() {pid, year}, Me.DetailEmployeeDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnDetailEmployeeDataOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.DetailEmployeeDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DetailEmployeeDataCompleted(Me, New DetailEmployeeDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending async call whose userState is this same object.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string is treated as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the Uri constructor throw, so a bad
            ' setting surfaces while the proxy is being constructed.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Host localhost in any case on port 1024 or above is local; other hosts and lower
            ' ports are not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' DataModel is the reply of ListEmployeeData. It has no base class; its own isError and
    ''' isErrorDescription take the place of ResponseOut.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class DataModel
        
        Private office_nameField As String
        
        ''' <summary>
        ''' active and deactive are separate Officer arrays that stay Nothing until the deserializer
        ''' assigns them, so loops need a Nothing check.
        ''' </summary>
        Private activeField() As Officer
        
        Private deactiveField() As Officer
        
        ''' <summary>
        ''' total_officer is sent as its own number; nothing here compares it with the two array
        ''' lengths.
        ''' </summary>
        Private total_officerField As Integer
        
        Private isErrorField As Boolean
        
        Private isErrorDescriptionField As String
        
        ''' <summary>
        ''' The lower-case and underscored property names are the XML element names and must match
        ''' the reply's spelling and case exactly.
        ''' </summary>
        Public Property office_name() As String
            Get
                Return Me.office_nameField
            End Get
            Set
                Me.office_nameField = value
            End Set
        End Property
        
        Public Property active() As Officer()
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        Public Property deactive() As Officer()
            Get
                Return Me.deactiveField
            End Get
            Set
                Me.deactiveField = value
            End Set
        End Property
        
        Public Property total_officer() As Integer
            Get
                Return Me.total_officerField
            End Get
            Set
                Me.total_officerField = value
            End Set
        End Property
        
        Public Property isError() As Boolean
            Get
                Return Me.isErrorField
            End Get
            Set
                Me.isErrorField = value
            End Set
        End Property
        
        Public Property isErrorDescription() As String
            Get
                Return Me.isErrorDescriptionField
            End Get
            Set
                Me.isErrorDescriptionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Officer is one staff entry in the active or deactive array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Officer
        
        ''' <summary>
        ''' pid is a String here, unlike the numeric PID members of the population and house
        ''' services.
        ''' </summary>
        Private pidField As String
        
        Private real_nameField As String
        
        Private positionField As String
        
        Private sub_officeField As String
        
        ''' <summary>
        ''' status and to_use are raw Integers with no set of allowed values enforced here.
        ''' </summary>
        Private statusField As Integer
        
        Private to_useField As Integer
        
        Public Property pid() As String
            Get
                Return Me.pidField
            End Get
            Set
                Me.pidField = value
            End Set
        End Property
        
        Public Property real_name() As String
            Get
                Return Me.real_nameField
            End Get
            Set
                Me.real_nameField = value
            End Set
        End Property
        
        Public Property position() As String
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property sub_office() As String
            Get
                Return Me.sub_officeField
            End Get
            Set
                Me.sub_officeField = value
            End Set
        End Property
        
        Public Property status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        Public Property to_use() As Integer
            Get
                Return Me.to_useField
            End Get
            Set
                Me.to_useField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DetailEmployee is the reply of DetailEmployeeData and also has its own error members instead
    ''' of a ResponseOut base.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class DetailEmployee
        
        Private isErrorField As Boolean
        
        Private isErrorDescriptionField As String
        
        Private namesField As String
        
        Private positionField As String
        
        Private officeNameField As String
        
        ''' <summary>
        ''' There is one Integer per month, each 0 when the reply leaves that month out; the class
        ''' does not total them.
        ''' </summary>
        Private januaryField As Integer
        
        Private februaryField As Integer
        
        Private marchField As Integer
        
        Private aprilField As Integer
        
        Private mayField As Integer
        
        Private juneField As Integer
        
        Private julyField As Integer
        
        ''' <summary>
        ''' The field and its property use the spelling Augeust.
        ''' </summary>
        Private augeustField As Integer
        
        Private septemberField As Integer
        
        Private octoberField As Integer
        
        Private novemberField As Integer
        
        Private decemberField As Integer
        
        Public Property isError() As Boolean
            Get
                Return Me.isErrorField
            End Get
            Set
                Me.isErrorField = value
            End Set
        End Property
        
        Public Property isErrorDescription() As String
            Get
                Return Me.isErrorDescriptionField
            End Get
            Set
                Me.isErrorDescriptionField = value
            End Set
        End Property
        
        Public Property Names() As String
            Get
                Return Me.namesField
            End Get
            Set
                Me.namesField = value
            End Set
        End Property
        
        Public Property Position() As String
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property OfficeName() As String
            Get
                Return Me.officeNameField
            End Get
            Set
                Me.officeNameField = value
            End Set
        End Property
        
        Public Property January() As Integer
            Get
                Return Me.januaryField
            End Get
            Set
                Me.januaryField = value
            End Set
        End Property
        
        Public Property February() As Integer
            Get
                Return Me.februaryField
            End Get
            Set
                Me.februaryField = value
            End Set
        End Property
        
        Public Property March() As Integer
            Get
                Return Me.marchField
            End Get
            Set
                Me.marchField = value
            End Set
        End Property
        
        Public Property April() As Integer
            Get
                Return Me.aprilField
            End Get
            Set
                Me.aprilField = value
            End Set
        End Property
        
        Public Property May() As Integer
            Get
                Return Me.mayField
            End Get
            Set
                Me.mayField = value
            End Set
        End Property
        
        Public Property June() As Integer
            Get
                Return Me.juneField
            End Get
            Set
                Me.juneField = value
            End Set
        End Property
        
        Public Property July() As Integer
            Get
                Return Me.julyField
            End Get
            Set
                Me.julyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property name is the XML element name, so it must stay spelled as Augeust to match
        ''' the reply; a renamed property would read as 0.
        ''' </summary>
        Public Property Augeust() As Integer
            Get
                Return Me.augeustField
            End Get
            Set
                Me.augeustField = value
            End Set
        End Property
        
        Public Property September() As Integer
            Get
                Return Me.septemberField
            End Get
            Set
                Me.septemberField = value
            End Set
        End Property
        
        Public Property October() As Integer
            Get
                Return Me.octoberField
            End Get
            Set
                Me.octoberField = value
            End Set
        End Property
        
        Public Property November() As Integer
            Get
                Return Me.novemberField
            End Get
            Set
                Me.novemberField = value
            End Set
        End Property
        
        Public Property December() As Integer
            Get
                Return Me.decemberField
            End Get
            Set
                Me.decemberField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ListEmployeeDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw reply array is kept as received; element 0 is cast when Result is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DataModel
            Get
                ' RaiseExceptionIfNecessary throws TargetInvocationException wrapping the stored
                ' error after a failure, or InvalidOperationException after a cancel. The cast
                ' therefore runs only after success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DataModel)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DetailEmployeeDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As DetailEmployee
            Get
                ' The same guard runs before element 0 is cast to DetailEmployee.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DetailEmployee)
            End Get
        End Property
    End Class
End Namespace
