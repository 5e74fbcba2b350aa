using System;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Threading.Tasks;
using Xunit;

namespace CsTests
{
    // 006 InstantSendSMSC against the web stand-in's SMS API (stubs/WebServer) and the SQL Server stand-in (its logs).
    public class InstantSendSMSCTests
    {
        /// <summary>
        /// Returns the first column of the first row matching the message text, or null when no row
        /// matches.
        /// </summary>
        static object Scalar(string sql, string msg)
        {
            using (var con = new SqlConnection("Server=dbserver.example,1433;DataBase=solrenor_azure;UID=db_user;PWD=x"))
            using (var cmd = new SqlCommand(sql, con))
            {
                cmd.Parameters.AddWithValue("@m", msg);
                con.Open();
                return cmd.ExecuteScalar();
            }
        }

        // The web stand-in's recorded request (one JSON line) that holds the given text.
        static string Recorded(string text) =>
            File.ReadAllLines(Environment.GetEnvironmentVariable("WEB_STUB_LOG") ?? "/tmp/webstub/requests.jsonl").LastOrDefault(l => l.Contains(text));

        /// <summary>
        /// Each row pairs a method with the sender its request must carry; only OTP and SenderID
        /// receive the sender as an argument.
        /// </summary>
        [Theory]
        [InlineData("OTP", "SOLRNR")]
        [InlineData("SenderID", "SOLRNR")]
        [InlineData("TempID", "SYNEVAN")]
        [InlineData("C_VALDERIX", "VALDERIX")]
        [InlineData("SovC_VALDERIX", "VALDERIX")]
        [InlineData("C_SYNEVAN", "SYNEVAN")]
        public void EachSendReturnsTwoAndIsLogged(string fn, string sender)
        {
            var sms = new InstantSendSMSC.InstantSendSMSC();
            // The Guid makes the text unique, so the lookups by message find this call's request
            // and log row; the "&" must appear unchanged in the recorded JSON.
            var msg = "OTP 4321 & fee due " + Guid.NewGuid().ToString("N");
            int r;
            switch (fn)
            {
                case "OTP": r = sms.SMSURLTempID_OTP("9876543210", msg, "T1", sender, "4321", msg, "Login", "test"); break;
                case "SenderID": r = sms.SMSURLTempID_SenderID("9876543210", msg, "T1", sender); break;
                case "TempID": r = sms.SMSURLTempID("9876543210", msg, "T1"); break;
                case "C_VALDERIX": r = sms.SMSURLTempIDC_VALDERIX("9876543210", msg, "T1"); break;
                case "SovC_VALDERIX": r = sms.SMSURLTempSovC_VALDERIX("9876543210", msg, "T1", "test"); break;
                default: r = sms.SMSURLTempIDC_SYNEVAN("9876543210", msg, "T1"); break;
            }
            Assert.Equal(2, r);
            Assert.Contains("\"sender\":\"" + sender + "\"", Recorded(msg));
            Assert.Contains("\"message\":\"" + msg + "\"", Recorded(msg));
            // SovC_VALDERIX is expected to log to SendSMSAdmin with SentStatus 2, and the others
            // to OTP_LOG with Remarks "Success".
            if (fn == "SovC_VALDERIX")
                Assert.Equal(2, Scalar("select SentStatus from SendSMSAdmin where Msg = @m", msg));
            else
                Assert.Equal("Success", Scalar("select Remarks from OTP_LOG where OTPMsg = @m", msg));
        }

        [Fact]
        public void SendsRefuseAMobileNumberThatIsNotTenCharactersOrAnEmptyTemplateOrSender()
        {
            var sms = new InstantSendSMSC.InstantSendSMSC();
            Assert.Equal(0, sms.SMSURLTempID("98765", "Hello", "T1"));
            Assert.Equal(0, sms.SMSURLTempID_SenderID("98765432101", "Hello", "T1", "SYNEVAN"));
            Assert.Equal(0, sms.SMSURLTempIDC_SYNEVAN("9876543210", "Hello", ""));
            Assert.Equal(0, sms.SMSURLTempID_OTP("9876543210", "Hello", "T1", "", "1", "Hello", "Login", "test"));
        }

        [Fact]
        public void ASendTheGatewayRefusesReturnsOneAndLogsFail()
        {
            var msg = "Refused " + Guid.NewGuid().ToString("N");
            // SMSURLTempID gives 0 for a five-character number, but this method is expected to
            // pass it to the gateway, return 1 and log "Fail".
            Assert.Equal(1, new InstantSendSMSC.InstantSendSMSC().SMSURLTempIDC_VALDERIX("12345", msg, "T1"));
            Assert.Equal("Fail", Scalar("select Remarks from OTP_LOG where OTPMsg = @m", msg));
        }

        [Fact]
        public void PromoReturnsTwoWithoutWaitingOnAMessageBox()
        {
            var msg = "Offer " + Guid.NewGuid().ToString("N");
            // The call runs on a task with a 30-second limit, so a call that blocks on a message
            // box fails the assertion instead of hanging the run.
            var send = Task.Run(() => new InstantSendSMSC.InstantSendSMSC().SMSURLTempIDC_Promo("9876543210", msg, "T9"));
            Assert.True(send.Wait(30000), "the send waits on a message box");
            Assert.Equal(2, send.Result);
            Assert.Contains("\"host\":\"promo.smsgateway.example\"", Recorded(msg));
        }
    }
}
