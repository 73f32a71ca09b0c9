' Hands the outcome of asynchronous PopService calls to subscribers. Each arguments class keeps
' the raw results array and passes the error, cancel flag and caller state to
' AsyncCompletedEventArgs. The delegate after each class types the handler that receives it.
' Result casts element 0 to the call's response type, but only after RaiseExceptionIfNecessary, so
' reading it on a failed or cancelled call throws instead of returning data.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PopService
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetPOPInfoByPIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw response values; Result reads only element 0, so a successful call must supply at
        ''' least one entry.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend scope limits construction to this assembly; results may be Nothing when exception
        ''' is set, because Result throws before indexing it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Typed view of the first response value; every read re-checks Error and Cancelled before
        ''' touching the array.
        ''' </summary>
        Public ReadOnly Property Result() As PopDataOut
            Get
                ' Throws a TargetInvocationException wrapping Error when the call failed, or
                ' InvalidOperationException when it was cancelled.
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing, an element of another type raises
                ' InvalidCastException, and an empty or Nothing array fails here.
                Return CType(Me.results(0),PopDataOut)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers of this shape read the PopDataOut through e.Result, which rethrows any call
    ''' failure.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetPOPInfoByPIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetPOPInfoByPIDCompletedEventArgs)
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAPOPInfoByPIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 of results carries the APopDataOut.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the caller's array reference itself, so later changes to that array show through
        ''' Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As APopDataOut
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard-then-cast as GetPOPInfoByPIDCompletedEventArgs, here yielding
                ' APopDataOut.
                Return CType(Me.results(0),APopDataOut)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Subscribers to GetAPOPInfoByPID completion get the payload as e.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetAPOPInfoByPIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetAPOPInfoByPIDCompletedEventArgs)
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetReLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Only element 0 is read; any further entries in the array are ignored.
        ''' </summary>
        Public ReadOnly Property Result() As ListRelocationDataOut
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ListRelocationDataOut)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for GetReLocation completion; the list arrives through e.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetReLocationCompletedEventHandler(ByVal sender As Object, ByVal e As GetReLocationCompletedEventArgs)
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetChangePOPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this in a handler for a failed GetChangePOP call rethrows the failure, so check
        ''' e.Error first to avoid an exception.
        ''' </summary>
        Public ReadOnly Property Result() As ListChanpopDataOut
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ListChanpopDataOut)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for GetChangePOP completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetChangePOPCompletedEventHandler(ByVal sender As Object, ByVal e As GetChangePOPCompletedEventArgs)
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetAlienImgCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the GetImgOut at index 0 after the same error and cancel check as the other
        ''' Result properties.
        ''' </summary>
        Public ReadOnly Property Result() As GetImgOut
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetImgOut)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for GetAlienImg completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetAlienImgCompletedEventHandler(ByVal sender As Object, ByVal e As GetAlienImgCompletedEventArgs)
    
End Namespace
