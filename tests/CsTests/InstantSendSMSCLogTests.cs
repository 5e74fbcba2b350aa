/*
 * Calls the two logging methods of InstantSendSMSC, then reads each written row back by mobile
 * number to check that every argument lands in the expected column.
 */
using System.Data.SqlClient;
using Xunit;

namespace CsTests
{
    // 006 InstantSendSMSC's SQL logs, read back from the SQL Server stand-in (started by tests/run.sh).
    public class InstantSendSMSCLogTests
    {
        static object[] Row(string sql, string mobile)
        {
            using (var con = new SqlConnection("Server=dbserver.example,1433;DataBase=solrenor_azure;UID=db_user;PWD=x"))
            using (var cmd = new SqlCommand(sql, con))
            {
                cmd.Parameters.AddWithValue("@m", mobile);
                con.Open();
                using (var r = cmd.ExecuteReader())
                {
                    Assert.True(r.Read());
                    var row = new object[r.FieldCount];
                    r.GetValues(row);
                    Assert.False(r.Read());
                    return row;
                }
            }
        }

        [Fact]
        public void SaveSMSLogWritesItsRow()
        {
            // Arguments map in order to mobile number, TemplateID, OTP, OTPMsg, Mode, InsertedVia
            // and Remarks.
            new InstantSendSMSC.InstantSendSMSC().SaveSMSLog("9000000101", "T101", "4711", "Your OTP is 4711", "Login", "test", "Success");
            Assert.Equal(new object[] { "T101", "4711", "Your OTP is 4711", "Login", "test", "Success" },
                Row("select TemplateID, OTP, OTPMsg, Mode, InsertedVia, Remarks from OTP_LOG where MobileNo = @m", "9000000101"));
        }

        [Fact]
        public void SaveSendSMSLogWritesItsRow()
        {
            // Here the first argument is MsgType and the mobile number comes second.
            new InstantSendSMSC.InstantSendSMSC().SaveSendSMSLog("Service-Implicit", "9000000102", "Fee received", "T102", 1, "VALDERIX", "test");
            Assert.Equal(new object[] { "Service-Implicit", "Fee received", "T102", 1, "VALDERIX", "test" },
                Row("select MsgType, Msg, TemplateID, SentStatus, SenderID, InsertedVia from SendSMSAdmin where MobNo = @m", "9000000102"));
        }
    }
}
