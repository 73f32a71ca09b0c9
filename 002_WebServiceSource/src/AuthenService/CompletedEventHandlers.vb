' Declares the handler signatures for completed asynchronous AuthenConfirm and RegisterService
' calls, each receiving the raising object and that call's completion arguments.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AuthenService
    
    ''' <summary>
    ''' A handler of this shape gets the raising object as sender and the outcome of an
    ''' AuthenConfirm call in e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub AuthenConfirmCompletedEventHandler(ByVal sender As Object, ByVal e As AuthenConfirmCompletedEventArgs)
        
    ''' <summary>
    ''' Same sender-plus-arguments shape, bound to completion of RegisterService.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub RegisterServiceCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterServiceCompletedEventArgs)
        
End Namespace
