' Holds the completion delegate and event arguments for an event-based share-price call, whose
' reply is returned as a plain Object.
Imports System

Namespace SharePriceService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetWatchListSharePriceURLCompletedEventHandler(ByVal sender As Object, ByVal e As GetWatchListSharePriceURLCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetWatchListSharePriceURLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                ' Throws the stored error or a cancellation exception, so Result is usable only
                ' after a successful call.
                Me.RaiseExceptionIfNecessary
                ' Element 0 of the reply array is the method's return value, passed on without
                ' conversion.
                Return Me.results(0)
            End Get
        End Property
    End Class
End Namespace
