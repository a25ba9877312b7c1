' Wraps one SOAP web method that takes an array of codes and returns a DataSet, and offers it in
' three styles: a blocking call, a Begin/End pair, and an event-based call that reports back
' through GetRssNewsFeedDataSetCompleted. The constructor reads the endpoint from application
' settings. The shadowed Url and UseDefaultCredentials properties share a flag, so default
' credentials switched on for a local endpoint are switched off again when the address moves
' elsewhere, unless the caller chose them. Event-based calls finish in
' OnGetRssNewsFeedDataSetOperationCompleted, which wraps the outcome in
' GetRssNewsFeedDataSetCompletedEventArgs.
Imports System

Namespace RssFeed
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="RssNewsFeedSoap", [Namespace]:="http://www.elsarex.example/webservices"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))>  _
    Public Class RssNewsFeed
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first event-based call and reused for every later one, so all calls share
        ''' one completion callback.
        ''' </summary>
        Private GetRssNewsFeedDataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the credential setting came from the constructor's local-endpoint rule;
        ''' any explicit assignment through UseDefaultCredentials sets it to true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.My.MySettings.Default.ElsaRex_RssFeed_RssNewsFeed
            ' A localhost address on port 1024 or above turns default credentials on without
            ' counting as the caller's choice.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three hold: the old address was
                ' local, the caller never set credentials, and the new address is not local.
                ' Moving from localhost:8080 to a remote host clears them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base address changes only after the credential check, because that check
                ' must read the old address.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Marks the choice as explicit, so later Url changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetRssNewsFeedDataSetCompleted As GetRssNewsFeedDataSetCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.elsarex.example/webservices/GetRssNewsFeedDataSet", RequestNamespace:="http://www.elsarex.example/webservices", ResponseNamespace:="http://www.elsarex.example/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRssNewsFeedDataSet(ByVal ArrCodes() As Object) As System.Data.DataSet
            ' The code array goes over as the single wrapped parameter, and element 0 of the reply
            ' holds the method's return value.
            Dim results() As Object = Me.Invoke("GetRssNewsFeedDataSet", New Object() {ArrCodes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Function BeginGetRssNewsFeedDataSet(ByVal ArrCodes() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without blocking; EndGetRssNewsFeedDataSet must be called
            ' with the returned handle to collect the DataSet.
            Return Me.BeginInvoke("GetRssNewsFeedDataSet", New Object() {ArrCodes}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetRssNewsFeedDataSet(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Blocks until the request begun by BeginGetRssNewsFeedDataSet has finished, and
            ' rethrows any failure from it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRssNewsFeedDataSetAsync(ByVal ArrCodes() As Object)
            ' Passes no user state, so results cannot be matched to a call by state, and
            ' cancelling through CancelAsync needs a state object.
            Me.GetRssNewsFeedDataSetAsync(ArrCodes, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRssNewsFeedDataSetAsync(ByVal ArrCodes() As Object, ByVal userState As Object)
            If (Me.GetRssNewsFeedDataSetOperationCompleted Is Nothing) Then
                Me.GetRssNewsFeedDataSetOperationCompleted = AddressOf Me.OnGetRssNewsFeedDataSetOperationCompleted
            End If
            ' The user state identifies this call, both for CancelAsync and in the completion
            ' event's arguments.
            Me.InvokeAsync("GetRssNewsFeedDataSet", New Object() {ArrCodes}, Me.GetRssNewsFeedDataSetOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRssNewsFeedDataSetOperationCompleted(ByVal arg As Object)
            ' With no subscriber the result is discarded, and any error goes unreported.
            If (Not (Me.GetRssNewsFeedDataSetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, error, cancellation flag and user state are copied into the event
                ' arguments; reading Result later rethrows an error or cancellation.
                RaiseEvent GetRssNewsFeedDataSetCompleted(Me, New GetRssNewsFeedDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns false for Nothing, and true only when the host is localhost, compared without
        ''' regard to case, and the port is 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws UriFormatException for a string that is not an
            ' absolute URI.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port 80 on localhost fails this test, so the address counts as remote.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub GetRssNewsFeedDataSetCompletedEventHandler(ByVal sender As Object, ByVal e As GetRssNewsFeedDataSetCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetRssNewsFeedDataSetCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the raw reply array; the base class records the error, the cancellation flag and
        ''' the state.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws if the call failed or was cancelled, before the reply array is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
End Namespace
