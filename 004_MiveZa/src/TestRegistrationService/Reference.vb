' Option Strict Off: Calls a SOAP web service over HTTP through one client class derived from
' SoapHttpClientProtocol. Each remote operation is offered three ways: a blocking function, a pair
' of Async overloads, and a private completion handler that turns the base class's result into a
' typed Completed event. A blocking call packs its arguments into an object array in declared
' order, hands the array and the operation name to Invoke, and casts the first returned element to
' the return type. An Async call creates a per-operation callback on first use and starts
' InvokeAsync with it. That callback later raises the matching event with the results, the error,
' the cancellation flag and the caller's userState. The Url and UseDefaultCredentials properties
' share a private flag, so default credentials switched on for a localhost endpoint are dropped
' when the URL moves elsewhere, unless a caller set them explicitly.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace TestRegistrationService
    
    ''' <summary>
    ''' WebServiceBinding names the SOAP binding and namespace that every method below uses.
    ''' DebuggerStepThrough keeps the debugger from stepping into these members.
    ''' DesignerCategory("code") makes Visual Studio open the class in the code editor rather than a
    ''' component designer. All remote behaviour comes from the base SoapHttpClientProtocol; this
    ''' class only supplies names, parameter lists and attributes for it to read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TestRegistrationServiceSoap", [Namespace]:="http://www.solrenor.co")>  _
    Public Class TestRegistrationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' There is one SendOrPostCallback field per remote operation, eighteen in all, and they
        ''' work alike. Each starts as Nothing and is filled the first time that operation's
        ''' userState overload runs. It is then reused, so InvokeAsync gets one delegate instance
        ''' per operation for the life of this client object.
        ''' </summary>
        Private Online_EnrollmentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Online_Enrollment_V2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Registration_GetTestCentreOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Registration_GetTestDateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Registration_GetProgramCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Registration_GetStudyCentreOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Registration_NewUserRegistrationConfirmationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Registration_NewUserRegistrationConfirmation_WithCoupon_V2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Registration_NewUserRegistrationConfirmation_WithCouponOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchTestcentrecityOperationCompleted As System.Threading.SendOrPostCallback
        
        Private OL_GetStudentDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InstantSMSServiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InstantSMSService_V2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private InstantSMSService_V3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private Feebuilder_WS2IncomingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Feebuilder_WS1OperationCompleted As System.Threading.SendOrPostCallback
        
        Private InstantSMSService_V3_ResendOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InstantEmailOTPServiceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials counts as a deliberate choice. The constructor
        ''' leaves it False only when it turned default credentials on itself for a localhost URL.
        ''' The Url setter reads it to decide whether it may turn them off again, and the
        ''' UseDefaultCredentials setter sets it to True.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets the endpoint from application settings and picks the starting credential mode.
        ''' Callers can still change Url or UseDefaultCredentials afterwards, before the first
        ''' request is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The value comes from the settings class under My.MySettings. Assigning through
            ' Me.Url runs the shadowing setter below, while the flag still holds its default
            ' False. The credential decision on the next lines must come after this line, because
            ' it tests the URL just stored.
            Me.Url = Global.MiveZa.My.MySettings.Default.MiveZa_com_solrenorlogin_m_TestRegistrationService
            ' Example: a settings URL with host localhost on port 8080 takes this branch, turning
            ' default credentials on and leaving the flag False. The same host on port 80, or any
            ' other host, takes the Else branch. A settings value that System.Uri cannot parse
            ' makes the check throw UriFormatException, so construction fails.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' In this branch the flag is True from the start and nothing in this class sets it
                ' back to False. So no later Url change alters UseDefaultCredentials for this
                ' object.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that moving the endpoint can also undo the constructor's
        ''' automatic credential choice. Reading it returns the base value unchanged.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must pass before default credentials are turned off: the current
                ' URL is local, the flag says nobody chose the setting, and the new URL is not
                ' local. Example: moving from localhost:8080 to a remote host clears them, and
                ' moving from localhost:8080 to localhost:9090 keeps them. Moving away from any
                ' non-local URL changes nothing, because the first test fails.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to MyBase rather than Me so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the value as explicitly set.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The check above reads MyBase.Url before this line replaces it, so the old URL
                ' and the new value are compared. Moving this assignment above the check would
                ' make the first test look at the new URL instead.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only so that setting it also records a deliberate choice.
        ''' Reading it passes straight through to the base value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag is never cleared again anywhere in this class. An explicit setting,
                ' even False, therefore survives every later Url change.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' There is one Completed event per operation, raised from the matching private handler
        ''' when an Async call ends, whether it succeeded, failed or was cancelled. Visual Basic
        ''' backs each event with a hidden field named after the event plus Event, which the
        ''' handlers test. Handlers run through the base class's AsyncOperation, which posts to the
        ''' SynchronizationContext current when the Async method was called, such as a Windows Forms
        ''' UI thread.
        ''' </summary>
        Public Event Online_EnrollmentCompleted As Online_EnrollmentCompletedEventHandler
        
        Public Event Online_Enrollment_V2Completed As Online_Enrollment_V2CompletedEventHandler
        
        Public Event Registration_GetTestCentreCompleted As Registration_GetTestCentreCompletedEventHandler
        
        Public Event Registration_GetTestDateCompleted As Registration_GetTestDateCompletedEventHandler
        
        Public Event Registration_GetProgramCodeCompleted As Registration_GetProgramCodeCompletedEventHandler
        
        Public Event Registration_GetStudyCentreCompleted As Registration_GetStudyCentreCompletedEventHandler
        
        Public Event Registration_NewUserRegistrationConfirmationCompleted As Registration_NewUserRegistrationConfirmationCompletedEventHandler
        
        Public Event Registration_NewUserRegistrationConfirmation_WithCoupon_V2Completed As Registration_NewUserRegistrationConfirmation_WithCoupon_V2CompletedEventHandler
        
        Public Event Registration_NewUserRegistrationConfirmation_WithCouponCompleted As Registration_NewUserRegistrationConfirmation_WithCouponCompletedEventHandler
        
        Public Event SearchTestcentrecityCompleted As SearchTestcentrecityCompletedEventHandler
        
        Public Event OL_GetStudentDetailsCompleted As OL_GetStudentDetailsCompletedEventHandler
        
        Public Event InstantSMSServiceCompleted As InstantSMSServiceCompletedEventHandler
        
        Public Event InstantSMSService_V2Completed As InstantSMSService_V2CompletedEventHandler
        
        Public Event InstantSMSService_V3Completed As InstantSMSService_V3CompletedEventHandler
        
        Public Event Feebuilder_WS2IncomingCompleted As Feebuilder_WS2IncomingCompletedEventHandler
        
        Public Event Feebuilder_WS1Completed As Feebuilder_WS1CompletedEventHandler
        
        Public Event InstantSMSService_V3_ResendCompleted As InstantSMSService_V3_ResendCompletedEventHandler
        
        Public Event InstantEmailOTPServiceCompleted As InstantEmailOTPServiceCompletedEventHandler
        
        ''' <summary>
        ''' The first string is sent as the SOAPAction header. Literal use with the Wrapped style
        ''' puts the arguments inside one request element named after the method, in the given
        ''' namespace. Each argument becomes a child element named after its Visual Basic parameter,
        ''' so renaming a parameter changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Online_Enrollment", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Online_Enrollment(ByVal Regno As String, ByVal Mobile As String, ByVal email As String, ByVal Program As String, ByVal StudyCentre As String, ByVal AuthCode As String) As String
            ' Invoke finds this method by the name string to read its attribute, so the string
            ' must stay equal to the method name. Values are paired with the six parameters by
            ' position, Regno through AuthCode. The call blocks until the reply arrives and
            ' throws, for example SoapException on a SOAP fault, instead of returning.
            Dim results() As Object = Me.Invoke("Online_Enrollment", New Object() {Regno, Mobile, email, Program, StudyCentre, AuthCode})
            ' results holds the reply's values in order, and element 0 is the operation's return
            ' value. CType converts it to String, and a Nothing element gives Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completion event carries no state to tell this call
        ''' apart from others started the same way.
        ''' </summary>
        Public Overloads Sub Online_EnrollmentAsync(ByVal Regno As String, ByVal Mobile As String, ByVal email As String, ByVal Program As String, ByVal StudyCentre As String, ByVal AuthCode As String)
            Me.Online_EnrollmentAsync(Regno, Mobile, email, Program, StudyCentre, AuthCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once without waiting for the reply. The outcome arrives only through
        ''' Online_EnrollmentCompleted, so a handler must be attached before the call finishes or
        ''' the result is dropped.
        ''' </summary>
        Public Overloads Sub Online_EnrollmentAsync(ByVal Regno As String, ByVal Mobile As String, ByVal email As String, ByVal Program As String, ByVal StudyCentre As String, ByVal AuthCode As String, ByVal userState As Object)
            ' The delegate is created on the first call and stored, so later calls reuse one
            ' callback instead of allocating a new one each time.
            If (Me.Online_EnrollmentOperationCompleted Is Nothing) Then
                Me.Online_EnrollmentOperationCompleted = AddressOf Me.OnOnline_EnrollmentOperationCompleted
            End If
            ' userState passes through unchanged and comes back in the event arguments.
            ' CancelAsync also uses it to pick out this particular call.
            Me.InvokeAsync("Online_Enrollment", New Object() {Regno, Mobile, email, Program, StudyCentre, AuthCode}, Me.Online_EnrollmentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync runs this callback when the call ends. arg is typed Object because
        ''' SendOrPostCallback takes a single Object.
        ''' </summary>
        Private Sub OnOnline_EnrollmentOperationCompleted(ByVal arg As Object)
            ' Online_EnrollmentCompletedEvent is the event's hidden backing field. Testing it
            ' skips building event arguments when nobody listens, and in that case the reply and
            ' any error are discarded.
            If (Not (Me.Online_EnrollmentCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands InvokeCompletedEventArgs to this
                ' callback. Any other object reaching it would make CType throw
                ' InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Four values go into the operation's own argument object: Results (element 0 is
                ' the return value), Error (the exception when the call failed), Cancelled, and
                ' the caller's userState.
                RaiseEvent Online_EnrollmentCompleted(Me, New Online_EnrollmentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same six parameters in the same order as Online_Enrollment but has its own
        ''' SOAP action and request element name, so the server sees a separate operation. Which one
        ''' runs depends only on which method is called.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Online_Enrollment_V2", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Online_Enrollment_V2(ByVal Regno As String, ByVal Mobile As String, ByVal email As String, ByVal Program As String, ByVal StudyCentre As String, ByVal AuthCode As String) As String
            ' The array order Regno, Mobile, email, Program, StudyCentre, AuthCode must match the
            ' parameter list, because Invoke pairs values with parameters by position. AuthCode
            ' comes last here, while most other operations send it first.
            Dim results() As Object = Me.Invoke("Online_Enrollment_V2", New Object() {Regno, Mobile, email, Program, StudyCentre, AuthCode})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the userState overload with Nothing.
        ''' </summary>
        Public Overloads Sub Online_Enrollment_V2Async(ByVal Regno As String, ByVal Mobile As String, ByVal email As String, ByVal Program As String, ByVal StudyCentre As String, ByVal AuthCode As String)
            Me.Online_Enrollment_V2Async(Regno, Mobile, email, Program, StudyCentre, AuthCode, Nothing)
        End Sub
        
        Public Overloads Sub Online_Enrollment_V2Async(ByVal Regno As String, ByVal Mobile As String, ByVal email As String, ByVal Program As String, ByVal StudyCentre As String, ByVal AuthCode As String, ByVal userState As Object)
            ' The V2 callback field is filled on first use, independently of the Online_Enrollment
            ' one, so each operation keeps its own delegate.
            If (Me.Online_Enrollment_V2OperationCompleted Is Nothing) Then
                Me.Online_Enrollment_V2OperationCompleted = AddressOf Me.OnOnline_Enrollment_V2OperationCompleted
            End If
            Me.InvokeAsync("Online_Enrollment_V2", New Object() {Regno, Mobile, email, Program, StudyCentre, AuthCode}, Me.Online_Enrollment_V2OperationCompleted, userState)
        End Sub
        
        Private Sub OnOnline_Enrollment_V2OperationCompleted(ByVal arg As Object)
            ' If no handler is attached to Online_Enrollment_V2Completed when the reply arrives,
            ' the result and any error are silently dropped.
            If (Not (Me.Online_Enrollment_V2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Online_Enrollment_V2Completed(Me, New Online_Enrollment_V2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends four strings with AuthCode first. Testdate goes out as plain text and is not
        ''' converted here, so the caller must already supply whatever format the server expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Registration_GetTestCentre", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registration_GetTestCentre(ByVal AuthCode As String, ByVal SearchText As String, ByVal Testdate As String, ByVal ProgramCode As String) As String
            ' Invoke writes the four values as child elements of the wrapper in this order, then
            ' returns the reply's values, read as a String at index 0.
            Dim results() As Object = Me.Invoke("Registration_GetTestCentre", New Object() {AuthCode, SearchText, Testdate, ProgramCode})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the five-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub Registration_GetTestCentreAsync(ByVal AuthCode As String, ByVal SearchText As String, ByVal Testdate As String, ByVal ProgramCode As String)
            Me.Registration_GetTestCentreAsync(AuthCode, SearchText, Testdate, ProgramCode, Nothing)
        End Sub
        
        Public Overloads Sub Registration_GetTestCentreAsync(ByVal AuthCode As String, ByVal SearchText As String, ByVal Testdate As String, ByVal ProgramCode As String, ByVal userState As Object)
            ' The delegate is stored on the first Async call for this operation; later calls find
            ' it already set.
            If (Me.Registration_GetTestCentreOperationCompleted Is Nothing) Then
                Me.Registration_GetTestCentreOperationCompleted = AddressOf Me.OnRegistration_GetTestCentreOperationCompleted
            End If
            ' The argument array must list the values in the same order as the blocking method,
            ' because both go through the same method metadata.
            Me.InvokeAsync("Registration_GetTestCentre", New Object() {AuthCode, SearchText, Testdate, ProgramCode}, Me.Registration_GetTestCentreOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistration_GetTestCentreOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if Registration_GetTestCentreCompleted has
            ' a handler.
            If (Not (Me.Registration_GetTestCentreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Registration_GetTestCentreCompleted(Me, New Registration_GetTestCentreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only AuthCode, so the object array has a single element, and the reply is again
        ''' one String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Registration_GetTestDate", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registration_GetTestDate(ByVal AuthCode As String) As String
            ' With one argument the request wrapper holds a single AuthCode element. A fault or
            ' transport error surfaces as an exception from this line.
            Dim results() As Object = Me.Invoke("Registration_GetTestDate", New Object() {AuthCode})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the two-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub Registration_GetTestDateAsync(ByVal AuthCode As String)
            Me.Registration_GetTestDateAsync(AuthCode, Nothing)
        End Sub
        
        Public Overloads Sub Registration_GetTestDateAsync(ByVal AuthCode As String, ByVal userState As Object)
            If (Me.Registration_GetTestDateOperationCompleted Is Nothing) Then
                Me.Registration_GetTestDateOperationCompleted = AddressOf Me.OnRegistration_GetTestDateOperationCompleted
            End If
            ' A failure here is not thrown to the caller. It arrives later as Error in the
            ' Registration_GetTestDateCompleted arguments.
            Me.InvokeAsync("Registration_GetTestDate", New Object() {AuthCode}, Me.Registration_GetTestDateOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistration_GetTestDateOperationCompleted(ByVal arg As Object)
            ' Without a Registration_GetTestDateCompleted handler the reply is discarded.
            If (Not (Me.Registration_GetTestDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Registration_GetTestDateCompleted(Me, New Registration_GetTestDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' [Class] is bracketed because Class is a Visual Basic keyword. The brackets are not part
        ''' of the name, so the request element is still called Class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Registration_GetProgramCode", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registration_GetProgramCode(ByVal AuthCode As String, ByVal TestDate As String, ByVal [Class] As String) As String
            ' Values go out in the order AuthCode, TestDate, [Class], matching the declaration.
            Dim results() As Object = Me.Invoke("Registration_GetProgramCode", New Object() {AuthCode, TestDate, [Class]})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the four-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub Registration_GetProgramCodeAsync(ByVal AuthCode As String, ByVal TestDate As String, ByVal [Class] As String)
            Me.Registration_GetProgramCodeAsync(AuthCode, TestDate, [Class], Nothing)
        End Sub
        
        Public Overloads Sub Registration_GetProgramCodeAsync(ByVal AuthCode As String, ByVal TestDate As String, ByVal [Class] As String, ByVal userState As Object)
            If (Me.Registration_GetProgramCodeOperationCompleted Is Nothing) Then
                Me.Registration_GetProgramCodeOperationCompleted = AddressOf Me.OnRegistration_GetProgramCodeOperationCompleted
            End If
            ' The same three values as the blocking call, plus the callback and the caller's
            ' userState.
            Me.InvokeAsync("Registration_GetProgramCode", New Object() {AuthCode, TestDate, [Class]}, Me.Registration_GetProgramCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistration_GetProgramCodeOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if Registration_GetProgramCodeCompleted has
            ' a handler.
            If (Not (Me.Registration_GetProgramCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Registration_GetProgramCodeCompleted(Me, New Registration_GetProgramCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the first four parameters of Registration_GetTestCentre in the same order, then
        ''' adds TestCentreCode as a fifth element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Registration_GetStudyCentre", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registration_GetStudyCentre(ByVal AuthCode As String, ByVal SearchText As String, ByVal Testdate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String) As String
            ' A value put in the wrong array slot, such as TestCentreCode before ProgramCode,
            ' still compiles but is sent under the other parameter's element name.
            Dim results() As Object = Me.Invoke("Registration_GetStudyCentre", New Object() {AuthCode, SearchText, Testdate, ProgramCode, TestCentreCode})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the six-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub Registration_GetStudyCentreAsync(ByVal AuthCode As String, ByVal SearchText As String, ByVal Testdate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String)
            Me.Registration_GetStudyCentreAsync(AuthCode, SearchText, Testdate, ProgramCode, TestCentreCode, Nothing)
        End Sub
        
        Public Overloads Sub Registration_GetStudyCentreAsync(ByVal AuthCode As String, ByVal SearchText As String, ByVal Testdate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String, ByVal userState As Object)
            If (Me.Registration_GetStudyCentreOperationCompleted Is Nothing) Then
                Me.Registration_GetStudyCentreOperationCompleted = AddressOf Me.OnRegistration_GetStudyCentreOperationCompleted
            End If
            ' Five values, then the callback and userState, start the non-blocking call.
            Me.InvokeAsync("Registration_GetStudyCentre", New Object() {AuthCode, SearchText, Testdate, ProgramCode, TestCentreCode}, Me.Registration_GetStudyCentreOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistration_GetStudyCentreOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if Registration_GetStudyCentreCompleted has
            ' a handler.
            If (Not (Me.Registration_GetStudyCentreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Registration_GetStudyCentreCompleted(Me, New Registration_GetStudyCentreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends fifteen strings, including DOB and Testdate as text, with no validation or
        ''' conversion here. The element names on the wire are these parameter names, including
        ''' Class for [Class].
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Registration_NewUserRegistrationConfirmation", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registration_NewUserRegistrationConfirmation(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String) As String
            ' The array must list the fifteen values exactly as declared. Swapping FName and LName
            ' here would compile but send each name under the other's element.
            Dim results() As Object = Me.Invoke("Registration_NewUserRegistrationConfirmation", New Object() {AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all fifteen values plus Nothing as userState to the overload below.
        ''' </summary>
        Public Overloads Sub Registration_NewUserRegistrationConfirmationAsync(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String)
            Me.Registration_NewUserRegistrationConfirmationAsync(AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details, Nothing)
        End Sub
        
        Public Overloads Sub Registration_NewUserRegistrationConfirmationAsync(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String, ByVal userState As Object)
            If (Me.Registration_NewUserRegistrationConfirmationOperationCompleted Is Nothing) Then
                Me.Registration_NewUserRegistrationConfirmationOperationCompleted = AddressOf Me.OnRegistration_NewUserRegistrationConfirmationOperationCompleted
            End If
            ' The fifteen-element array must stay identical in order to the blocking call's array.
            Me.InvokeAsync("Registration_NewUserRegistrationConfirmation", New Object() {AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details}, Me.Registration_NewUserRegistrationConfirmationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistration_NewUserRegistrationConfirmationOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if
            ' Registration_NewUserRegistrationConfirmationCompleted has a handler.
            If (Not (Me.Registration_NewUserRegistrationConfirmationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Registration_NewUserRegistrationConfirmationCompleted(Me, New Registration_NewUserRegistrationConfirmationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sixteen parameters: the fifteen of Registration_NewUserRegistrationConfirmation plus
        ''' Coupon at the end. The action string is split over two lines and joined with an empty
        ''' string. That join is a constant expression, so the attribute still receives one whole
        ''' action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Registration_NewUserRegistrationConfirmation_WithCoupon_V2" &  _
            "", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registration_NewUserRegistrationConfirmation_WithCoupon_V2(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String, ByVal Coupon As String) As String
            ' Coupon is the sixteenth element, so it must stay last to match the parameter list.
            Dim results() As Object = Me.Invoke("Registration_NewUserRegistrationConfirmation_WithCoupon_V2", New Object() {AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details, Coupon})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the sixteen values with userState Nothing.
        ''' </summary>
        Public Overloads Sub Registration_NewUserRegistrationConfirmation_WithCoupon_V2Async(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String, ByVal Coupon As String)
            Me.Registration_NewUserRegistrationConfirmation_WithCoupon_V2Async(AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details, Coupon, Nothing)
        End Sub
        
        Public Overloads Sub Registration_NewUserRegistrationConfirmation_WithCoupon_V2Async(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String, ByVal Coupon As String, ByVal userState As Object)
            If (Me.Registration_NewUserRegistrationConfirmation_WithCoupon_V2OperationCompleted Is Nothing) Then
                Me.Registration_NewUserRegistrationConfirmation_WithCoupon_V2OperationCompleted = AddressOf Me.OnRegistration_NewUserRegistrationConfirmation_WithCoupon_V2OperationCompleted
            End If
            ' Uses the _V2 callback field, which is separate from the plain WithCoupon operation's
            ' field.
            Me.InvokeAsync("Registration_NewUserRegistrationConfirmation_WithCoupon_V2", New Object() {AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details, Coupon}, Me.Registration_NewUserRegistrationConfirmation_WithCoupon_V2OperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistration_NewUserRegistrationConfirmation_WithCoupon_V2OperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if
            ' Registration_NewUserRegistrationConfirmation_WithCoupon_V2Completed has a handler.
            If (Not (Me.Registration_NewUserRegistrationConfirmation_WithCoupon_V2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Registration_NewUserRegistrationConfirmation_WithCoupon_V2Completed(Me, New Registration_NewUserRegistrationConfirmation_WithCoupon_V2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same sixteen parameters as the _V2 method above but its own action and request
        ''' element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Registration_NewUserRegistrationConfirmation_WithCoupon", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registration_NewUserRegistrationConfirmation_WithCoupon(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String, ByVal Coupon As String) As String
            ' The operation name string differs from the _V2 call only by the suffix. Editing one
            ' of them must not be copied onto the other.
            Dim results() As Object = Me.Invoke("Registration_NewUserRegistrationConfirmation_WithCoupon", New Object() {AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details, Coupon})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the sixteen values with userState Nothing.
        ''' </summary>
        Public Overloads Sub Registration_NewUserRegistrationConfirmation_WithCouponAsync(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String, ByVal Coupon As String)
            Me.Registration_NewUserRegistrationConfirmation_WithCouponAsync(AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details, Coupon, Nothing)
        End Sub
        
        Public Overloads Sub Registration_NewUserRegistrationConfirmation_WithCouponAsync(ByVal AuthCode As String, ByVal EmailUserId As String, ByVal Gender As String, ByVal FName As String, ByVal MName As String, ByVal LName As String, ByVal CountryCode As String, ByVal MobileNo As String, ByVal [Class] As String, ByVal DOB As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal Testdate As String, ByVal Programcode As String, ByVal Details As String, ByVal Coupon As String, ByVal userState As Object)
            If (Me.Registration_NewUserRegistrationConfirmation_WithCouponOperationCompleted Is Nothing) Then
                Me.Registration_NewUserRegistrationConfirmation_WithCouponOperationCompleted = AddressOf Me.OnRegistration_NewUserRegistrationConfirmation_WithCouponOperationCompleted
            End If
            ' The argument order matches the blocking call, with Coupon last.
            Me.InvokeAsync("Registration_NewUserRegistrationConfirmation_WithCoupon", New Object() {AuthCode, EmailUserId, Gender, FName, MName, LName, CountryCode, MobileNo, [Class], DOB, TestCentreCode, StudyCentreCode, Testdate, Programcode, Details, Coupon}, Me.Registration_NewUserRegistrationConfirmation_WithCouponOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistration_NewUserRegistrationConfirmation_WithCouponOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if
            ' Registration_NewUserRegistrationConfirmation_WithCouponCompleted has a handler.
            If (Not (Me.Registration_NewUserRegistrationConfirmation_WithCouponCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Registration_NewUserRegistrationConfirmation_WithCouponCompleted(Me, New Registration_NewUserRegistrationConfirmation_WithCouponCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The only operation here with a non-String parameter and return. count is an Integer,
        ''' written as an int element, and the reply is read back as a String array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/SearchTestcentrecity", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchTestcentrecity(ByVal prefixText As String, ByVal count As Integer, ByVal contextKey As String) As String()
            ' count is boxed into the Object array alongside the two strings, in the order
            ' prefixText, count, contextKey.
            Dim results() As Object = Me.Invoke("SearchTestcentrecity", New Object() {prefixText, count, contextKey})
            ' The cast expects a String array at element 0. If that element is Nothing the result
            ' is Nothing, so callers should check it before iterating.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Forwards to the four-argument overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub SearchTestcentrecityAsync(ByVal prefixText As String, ByVal count As Integer, ByVal contextKey As String)
            Me.SearchTestcentrecityAsync(prefixText, count, contextKey, Nothing)
        End Sub
        
        Public Overloads Sub SearchTestcentrecityAsync(ByVal prefixText As String, ByVal count As Integer, ByVal contextKey As String, ByVal userState As Object)
            If (Me.SearchTestcentrecityOperationCompleted Is Nothing) Then
                Me.SearchTestcentrecityOperationCompleted = AddressOf Me.OnSearchTestcentrecityOperationCompleted
            End If
            ' count travels boxed, exactly as in the blocking call.
            Me.InvokeAsync("SearchTestcentrecity", New Object() {prefixText, count, contextKey}, Me.SearchTestcentrecityOperationCompleted, userState)
        End Sub
        
        Private Sub OnSearchTestcentrecityOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if SearchTestcentrecityCompleted has a
            ' handler.
            If (Not (Me.SearchTestcentrecityCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchTestcentrecityCompleted(Me, New SearchTestcentrecityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two strings, AuthCode then RegistrationNumber, and a single String reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/OL_GetStudentDetails", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OL_GetStudentDetails(ByVal AuthCode As String, ByVal RegistrationNumber As String) As String
            ' A fault or transport error surfaces as an exception from this line rather than as a
            ' returned value.
            Dim results() As Object = Me.Invoke("OL_GetStudentDetails", New Object() {AuthCode, RegistrationNumber})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub OL_GetStudentDetailsAsync(ByVal AuthCode As String, ByVal RegistrationNumber As String)
            Me.OL_GetStudentDetailsAsync(AuthCode, RegistrationNumber, Nothing)
        End Sub
        
        Public Overloads Sub OL_GetStudentDetailsAsync(ByVal AuthCode As String, ByVal RegistrationNumber As String, ByVal userState As Object)
            If (Me.OL_GetStudentDetailsOperationCompleted Is Nothing) Then
                Me.OL_GetStudentDetailsOperationCompleted = AddressOf Me.OnOL_GetStudentDetailsOperationCompleted
            End If
            ' The two values plus the callback and userState start the non-blocking call.
            Me.InvokeAsync("OL_GetStudentDetails", New Object() {AuthCode, RegistrationNumber}, Me.OL_GetStudentDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OnOL_GetStudentDetailsOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if OL_GetStudentDetailsCompleted has a
            ' handler.
            If (Not (Me.OL_GetStudentDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OL_GetStudentDetailsCompleted(Me, New OL_GetStudentDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends AuthCode, MobileNo and OTP as given. The OTP value is supplied by the caller;
        ''' nothing here creates or checks it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/InstantSMSService", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InstantSMSService(ByVal AuthCode As String, ByVal MobileNo As String, ByVal OTP As String) As String
            ' Three values in declared order; element 0 of the reply comes back as a String.
            Dim results() As Object = Me.Invoke("InstantSMSService", New Object() {AuthCode, MobileNo, OTP})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub InstantSMSServiceAsync(ByVal AuthCode As String, ByVal MobileNo As String, ByVal OTP As String)
            Me.InstantSMSServiceAsync(AuthCode, MobileNo, OTP, Nothing)
        End Sub
        
        Public Overloads Sub InstantSMSServiceAsync(ByVal AuthCode As String, ByVal MobileNo As String, ByVal OTP As String, ByVal userState As Object)
            If (Me.InstantSMSServiceOperationCompleted Is Nothing) Then
                Me.InstantSMSServiceOperationCompleted = AddressOf Me.OnInstantSMSServiceOperationCompleted
            End If
            ' Same three values as the blocking call, with the stored callback.
            Me.InvokeAsync("InstantSMSService", New Object() {AuthCode, MobileNo, OTP}, Me.InstantSMSServiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnInstantSMSServiceOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if InstantSMSServiceCompleted has a
            ' handler.
            If (Not (Me.InstantSMSServiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InstantSMSServiceCompleted(Me, New InstantSMSServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameters of InstantSMSService plus a fourth, Purpose, sent last under its own
        ''' operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/InstantSMSService_V2", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InstantSMSService_V2(ByVal AuthCode As String, ByVal MobileNo As String, ByVal OTP As String, ByVal Purpose As String) As String
            ' Purpose is the fourth element, matching its position in the declaration.
            Dim results() As Object = Me.Invoke("InstantSMSService_V2", New Object() {AuthCode, MobileNo, OTP, Purpose})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub InstantSMSService_V2Async(ByVal AuthCode As String, ByVal MobileNo As String, ByVal OTP As String, ByVal Purpose As String)
            Me.InstantSMSService_V2Async(AuthCode, MobileNo, OTP, Purpose, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps its own callback field, separate from the plain InstantSMSService field.
        ''' </summary>
        Public Overloads Sub InstantSMSService_V2Async(ByVal AuthCode As String, ByVal MobileNo As String, ByVal OTP As String, ByVal Purpose As String, ByVal userState As Object)
            If (Me.InstantSMSService_V2OperationCompleted Is Nothing) Then
                Me.InstantSMSService_V2OperationCompleted = AddressOf Me.OnInstantSMSService_V2OperationCompleted
            End If
            Me.InvokeAsync("InstantSMSService_V2", New Object() {AuthCode, MobileNo, OTP, Purpose}, Me.InstantSMSService_V2OperationCompleted, userState)
        End Sub
        
        Private Sub OnInstantSMSService_V2OperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if InstantSMSService_V2Completed has a
            ' handler.
            If (Not (Me.InstantSMSService_V2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InstantSMSService_V2Completed(Me, New InstantSMSService_V2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine strings and no OTP argument, with [Class] sent as an element named Class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/InstantSMSService_V3", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InstantSMSService_V3(ByVal AuthCode As String, ByVal MobileNo As String, ByVal TestName As String, ByVal TestDate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal [Class] As String, ByVal CountryCode As String) As String
            ' The nine values follow the declaration order exactly; CountryCode is last.
            Dim results() As Object = Me.Invoke("InstantSMSService_V3", New Object() {AuthCode, MobileNo, TestName, TestDate, ProgramCode, TestCentreCode, StudyCentreCode, [Class], CountryCode})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the nine values with userState Nothing.
        ''' </summary>
        Public Overloads Sub InstantSMSService_V3Async(ByVal AuthCode As String, ByVal MobileNo As String, ByVal TestName As String, ByVal TestDate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal [Class] As String, ByVal CountryCode As String)
            Me.InstantSMSService_V3Async(AuthCode, MobileNo, TestName, TestDate, ProgramCode, TestCentreCode, StudyCentreCode, [Class], CountryCode, Nothing)
        End Sub
        
        Public Overloads Sub InstantSMSService_V3Async(ByVal AuthCode As String, ByVal MobileNo As String, ByVal TestName As String, ByVal TestDate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal [Class] As String, ByVal CountryCode As String, ByVal userState As Object)
            If (Me.InstantSMSService_V3OperationCompleted Is Nothing) Then
                Me.InstantSMSService_V3OperationCompleted = AddressOf Me.OnInstantSMSService_V3OperationCompleted
            End If
            ' The array order must match the blocking call, because both go through this method's
            ' metadata.
            Me.InvokeAsync("InstantSMSService_V3", New Object() {AuthCode, MobileNo, TestName, TestDate, ProgramCode, TestCentreCode, StudyCentreCode, [Class], CountryCode}, Me.InstantSMSService_V3OperationCompleted, userState)
        End Sub
        
        Private Sub OnInstantSMSService_V3OperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if InstantSMSService_V3Completed has a
            ' handler.
            If (Not (Me.InstantSMSService_V3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InstantSMSService_V3Completed(Me, New InstantSMSService_V3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' JsonResponse is passed as an ordinary string. It is not parsed here, and the serializer
        ''' escapes any XML-special characters in it as element text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Feebuilder_WS2Incoming", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Feebuilder_WS2Incoming(ByVal AuthCode As String, ByVal Regno As String, ByVal JsonResponse As String, ByVal companyname As String) As String
            ' Four values in the order AuthCode, Regno, JsonResponse, companyname.
            Dim results() As Object = Me.Invoke("Feebuilder_WS2Incoming", New Object() {AuthCode, Regno, JsonResponse, companyname})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub Feebuilder_WS2IncomingAsync(ByVal AuthCode As String, ByVal Regno As String, ByVal JsonResponse As String, ByVal companyname As String)
            Me.Feebuilder_WS2IncomingAsync(AuthCode, Regno, JsonResponse, companyname, Nothing)
        End Sub
        
        Public Overloads Sub Feebuilder_WS2IncomingAsync(ByVal AuthCode As String, ByVal Regno As String, ByVal JsonResponse As String, ByVal companyname As String, ByVal userState As Object)
            If (Me.Feebuilder_WS2IncomingOperationCompleted Is Nothing) Then
                Me.Feebuilder_WS2IncomingOperationCompleted = AddressOf Me.OnFeebuilder_WS2IncomingOperationCompleted
            End If
            ' The same four values as the blocking call start the non-blocking call.
            Me.InvokeAsync("Feebuilder_WS2Incoming", New Object() {AuthCode, Regno, JsonResponse, companyname}, Me.Feebuilder_WS2IncomingOperationCompleted, userState)
        End Sub
        
        Private Sub OnFeebuilder_WS2IncomingOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if Feebuilder_WS2IncomingCompleted has a
            ' handler.
            If (Not (Me.Feebuilder_WS2IncomingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Feebuilder_WS2IncomingCompleted(Me, New Feebuilder_WS2IncomingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven strings. scholdetailsjson must already be serialized text from the caller, because
        ''' no JSON handling happens here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/Feebuilder_WS1", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Feebuilder_WS1(ByVal AuthCode As String, ByVal Eno As String, ByVal programcode As String, ByVal centrecode As String, ByVal testdate As String, ByVal scholdetailsjson As String, ByVal companyname As String) As String
            ' Values go out in declared order, from AuthCode through companyname.
            Dim results() As Object = Me.Invoke("Feebuilder_WS1", New Object() {AuthCode, Eno, programcode, centrecode, testdate, scholdetailsjson, companyname})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the seven values with userState Nothing.
        ''' </summary>
        Public Overloads Sub Feebuilder_WS1Async(ByVal AuthCode As String, ByVal Eno As String, ByVal programcode As String, ByVal centrecode As String, ByVal testdate As String, ByVal scholdetailsjson As String, ByVal companyname As String)
            Me.Feebuilder_WS1Async(AuthCode, Eno, programcode, centrecode, testdate, scholdetailsjson, companyname, Nothing)
        End Sub
        
        Public Overloads Sub Feebuilder_WS1Async(ByVal AuthCode As String, ByVal Eno As String, ByVal programcode As String, ByVal centrecode As String, ByVal testdate As String, ByVal scholdetailsjson As String, ByVal companyname As String, ByVal userState As Object)
            If (Me.Feebuilder_WS1OperationCompleted Is Nothing) Then
                Me.Feebuilder_WS1OperationCompleted = AddressOf Me.OnFeebuilder_WS1OperationCompleted
            End If
            ' The argument order matches the blocking call.
            Me.InvokeAsync("Feebuilder_WS1", New Object() {AuthCode, Eno, programcode, centrecode, testdate, scholdetailsjson, companyname}, Me.Feebuilder_WS1OperationCompleted, userState)
        End Sub
        
        Private Sub OnFeebuilder_WS1OperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if Feebuilder_WS1Completed has a handler.
            If (Not (Me.Feebuilder_WS1CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Feebuilder_WS1Completed(Me, New Feebuilder_WS1CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same nine parameters in the same order as InstantSMSService_V3 but has its own
        ''' action and operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/InstantSMSService_V3_Resend", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InstantSMSService_V3_Resend(ByVal AuthCode As String, ByVal MobileNo As String, ByVal TestName As String, ByVal TestDate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal [Class] As String, ByVal CountryCode As String) As String
            ' The array is the same nine values as in InstantSMSService_V3, sent under the _Resend
            ' name.
            Dim results() As Object = Me.Invoke("InstantSMSService_V3_Resend", New Object() {AuthCode, MobileNo, TestName, TestDate, ProgramCode, TestCentreCode, StudyCentreCode, [Class], CountryCode})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub InstantSMSService_V3_ResendAsync(ByVal AuthCode As String, ByVal MobileNo As String, ByVal TestName As String, ByVal TestDate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal [Class] As String, ByVal CountryCode As String)
            Me.InstantSMSService_V3_ResendAsync(AuthCode, MobileNo, TestName, TestDate, ProgramCode, TestCentreCode, StudyCentreCode, [Class], CountryCode, Nothing)
        End Sub
        
        Public Overloads Sub InstantSMSService_V3_ResendAsync(ByVal AuthCode As String, ByVal MobileNo As String, ByVal TestName As String, ByVal TestDate As String, ByVal ProgramCode As String, ByVal TestCentreCode As String, ByVal StudyCentreCode As String, ByVal [Class] As String, ByVal CountryCode As String, ByVal userState As Object)
            If (Me.InstantSMSService_V3_ResendOperationCompleted Is Nothing) Then
                Me.InstantSMSService_V3_ResendOperationCompleted = AddressOf Me.OnInstantSMSService_V3_ResendOperationCompleted
            End If
            ' Uses the _Resend callback field, separate from the V3 field.
            Me.InvokeAsync("InstantSMSService_V3_Resend", New Object() {AuthCode, MobileNo, TestName, TestDate, ProgramCode, TestCentreCode, StudyCentreCode, [Class], CountryCode}, Me.InstantSMSService_V3_ResendOperationCompleted, userState)
        End Sub
        
        Private Sub OnInstantSMSService_V3_ResendOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if InstantSMSService_V3_ResendCompleted has
            ' a handler.
            If (Not (Me.InstantSMSService_V3_ResendCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InstantSMSService_V3_ResendCompleted(Me, New InstantSMSService_V3_ResendCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends AuthCode, Email and OTP, in the same layout as InstantSMSService but with Email in
        ''' place of MobileNo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.solrenor.co/InstantEmailOTPService", RequestNamespace:="http://www.solrenor.co", ResponseNamespace:="http://www.solrenor.co", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InstantEmailOTPService(ByVal AuthCode As String, ByVal Email As String, ByVal OTP As String) As String
            ' Three values in declared order; element 0 of the reply comes back as a String.
            Dim results() As Object = Me.Invoke("InstantEmailOTPService", New Object() {AuthCode, Email, OTP})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub InstantEmailOTPServiceAsync(ByVal AuthCode As String, ByVal Email As String, ByVal OTP As String)
            Me.InstantEmailOTPServiceAsync(AuthCode, Email, OTP, Nothing)
        End Sub
        
        Public Overloads Sub InstantEmailOTPServiceAsync(ByVal AuthCode As String, ByVal Email As String, ByVal OTP As String, ByVal userState As Object)
            If (Me.InstantEmailOTPServiceOperationCompleted Is Nothing) Then
                Me.InstantEmailOTPServiceOperationCompleted = AddressOf Me.OnInstantEmailOTPServiceOperationCompleted
            End If
            ' Same three values as the blocking call, with the stored callback.
            Me.InvokeAsync("InstantEmailOTPService", New Object() {AuthCode, Email, OTP}, Me.InstantEmailOTPServiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnInstantEmailOTPServiceOperationCompleted(ByVal arg As Object)
            ' The result and any error are raised only if InstantEmailOTPServiceCompleted has a
            ' handler.
            If (Not (Me.InstantEmailOTPServiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InstantEmailOTPServiceCompleted(Me, New InstantEmailOTPServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base method and forwards the same userState. A pending call started with
        ''' that object is cancelled, and its Completed event then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides "local" only from the URL text: the host must equal localhost ignoring case, and
        ''' the port must be 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or String.Empty returns False before System.Uri is built, because the Uri
            ' constructor would throw on either.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes this constructor throw UriFormatException. That
            ' exception reaches whichever caller asked, the class constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
