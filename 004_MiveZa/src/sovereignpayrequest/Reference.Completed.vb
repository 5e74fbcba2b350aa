Option Strict Off
Option Explicit On

' Generated parts of the web reference: the completed-event delegates and argument classes
' of the client class's asynchronous calls.

Namespace sovereignpayrequest
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0")>  _
    Public Delegate Sub Sovereign_PaymentRequestCompletedEventHandler(ByVal sender As Object, ByVal e As Sovereign_PaymentRequestCompletedEventArgs)
    
End Namespace
