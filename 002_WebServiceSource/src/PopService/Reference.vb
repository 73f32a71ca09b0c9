Option Strict On
Option Explicit On


Namespace PopService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub GetPOPInfoByPIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetPOPInfoByPIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetPOPInfoByPIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 of results carries the PopDataOut. The array is kept as passed and is not
        ''' copied.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As PopDataOut
            Get
                ' Throws for a failed call (TargetInvocationException wrapping the error) or a
                ' cancelled one (InvalidOperationException), so no result is read from an
                ' unfinished call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PopDataOut)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub GetAPOPInfoByPIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetAPOPInfoByPIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAPOPInfoByPIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same result type as GetPOPInfoByPID, PopDataOut, held in element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As PopDataOut
            Get
                ' Failure and cancellation throw here. A result flagged as an error by the service
                ' is returned normally.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),PopDataOut)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub GetChangePOPCompletedEventHandler(ByVal sender As Object, ByVal e As GetChangePOPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetChangePOPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ListChanpopDataOut
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a ListChanpopDataOut or Nothing. Any other type fails with
                ' InvalidCastException.
                Return CType(Me.results(0),ListChanpopDataOut)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub GetReLocationCompletedEventHandler(ByVal sender As Object, ByVal e As GetReLocationCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetReLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ListRelocationDataOut
            Get
                ' Throws for a failed call (TargetInvocationException wrapping the error) or a
                ' cancelled one (InvalidOperationException) before element 0 is cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ListRelocationDataOut)
            End Get
        End Property
    End Class
End Namespace
