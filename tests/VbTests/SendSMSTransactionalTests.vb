Imports Xunit

Public Class SendSMSTransactionalTests
    <Fact>
    Public Sub SendReturnsZeroWhenTheGatewayCannotBeReached()
        Dim sms As New SendSMS_Transactional.SendSMS_Transactional()
        Assert.Equal(0, sms.SMSURL_SYNEVAN("9876543210", "Hello"))
    End Sub
End Class
