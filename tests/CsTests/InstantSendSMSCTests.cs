using Xunit;

namespace CsTests
{
    public class InstantSendSMSCTests
    {
        [Fact]
        public void SendsRefuseAMobileNumberThatIsNotTenCharacters()
        {
            var sms = new InstantSendSMSC.InstantSendSMSC();
            Assert.Equal(0, sms.SMSURLTempID("98765", "Hello", "T1"));
            Assert.Equal(0, sms.SMSURLTempID_SenderID("98765432101", "Hello", "T1", "SYNEVAN"));
        }
    }
}
