' Calls one remote SOAP operation that takes an auth code, a registration number, a JSON request
' string and a company name, and returns a string. The constructor reads the endpoint from
' application settings. The Url and UseDefaultCredentials properties share a flag, so credentials
' that were switched on automatically for a localhost endpoint are switched off again when the URL
' moves to a remote host. Calls go either through blocking Invoke or through InvokeAsync with a
' callback that raises a completion event. That event carries args whose Result rethrows any
' failure.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace sovereignpayrequest
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="sovereignpayrequestSoap", [Namespace]:="https://www.solrenor.com/")>  _
    Public Class sovereignpayrequest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This is created on the first asynchronous call and reused for later calls.
        ''' </summary>
        Private Sovereign_PaymentRequestOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' When false, default credentials were turned on only because the URL was local, so the
        ''' Url setter may turn them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.MiveZa_com_solrenorlogin_sovereignpayrequest
            ' A localhost endpoint on port 1024 or higher, such as port 8080, turns default
            ' credentials on automatically. Any other endpoint counts as an explicit choice, so
            ' later URL changes leave the credentials as they are.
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
                ' All three conditions must hold to reset the credentials. For example, moving
                ' from localhost port 8080 to a remote host sets them to false, but only if nobody
                ' assigned UseDefaultCredentials directly.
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
                ' Any direct assignment marks the choice as explicit, so later Url changes never
                ' override it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event Sovereign_PaymentRequestCompleted As Sovereign_PaymentRequestCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://www.solrenor.com/Sovereign_PaymentRequest", RequestNamespace:="https://www.solrenor.com/", ResponseNamespace:="https://www.solrenor.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Sovereign_PaymentRequest(ByVal AuthCode As String, ByVal Regno As String, ByVal Jsonrequest As String, ByVal companyname As String) As String
            ' Invoke returns the response parts as an object array, and element 0 holds the
            ' operation's string result.
            Dim results() As Object = Me.Invoke("Sovereign_PaymentRequest", New Object() {AuthCode, Regno, Jsonrequest, companyname})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Sovereign_PaymentRequestAsync(ByVal AuthCode As String, ByVal Regno As String, ByVal Jsonrequest As String, ByVal companyname As String)
            Me.Sovereign_PaymentRequestAsync(AuthCode, Regno, Jsonrequest, companyname, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Sovereign_PaymentRequestAsync(ByVal AuthCode As String, ByVal Regno As String, ByVal Jsonrequest As String, ByVal companyname As String, ByVal userState As Object)
            If (Me.Sovereign_PaymentRequestOperationCompleted Is Nothing) Then
                Me.Sovereign_PaymentRequestOperationCompleted = AddressOf Me.OnSovereign_PaymentRequestOperationCompleted
            End If
            ' Any userState passed here comes back in the completion event args and can be passed
            ' to CancelAsync to cancel this call.
            Me.InvokeAsync("Sovereign_PaymentRequest", New Object() {AuthCode, Regno, Jsonrequest, companyname}, Me.Sovereign_PaymentRequestOperationCompleted, userState)
        End Sub
        
        Private Sub OnSovereign_PaymentRequestOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached. The callback argument is cast
            ' to the completion args that InvokeAsync supplies.
            If (Not (Me.Sovereign_PaymentRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Sovereign_PaymentRequestCompleted(Me, New Sovereign_PaymentRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing or empty URL counts as not local, so New Uri is never called on it. Other
            ' relative or malformed URLs make the Uri constructor throw.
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Sovereign_PaymentRequestCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This holds the raw response array from the completed call, and element 0 is the string
        ''' result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' This throws if the call failed or was cancelled, so the results array is read
                ' only after a successful completion.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
