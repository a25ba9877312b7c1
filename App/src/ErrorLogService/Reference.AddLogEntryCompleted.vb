' Declares the handler signature for the completion event of the error-log service's asynchronous
' AddLogEntry call.
Option Strict Off
Option Explicit On

Namespace ErrorLogService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub AddLogEntryCompletedEventHandler(ByVal sender As Object, ByVal e As AddLogEntryCompletedEventArgs)
    
End Namespace
