Imports Xunit

' Part 003 against the web stand-in (stubs/WebServer), which records each request it gets.
Public Class SendSMSTransactionalTests
    ''' <summary>
    ''' xUnit makes a new instance per test, so each case gets its own sender object.
    ''' </summary>
    Private ReadOnly sms As New SendSMS_Transactional.SendSMS_Transactional()

    ' The stand-in's recorded request (one JSON line) that holds the given text.
    Friend Shared Function Recorded(text As String) As String
        ' WEB_STUB_LOG overrides the log's path. The last matching line is taken, and Nothing
        ' comes back when no line holds the text.
        Dim log = If(Environment.GetEnvironmentVariable("WEB_STUB_LOG"), "/tmp/webstub/requests.jsonl")
        Return IO.File.ReadAllLines(log).LastOrDefault(Function(l) l.Contains(text))
    End Function

    <Theory>
    <InlineData("SYNEVAN_TempID", "SYNEVAN", "DLT_SERVICE_IMPLICT", "T100")>
    <InlineData("VALDERIX_TempID", "VALDERIX", "DLT_SERVICE_IMPLICT", "T200")>
    <InlineData("SYNEVAN", "SYNEVAN", "DLT_SERVICE_IMPLICT", "")>
    <InlineData("VALDERIX", "VALDERIX", "DLT_SERVICE_IMPLICT", "")>
    <InlineData("Explicit", "SOLRNR", "DLT_SERVICE_EXPLICT", "T300")>
    Public Sub EachSendReachesTheGatewayWholeAndReturnsTwo(fn As String, sender As String, route As String, template As String)
        ' A GUID in N form (32 hex digits) makes the text unique, so Recorded finds this request
        ' only. The ampersand and spaces check that the text arrives whole.
        Dim msg = "Fee Rs 500 & books due " & Guid.NewGuid().ToString("N")
        Dim result As Integer
        Select Case fn
            Case "SYNEVAN_TempID" : result = sms.SMSURL_SYNEVAN_TempID("9876543210", msg, template)
            Case "VALDERIX_TempID" : result = sms.SMSURL_VALDERIX_TempID("9876543210", msg, template)
            Case "SYNEVAN" : result = sms.SMSURL_SYNEVAN("9876543210", msg)
            Case "VALDERIX" : result = sms.SMSURL_VALDERIX("9876543210", msg)
            Case "Explicit" : result = sms.SendServiceExplicitSMS_TempID("9876543210", msg, template, sender)
        End Select
        ' Each of the five calls must return 2. The two variants that take no template must still
        ' send DLT_CT_ID as an empty string.
        Assert.Equal(2, result)
        Dim line = Recorded(msg)
        Assert.Contains("""path"":""/BULK_API/SendMessage""", line)
        Assert.Contains("""text"":""" & msg & """", line)
        Assert.Contains("""senderid"":""" & sender & """", line)
        Assert.Contains("""route_id"":""" & route & """", line)
        Assert.Contains("""DLT_CT_ID"":""" & template & """", line)
    End Sub

    <Fact>
    Public Sub ARequestTheGatewayRefusesReturnsZero()
        ' No mobile number: the gateway answers 400.
        Assert.Equal(0, sms.SMSURL_SYNEVAN("", "Hello"))
    End Sub
End Class
