Option Strict On
Option Explicit On


Namespace govservice
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub ListEmployeeDataCompletedEventHandler(ByVal sender As Object, ByVal e As ListEmployeeDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ListEmployeeDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DataModel
            Get
                ' Throws for a failed call (TargetInvocationException wrapping the error) or a
                ' cancelled one (InvalidOperationException), so Result is never read from a call
                ' that did not finish.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DataModel)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014")>  _
    Public Delegate Sub DetailEmployeeDataCompletedEventHandler(ByVal sender As Object, ByVal e As DetailEmployeeDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34014"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DetailEmployeeDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As DetailEmployee
            Get
                Me.RaiseExceptionIfNecessary
                ' If element 0 holds Nothing, Result returns Nothing rather than throwing.
                Return CType(Me.results(0),DetailEmployee)
            End Get
        End Property
    End Class
End Namespace
