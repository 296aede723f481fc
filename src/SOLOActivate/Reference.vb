' Wraps the remote ActivateLicense SOAP operation in a proxy whose endpoint comes from application
' settings, together with the Activation type the response is deserialized into and the plumbing
' for asynchronous calls. A synchronous call returns an Activation directly. An asynchronous call
' hands the same arguments to InvokeAsync, and its completion is routed through
' OnActivateLicenseOperationCompleted into the ActivateLicenseCompleted event. The Url and
' UseDefaultCredentials shadows share a flag that records whether credentials were chosen by the
' caller or switched on automatically for a local high-port endpoint.
Option Strict On
Option Explicit On


Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DRALAVIA.SOLOActivate
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ActivationServerSoap", [Namespace]:="http://secure.softwarekey.com/solo/webservices/")>  _
    Partial Public Class ActivationServer
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached callback handed to InvokeAsync; it is created on the first asynchronous call and
        ''' reused afterwards.
        ''' </summary>
        Private ActivateLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller sets UseDefaultCredentials; while false, the credential setting came
        ''' from the local-endpoint check and may be undone when Url moves to a non-local address.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url setter rather than MyBase.Url lets the
            ' local-endpoint credential logic run for the configured address.
            Me.Url = Global.DRALAVIA.Settings.Default.Intermodulation_Analysis__Net_SOLOActivate_ActivationServer
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter marks credentials as explicit, so the next line resets the
                ' flag to record that default credentials were turned on automatically.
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
                ' Default credentials are dropped only when they were turned on automatically for
                ' a local endpoint and the new address is not local; for example, moving from
                ' localhost:8080 to a remote host clears them, while a caller who set
                ' UseDefaultCredentials keeps that choice.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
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
                ' Any assignment, even of the current value, marks the choice as the caller's, so
                ' later Url changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event ActivateLicenseCompleted As ActivateLicenseCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://secure.softwarekey.com/solo/webservices/ActivateLicense", RequestNamespace:="http://secure.softwarekey.com/solo/webservices/", ResponseNamespace:="http://secure.softwarekey.com/solo/webservices/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateLicense(ByVal licenseID As Integer, ByVal password As String, ByVal productID As Integer, ByVal code1 As Integer, ByVal code2 As Integer, ByVal serialNumber As Integer, ByVal requireRegistration As Boolean) As Activation
            ' Arguments are sent in this array order as the request parameters; the first element
            ' of the returned array is the deserialized Activation.
            Dim results() As Object = Me.Invoke("ActivateLicense", New Object() {licenseID, password, productID, code1, code2, serialNumber, requireRegistration})
            Return CType(results(0),Activation)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ActivateLicenseAsync(ByVal licenseID As Integer, ByVal password As String, ByVal productID As Integer, ByVal code1 As Integer, ByVal code2 As Integer, ByVal serialNumber As Integer, ByVal requireRegistration As Boolean)
            ' Passes Nothing as the user state, so the completion event cannot tell this call
            ' apart from others started the same way.
            Me.ActivateLicenseAsync(licenseID, password, productID, code1, code2, serialNumber, requireRegistration, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ActivateLicenseAsync(ByVal licenseID As Integer, ByVal password As String, ByVal productID As Integer, ByVal code1 As Integer, ByVal code2 As Integer, ByVal serialNumber As Integer, ByVal requireRegistration As Boolean, ByVal userState As Object)
            ' Binds the completion delegate lazily, once, so repeated asynchronous calls share it.
            If (Me.ActivateLicenseOperationCompleted Is Nothing) Then
                Me.ActivateLicenseOperationCompleted = AddressOf Me.OnActivateLicenseOperationCompleted
            End If
            ' Returns without waiting; when the exchange finishes, InvokeAsync calls the cached
            ' callback with an InvokeCompletedEventArgs holding results, error, cancellation and
            ' user state.
            Me.InvokeAsync("ActivateLicense", New Object() {licenseID, password, productID, code1, code2, serialNumber, requireRegistration}, Me.ActivateLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnActivateLicenseOperationCompleted(ByVal arg As Object)
            ' ActivateLicenseCompletedEvent is the event's backing delegate; when no handler is
            ' attached, the completion is dropped without building event arguments.
            If (Not (Me.ActivateLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateLicenseCompleted(Me, New ActivateLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw, and the exception
            ' propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1433"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://secure.softwarekey.com/solo/webservices/")>  _
    Partial Public Class Activation
        
        ''' <summary>
        ''' Each field backs the public property of the same name, which XmlSerializer fills from
        ''' the matching response element; values are stored as received, with no checks.
        ''' </summary>
        Private errorCodeField As Integer

        Private errorMessageField As String

        Private productField As String

        Private licenseIDField As Integer

        Private quantityField As Integer

        Private regCode1Field As Integer

        Private regCode2Field As Integer

        Private licenseUpdateField As String

        Private unlocksLeftField As Integer

        '''<remarks/>
        Public Property ErrorCode() As Integer
            Get
                Return Me.errorCodeField
            End Get
            Set
                Me.errorCodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Product() As String
            Get
                Return Me.productField
            End Get
            Set
                Me.productField = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicenseID() As Integer
            Get
                Return Me.licenseIDField
            End Get
            Set
                Me.licenseIDField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Quantity() As Integer
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property RegCode1() As Integer
            Get
                Return Me.regCode1Field
            End Get
            Set
                Me.regCode1Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property RegCode2() As Integer
            Get
                Return Me.regCode2Field
            End Get
            Set
                Me.regCode2Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property LicenseUpdate() As String
            Get
                Return Me.licenseUpdateField
            End Get
            Set
                Me.licenseUpdateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UnlocksLeft() As Integer
            Get
                Return Me.unlocksLeftField
            End Get
            Set
                Me.unlocksLeftField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ActivateLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results from the SOAP call; only element 0, the Activation, is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Activation
            Get
                ' Throws if the call failed or was cancelled, so handlers should check Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Activation)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1433")>  _
    Public Delegate Sub ActivateLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateLicenseCompletedEventArgs)
    
End Namespace
