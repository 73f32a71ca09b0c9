' Declares the handler signatures that subscribers use when asynchronous DetailEmployeeData or
' ListEmployeeData calls finish, each receiving the sender and that call's completion arguments.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace govservice
    
    ''' <summary>
    ''' A handler of this shape gets the outcome of a DetailEmployeeData call in e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub DetailEmployeeDataCompletedEventHandler(ByVal sender As Object, ByVal e As DetailEmployeeDataCompletedEventArgs)
        
    ''' <summary>
    ''' Same shape, raised when ListEmployeeData completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ListEmployeeDataCompletedEventHandler(ByVal sender As Object, ByVal e As ListEmployeeDataCompletedEventArgs)
        
End Namespace
