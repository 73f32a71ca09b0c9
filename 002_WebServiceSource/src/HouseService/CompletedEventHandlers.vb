' Declares the handler signatures that subscribers use to learn that an asynchronous GetHouseByHID
' or GetPopInHouse call has finished.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace HouseService
    
    ''' <summary>
    ''' A handler of this shape receives the raising object and the GetHouseByHID completion
    ''' arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetHouseByHIDCompletedEventHandler(ByVal sender As Object, ByVal e As GetHouseByHIDCompletedEventArgs)
        
    ''' <summary>
    ''' Same sender-plus-arguments shape, used when GetPopInHouse completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub GetPopInHouseCompletedEventHandler(ByVal sender As Object, ByVal e As GetPopInHouseCompletedEventArgs)
        
End Namespace
