' Client proxy for a SOAP web service with one operation, CheckValidity, which sends an object
' array under the element name ActivateParameters and reads the reply from ActivateReturnTypes.
' The operation is reachable as a blocking call, as a BeginCheckValidity/EndCheckValidity pair, or
' as CheckValidityAsync, which finishes by raising CheckValidityCompleted. The endpoint is taken
' from application settings at construction. Shadowed Url and UseDefaultCredentials properties
' share one flag, so credentials enabled automatically for a localhost endpoint are switched off
' when the URL moves to another host, unless the caller assigned them.
Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols


Namespace IxviFen
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WebService_CallaVan", [Namespace]:="http://www.ledgerhub.example/webservices")>  _
    Partial Public Class ActivateManageInvest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync; created on the first CheckValidityAsync call and kept
        ''' for later ones.
        ''' </summary>
        Private CheckValidityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials hold the automatic value set for a localhost
        ''' endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.My.MySettings.Default.ManageInvest_IxviFen_ActivateManageInvest
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the previous line: the shadowed setter set the flag, and
                ' clearing it records the setting as automatic rather than chosen.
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
                ' For example, switching from localhost port 8080 to a remote host turns default
                ' credentials off if they were set automatically. If the caller set them, or the
                ' new URL is also local, they stay.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property so the flag is left unchanged.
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
                ' Records that the caller chose the value, which the Url setter then respects.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '<remarks/>
        Public Event CheckValidityCompleted As CheckValidityCompletedEventHandler
        
        '<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.ledgerhub.example/webservices/CheckValidity", RequestNamespace:="http://www.ledgerhub.example/webservices", ResponseNamespace:="http://www.ledgerhub.example/webservices", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckValidity(<System.Xml.Serialization.XmlElementAttribute("ActivateParameters")> ByVal ActivateParameters() As Object) As <System.Xml.Serialization.XmlElementAttribute("ActivateReturnTypes")> Object()
            ' The parameter array is wrapped so it travels as the single ActivateParameters
            ' element; Invoke returns the reply values, and element 0 is the Object() result.
            Dim results() As Object = Me.Invoke("CheckValidity", New Object() {ActivateParameters})
            Return CType(results(0),Object())
        End Function
        
        '<remarks/>
        Public Function BeginCheckValidity(ByVal ActivateParameters() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckValidity", New Object() {ActivateParameters}, callback, asyncState)
        End Function
        
        '<remarks/>
        Public Function EndCheckValidity(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' EndInvoke waits for the request started by BeginCheckValidity and rethrows its
            ' failure.
            Return CType(results(0),Object())
        End Function
        
        '<remarks/>
        Public Overloads Sub CheckValidityAsync(ByVal ActivateParameters() As Object)
            ' Starts the call with no user state.
            Me.CheckValidityAsync(ActivateParameters, Nothing)
        End Sub
        
        '<remarks/>
        Public Overloads Sub CheckValidityAsync(ByVal ActivateParameters() As Object, ByVal userState As Object)
            If (Me.CheckValidityOperationCompleted Is Nothing) Then
                ' The delegate is built once and reused by every later call.
                Me.CheckValidityOperationCompleted = AddressOf Me.OnCheckValidityOperationCompleted
            End If
            Me.InvokeAsync("CheckValidity", New Object() {ActivateParameters}, Me.CheckValidityOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckValidityOperationCompleted(ByVal arg As Object)
            ' With no handler attached to the event's backing delegate, the outcome is dropped.
            If (Not (Me.CheckValidityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the results, error, cancellation state and user state on in typed args.
                RaiseEvent CheckValidityCompleted(Me, New CheckValidityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending CheckValidityAsync call that was started with this userState.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for host localhost, compared without regard to case, on port 1024 or above.
        ''' For example, localhost:8080 gives true, localhost:80 gives false, and any other host
        ''' gives false. Nothing gives false, and a string that is not an absolute URI makes the Uri
        ''' constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class CheckValidityCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values; Result returns only element 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '<remarks/>
        Public ReadOnly Property Result() As Object()
            Get
                ' Throws the stored error, or an exception for cancellation, before results is
                ' read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Object())
            End Get
        End Property
    End Class
    
End Namespace
