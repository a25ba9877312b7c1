' SOAP client proxy for the share-price web service, exposing two operations, each in three forms:
' a blocking call through Invoke, a Begin/End pair for IAsyncResult callers, and an event-based
' Async method whose completion callback raises a Completed event. The constructor takes the
' endpoint from application settings. A private flag records whether UseDefaultCredentials was set
' by the caller, and the shadowed Url and UseDefaultCredentials properties use it to turn default
' credentials on only for a localhost endpoint on port 1024 or above, and off again when such an
' endpoint is replaced by a remote one. Results of the event-based call reach handlers through an
' event-args class that rethrows any failure when Result is read.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SharePriceService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SharePriceSoap", [Namespace]:="http://www.elsarex.com/webservices"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Partial Public Class SharePrice
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first event-based call and reused, so every later call passes the same
        ''' callback delegate.
        ''' </summary>
        Private GetSharePriceDataURLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local
        ''' endpoint; any explicit set of UseDefaultCredentials makes it True, which stops the Url
        ''' setter from clearing them.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' This goes through the shadowed Url setter; the base Url is not yet a local endpoint
            ' at this point, so the setter simply stores the value.
            Me.Url = Global.My.MySettings.Default.ElsaRex_SharePriceService_SharePrice
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter marks the flag True, so the next line must run after it to
                ' record this choice as automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set so that later Url changes leave the
                ' credential setting alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when moving from a local endpoint that got
                ' them automatically to a non-local one; for example, switching from localhost on
                ' port 8080 to a remote host clears them unless the caller had set
                ' UseDefaultCredentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit-set flag stays unchanged.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, counts as the caller's explicit
                ' choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetSharePriceDataURLCompleted As GetSharePriceDataURLCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.elsarex.com/webservices/GetSharePriceDataURL", RequestNamespace:="http://www.elsarex.com/webservices", ResponseNamespace:="http://www.elsarex.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSharePriceDataURL(ByVal argList() As Object) As Object()
            ' Invoke returns the response values in an array whose first element is the
            ' operation's return value, cast here to an object array.
            Dim results() As Object = Me.Invoke("GetSharePriceDataURL", New Object() {argList})
            Return CType(results(0),Object())
        End Function
        
        Public Function BeginGetSharePriceDataURL(ByVal argList() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The returned IAsyncResult must be passed to EndGetSharePriceDataURL to obtain the
            ' result.
            Return Me.BeginInvoke("GetSharePriceDataURL", New Object() {argList}, callback, asyncState)
        End Function
        
        Public Function EndGetSharePriceDataURL(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        Public Overloads Sub GetSharePriceDataURLAsync(ByVal argList() As Object)
            ' Passes no user state, so the call cannot later be singled out by CancelAsync.
            Me.GetSharePriceDataURLAsync(argList, Nothing)
        End Sub
        
        Public Overloads Sub GetSharePriceDataURLAsync(ByVal argList() As Object, ByVal userState As Object)
            If (Me.GetSharePriceDataURLOperationCompleted Is Nothing) Then
                Me.GetSharePriceDataURLOperationCompleted = AddressOf Me.OnGetSharePriceDataURLOperationCompleted
            End If
            ' The response arrives through the cached callback, which InvokeAsync posts to the
            ' synchronization context captured when the call starts, such as the UI thread.
            Me.InvokeAsync("GetSharePriceDataURL", New Object() {argList}, Me.GetSharePriceDataURLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSharePriceDataURLOperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing when no handler is attached; in that case the
            ' response is silently discarded.
            If (Not (Me.GetSharePriceDataURLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSharePriceDataURLCompleted(Me, New GetSharePriceDataURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Private GetWatchListSharePriceURLOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Event GetWatchListSharePriceURLCompleted As GetWatchListSharePriceURLCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.elsarex.com/webservices/GetWatchListSharePriceURL", RequestNamespace:="http://www.elsarex.com/webservices", ResponseNamespace:="http://www.elsarex.com/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWatchListSharePriceURL(ByVal argList() As Object) As Object
            Dim results() As Object = Me.Invoke("GetWatchListSharePriceURL", New Object() {argList})
            ' Unlike GetSharePriceDataURL, this operation's first response value is returned
            ' uncast, so callers must convert it themselves.
            Return results(0)
        End Function
        
        Public Function BeginGetWatchListSharePriceURL(ByVal argList() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWatchListSharePriceURL", New Object() {argList}, callback, asyncState)
        End Function
        
        Public Function EndGetWatchListSharePriceURL(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        Public Overloads Sub GetWatchListSharePriceURLAsync(ByVal argList() As Object)
            Me.GetWatchListSharePriceURLAsync(argList, Nothing)
        End Sub
        
        Public Overloads Sub GetWatchListSharePriceURLAsync(ByVal argList() As Object, ByVal userState As Object)
            ' Lazily created in the same way as the share-price-data callback and reused across
            ' calls.
            If (Me.GetWatchListSharePriceURLOperationCompleted Is Nothing) Then
                Me.GetWatchListSharePriceURLOperationCompleted = AddressOf Me.OnGetWatchListSharePriceURLOperationCompleted
            End If
            Me.InvokeAsync("GetWatchListSharePriceURL", New Object() {argList}, Me.GetWatchListSharePriceURLOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWatchListSharePriceURLOperationCompleted(ByVal arg As Object)
            ' No handler attached means the watch-list response is dropped without an event.
            If (Not (Me.GetWatchListSharePriceURLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetWatchListSharePriceURLCompleted(Me, New GetWatchListSharePriceURLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The userState must be the same object passed to an Async method for that pending
            ' call to be cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL is treated as non-local; any other string must be an absolute URI for
            ' the Uri constructor to accept it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions are required: a localhost URL on port 1024 or above is local, while
            ' one on the default port 80 is not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetSharePriceDataURLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The full response array from the completed call; only its first element is exposed.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Object()
            Get
                ' Throws instead of returning a value when the call failed or was cancelled, so
                ' reading Result is valid only after a successful completion.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers receive the proxy as sender and read the response through e.Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetSharePriceDataURLCompletedEventHandler(ByVal sender As Object, ByVal e As GetSharePriceDataURLCompletedEventArgs)
    
End Namespace
