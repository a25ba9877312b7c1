' Declares the handler signature for the completion event of the foreign-exchange service's
' asynchronous GetForeignExchangeList call.
Option Strict Off
Option Explicit On

Namespace ForeignExchangeService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetForeignExchangeListCompletedEventHandler(ByVal sender As Object, ByVal e As GetForeignExchangeListCompletedEventArgs)
    
End Namespace
