' Declares the handler signature for the completion event of the asynchronous CheckValidity
' web-service call.
Option Strict Off
Option Explicit On

Namespace IxviFen
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub CheckValidityCompletedEventHandler(ByVal sender As Object, ByVal e As CheckValidityCompletedEventArgs)
    
End Namespace
