Option Strict On
Option Explicit On


Namespace HouseService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub GetHouseByHIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetHouseByHIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetHouseByHIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As HouseDataOut
            Get
                ' Throws for a failed call (TargetInvocationException wrapping the error) or a
                ' cancelled one (InvalidOperationException) before element 0 is touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),HouseDataOut)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub GetPopInHouseCompletedEventHandler(ByVal sender As Object, ByVal e As GetPopInHouseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetPopInHouseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ListPopInHouseDataOut
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing in element 0 comes back as Nothing. Any other type fails with
                ' InvalidCastException.
                Return CType(Me.results(0),ListPopInHouseDataOut)
            End Get
        End Property
    End Class
End Namespace
