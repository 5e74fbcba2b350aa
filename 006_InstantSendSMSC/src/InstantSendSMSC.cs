/*
 * Sends single SMS messages through an HTTP SMS gateway and records each attempt in SQL Server
 * through stored procedures. Each send method builds a GET query string in which every value is
 * URL-encoded, calls GetResponse, and maps the outcome to a string code: "1" for a thrown
 * exception or an unmatched response and "2" for success. Some methods first check the inputs and
 * use "0" when they are rejected. The code is converted to int on return, after most methods write
 * a log row through SaveSMSLog or SaveSendSMSLog. Those two log methods replace the shared sqlCon
 * and sqlCom fields with a new connection and command on every call and dispose them before
 * returning.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Data.SqlClient;
using System.IO;
using System.Net;
using System.Net.Security;
using System.Security.Cryptography.X509Certificates;
using System.Web;

namespace InstantSendSMSC
{
    public class InstantSendSMSC
    {
        /// <summary>
        /// Connection string set once in the constructor; both log methods build their connection
        /// from it.
        /// </summary>
        private string Conn;
        /// <summary>
        /// The log methods overwrite sqlCon and sqlCom with fresh objects on each call and dispose
        /// them in finally, so nothing usable is kept in them between calls.
        /// </summary>
        private SqlConnection sqlCon;
        private SqlCommand sqlCom;
        private SqlDataReader dr;
        private DataTable dt;
        public InstantSendSMSC()
        {
            Conn = ("Server=dbserver.example,1433;DataBase=solrenor_azure;UID=db_user;PWD=YOUR_DB_PASSWORD");
            // These empty objects are never opened; each log call replaces them before use.
            sqlCon = new SqlConnection();
            sqlCom = new SqlCommand();
            dt = new DataTable();
        }
        /// <summary>
        /// Matches the RemoteCertificateValidationCallback signature and accepts a server
        /// certificate only when the TLS handshake reported no policy errors at all. A name
        /// mismatch or an untrusted chain sets a flag and is rejected.
        /// </summary>
        public static bool ValidateRemoteCertificate(object sender, X509Certificate certificate, X509Chain chain, SslPolicyErrors sslPolicyErrors)
        {
            return sslPolicyErrors == SslPolicyErrors.None;
        }


        /// <summary>
        /// Inserts one row through sp_Insert_OTP_LOG. The send methods call it after every attempt,
        /// success or failure. It returns null on both the success path and the exception path, so
        /// callers get nothing back and cannot tell whether the row was written.
        /// </summary>
        public object SaveSMSLog(object MobileNo, object TemplateID, object OTP, object OTPMsg, object Mode, object InsertedVia, object Remarks)
        {
            object functionReturnValue = null;
            sqlCon = new SqlConnection(Conn);
            sqlCom = new SqlCommand("sp_Insert_OTP_LOG", sqlCon);
            sqlCom.CommandType = CommandType.StoredProcedure;
            // AddWithValue infers each parameter's SQL type from the runtime value of the object
            // argument. A string passed for a numeric column is therefore sent as text and
            // converted by the server.
            sqlCom.Parameters.AddWithValue("@MobileNo", MobileNo);
            sqlCom.Parameters.AddWithValue("@TemplateID", TemplateID);
            sqlCom.Parameters.AddWithValue("@OTP", OTP);
            sqlCom.Parameters.AddWithValue("@OTPMsg", OTPMsg);
            sqlCom.Parameters.AddWithValue("@Mode", Mode);
            sqlCom.Parameters.AddWithValue("@InsertedVia", InsertedVia);
            sqlCom.Parameters.AddWithValue("@Remarks", Remarks);
            try
            {
                // An exception from Open or ExecuteNonQuery is swallowed by the empty catch. The
                // finally block still closes and disposes both objects before the null result is
                // returned.
                sqlCon.Open();
                sqlCom.ExecuteNonQuery();
                return functionReturnValue;
            }
            catch (Exception ex)
            {
                // do nothing
            }
            finally
            {
                sqlCon.Close();
                sqlCon.Dispose();
                sqlCom.Dispose();
            }
            return functionReturnValue;
        }
        /// <summary>
        /// Inserts one row through sp_Insert_SendSMSAdmin, with SentStatus carrying whatever the
        /// caller passes. SMSURLTempSovC_VALDERIX passes its "1" or "2" code string. Like
        /// SaveSMSLog, it always returns null and swallows database errors.
        /// </summary>
        public object SaveSendSMSLog(object MsgType, object MobNo, object Msg, object TemplateID, object SentStatus, object SenderID, object InsertedVia)
        {
            object functionReturnValue = null;
            sqlCon = new SqlConnection(Conn);
            sqlCom = new SqlCommand("sp_Insert_SendSMSAdmin", sqlCon);
            sqlCom.CommandType = CommandType.StoredProcedure;
            sqlCom.Parameters.AddWithValue("@MsgType", MsgType);
            sqlCom.Parameters.AddWithValue("@MobNo", MobNo);
            sqlCom.Parameters.AddWithValue("@Msg", Msg);
            sqlCom.Parameters.AddWithValue("@TemplateID", TemplateID);
            sqlCom.Parameters.AddWithValue("@SentStatus", SentStatus);
            sqlCom.Parameters.AddWithValue("@SenderID", SenderID);
            sqlCom.Parameters.AddWithValue("@InsertedVia", InsertedVia);
            try
            {
                sqlCon.Open();
                sqlCom.ExecuteNonQuery();
                return functionReturnValue;
            }
            catch (Exception ex)
            {
                // do nothing
            }
            finally
            {
                sqlCon.Close();
                sqlCon.Dispose();
                sqlCom.Dispose();
            }
            return functionReturnValue;
        }

        /// <summary>
        /// Sends an SMS with a caller-chosen template and sender, then logs it as an OTP record
        /// with the OTP, OTPMsg and Mode values supplied. It returns 0 if the inputs are rejected,
        /// 1 if the request throws or the status text is not "OK", and 2 on success. The gateway
        /// sees only Msg; OTP and OTPMsg go only to the log.
        /// </summary>
        public int SMSURLTempID_OTP(object MobNo, object Msg, object TemplateID, object SenderID, object OTP, object OTPMsg, object Mode, object InsertedVia)
        {
            string functionReturnValue;
            string api_key, url, method, entity;
            HttpWebRequest request;
            HttpWebResponse response = null;

            // The non-short-circuit & evaluates every operand, so a null MobNo, TemplateID or
            // SenderID throws NullReferenceException here, outside the try, before any request or
            // log. Only length is checked: "9876543210" passes, while "+919876543210" (13
            // characters) gives code 0.
            if (MobNo.ToString() != "" & MobNo.ToString().Length == 10 & TemplateID.ToString() != "" & SenderID.ToString() != "")
            {

                try
                {
                    // Each value is URL-encoded separately so characters such as spaces, & or + in
                    // the message cannot break the query string. The final URL is plain http.
                    url = "http://alerts.prioritysms.com";
                    api_key = "YOUR_API_KEY";
                    method = "sms";

                    var requestUrl = url + "/api/v4/?" + "api_key=" + HttpUtility.UrlEncode(api_key) 
                        + "&method=" + HttpUtility.UrlEncode(method)
                        + "&entity_id=" + HttpUtility.UrlEncode("YOUR_ENTITY_ID")
                        + "&template_id=" + HttpUtility.UrlEncode(Conversions.ToString(TemplateID)) 
                        + "&message=" + HttpUtility.UrlEncode(Conversions.ToString(Msg)) 
                        + "&to=" + HttpUtility.UrlEncode(Conversions.ToString(MobNo)) 
                        + "&sender=" + HttpUtility.UrlEncode(Conversions.ToString(SenderID));

                    request = (HttpWebRequest)WebRequest.Create(requestUrl);
                    // GetResponse throws WebException for 4xx and 5xx statuses, so those end in
                    // the catch as code "1". The else branch below is reached only by a non-error
                    // status whose description is not exactly "OK".
                    response = (HttpWebResponse)request.GetResponse();
                    // CompareString with TextCompare false is an ordinal, case-sensitive match, so
                    // a description of "Ok" counts as failure.
                    if (Operators.CompareString(response.StatusDescription.ToString(), "OK", false) == 0)
                    {
                        functionReturnValue = "2";
                    }
                    else
                    {
                        functionReturnValue = "1";
                    }     
                }
                catch (Exception ex)
                {
                    functionReturnValue = "1";
                }
                finally
                {
                    // Closing the response returns the underlying connection to the pool. Without
                    // it, repeated sends can exhaust the per-host connection limit and block later
                    // calls.
                    request = null;
                    if (response != null)
                        response.Close();
                    response = null;
                }
            }
            else
            {
                functionReturnValue = "0";
            }
            // Every outcome, including input rejection (code 0), is logged, as "Success" only for
            // code 2 and "Fail" otherwise.
            if (Operators.CompareString(functionReturnValue, "2", false) == 0)
            {
                // AddObject concatenates as Visual Basic + does, so an InsertedVia of "Login" is
                // logged as "InstantSendSMSC-Login".
                SaveSMSLog(MobNo, TemplateID, OTP, OTPMsg, Mode, Operators.AddObject("InstantSendSMSC-", InsertedVia), "Success");
            }
            else
            {
                SaveSMSLog(MobNo, TemplateID, OTP, OTPMsg, Mode, Operators.AddObject("InstantSendSMSC-", InsertedVia), "Fail");
            }

            // Conversions.ToInteger turns the string code into the returned 0, 1 or 2.
            return Conversions.ToInteger(functionReturnValue);
        }

        /// <summary>
        /// Same flow and return codes as SMSURLTempID_OTP with a caller-chosen sender. The log row
        /// has an empty OTP and Mode, Msg as the message text, and a fixed InsertedVia label naming
        /// this method.
        /// </summary>
        public int SMSURLTempID_SenderID(object MobNo, object Msg, object TemplateID, object SenderID)
        {
            string functionReturnValue;
            string api_key, url, method, entity;
            HttpWebRequest request;
            HttpWebResponse response = null;

            // A null MobNo, TemplateID or SenderID throws here; the send and the log are both
            // skipped.
            if (MobNo.ToString() != "" & MobNo.ToString().Length == 10 & TemplateID.ToString() != "" & SenderID.ToString() != "")
            {

                try
                {
                    url = "http://alerts.prioritysms.com";
                    api_key = "YOUR_API_KEY";
                    method = "sms";

                    var requestUrl = url + "/api/v4/?" + "api_key=" + HttpUtility.UrlEncode(api_key)
                        + "&method=" + HttpUtility.UrlEncode(method)
                        + "&entity_id=" + HttpUtility.UrlEncode("YOUR_ENTITY_ID")
                        + "&template_id=" + HttpUtility.UrlEncode(Conversions.ToString(TemplateID))
                        + "&message=" + HttpUtility.UrlEncode(Conversions.ToString(Msg))
                        + "&to=" + HttpUtility.UrlEncode(Conversions.ToString(MobNo))
                        + "&sender=" + HttpUtility.UrlEncode(Conversions.ToString(SenderID));

                    request = (HttpWebRequest)WebRequest.Create(requestUrl);
                    response = (HttpWebResponse)request.GetResponse();
                    if (Operators.CompareString(response.StatusDescription.ToString(), "OK", false) == 0)
                    {
                        functionReturnValue = "2";
                    }
                    else
                    {
                        functionReturnValue = "1";
                    }     
                }
                catch (Exception ex)
                {
                    functionReturnValue = "1";
                }
                finally
                {
                    request = null;
                    if (response != null)
                        response.Close();
                    response = null;
                }
            }
            else
            {
                functionReturnValue = "0";
            }
            // Codes 0 and 1 are both logged as "Fail", so the log alone does not show whether the
            // request was attempted.
            if (Operators.CompareString(functionReturnValue, "2", false) == 0)
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempID_SenderID()", "Success");
            }
            else
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempID_SenderID()", "Fail");
            }

            return Conversions.ToInteger(functionReturnValue);
        }

        /// <summary>
        /// Sends with a fixed sender string, so only MobNo and TemplateID are checked. Msg is not
        /// checked, so an empty message still reaches the gateway. It returns 0, 1 or 2 as the
        /// other checked senders do and logs each attempt with a fixed InsertedVia label.
        /// </summary>
        public int SMSURLTempID(object MobNo, object Msg, object TemplateID)
        {
            string functionReturnValue;
            string api_key, url, method, entity;
            HttpWebRequest request;
            HttpWebResponse response = null;

            // A number of any length other than 10 gives code 0 and a "Fail" log row without a
            // request.
            if (MobNo.ToString() != "" & MobNo.ToString().Length == 10 & TemplateID.ToString() != "")
            {

                try
                {
                    url = "http://alerts.prioritysms.com";
                    api_key = "YOUR_API_KEY";
                    method = "sms";

                    var requestUrl = url + "/api/v4/?" + "api_key=" + HttpUtility.UrlEncode(api_key)
                        + "&method=" + HttpUtility.UrlEncode(method)
                        + "&entity_id=" + HttpUtility.UrlEncode("YOUR_ENTITY_ID")
                        + "&template_id=" + HttpUtility.UrlEncode(Conversions.ToString(TemplateID))
                        + "&message=" + HttpUtility.UrlEncode(Conversions.ToString(Msg))
                        + "&to=" + HttpUtility.UrlEncode(Conversions.ToString(MobNo))
                        + "&sender=" + HttpUtility.UrlEncode("SYNEVAN");

                    request = (HttpWebRequest)WebRequest.Create(requestUrl);
                    response = (HttpWebResponse)request.GetResponse();
                    if (Operators.CompareString(response.StatusDescription.ToString(), "OK", false) == 0)
                    {
                        functionReturnValue = "2";
                    }
                    else
                    {
                        functionReturnValue = "1";
                    }     
                }
                catch (Exception ex)
                {
                    functionReturnValue = "1";
                }
                finally
                {
                    request = null;
                    if (response != null)
                        response.Close();
                    response = null;
                }
            }
            else
            {
                functionReturnValue = "0";
            }
            if (Operators.CompareString(functionReturnValue, "2", false) == 0)
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempID()", "Success");
            }
            else
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempID()", "Fail");
            }

            return Conversions.ToInteger(functionReturnValue);
        }

        /// <summary>
        /// Sends through a different gateway host and key with a fixed numeric sender. There is no
        /// input check, and no log row is written. It returns only 1 or 2.
        /// </summary>
        public int SMSURLTempIDC_Promo(object MobNo, object Msg, object TemplateID)
        {
            string functionReturnValue;
            string api_key, url, method, entity;
            HttpWebRequest request;
            HttpWebResponse response = null;
            try
            {
                url = "http://promo.smsgateway.example";
                api_key = "YOUR_PROMO_API_KEY";
                method = "sms";
                var requestUrl = url + "/api/v4/?" + "api_key=" + HttpUtility.UrlEncode(api_key)
                    + "&method=" + HttpUtility.UrlEncode(method)
                    + "&entity_id=" + HttpUtility.UrlEncode("YOUR_ENTITY_ID")
                    + "&template_id=" + HttpUtility.UrlEncode(Conversions.ToString(TemplateID))
                    + "&message=" + HttpUtility.UrlEncode(Conversions.ToString(Msg))
                    + "&to=" + HttpUtility.UrlEncode(Conversions.ToString(MobNo))
                    + "&sender=" + HttpUtility.UrlEncode("301992");
                request = (HttpWebRequest)WebRequest.Create(requestUrl);
                response = (HttpWebResponse)request.GetResponse();
                // Writes the HTTP status description to the trace listeners for diagnosis. The
                // success test below does not use it.
                System.Diagnostics.Trace.WriteLine("Respnse:" + response.StatusDescription.ToString());
                // Success is decided by the response body, not the status: a body containing the
                // exact text "AWAITED-DLR" gives 2, and any other body gives 1. The substring test
                // is case-sensitive.
                if (new StreamReader(response.GetResponseStream()).ReadToEnd().Contains("AWAITED-DLR"))
                {
                    functionReturnValue = "2";
                }
                else
                {
                    functionReturnValue = "1";
                }
            }
            catch (Exception ex)
            {
                // An HTTP error status makes GetResponse throw, so that case also ends as 1, not
                // 0.
                functionReturnValue = "1";
            }
            finally
            {
                request = null;
                if (response != null)
                    response.Close();
                response = null;
            }
            return Conversions.ToInteger(functionReturnValue);
        }
        /// <summary>
        /// Sends with a fixed sender string and no input check, so it returns only 1 or 2. A null
        /// argument throws inside the try and is reported as 1 rather than escaping.
        /// </summary>
        public int SMSURLTempIDC_VALDERIX(object MobNo, object Msg, object TemplateID)
        {
            string functionReturnValue;
            string api_key, url, method, entity;
            HttpWebRequest request;
            HttpWebResponse response = null;

            try
            {
                url = "http://alerts.prioritysms.com";
                api_key = "YOUR_API_KEY";
                method = "sms";

                var requestUrl = url + "/api/v4/?" + "api_key=" + HttpUtility.UrlEncode(api_key)
                        + "&method=" + HttpUtility.UrlEncode(method)
                        + "&entity_id=" + HttpUtility.UrlEncode("YOUR_ENTITY_ID")
                        + "&template_id=" + HttpUtility.UrlEncode(Conversions.ToString(TemplateID))
                        + "&message=" + HttpUtility.UrlEncode(Conversions.ToString(Msg))
                        + "&to=" + HttpUtility.UrlEncode(Conversions.ToString(MobNo))
                        + "&sender=" + HttpUtility.UrlEncode("VALDERIX");

                request = (HttpWebRequest)WebRequest.Create(requestUrl);
                response = (HttpWebResponse)request.GetResponse();
                if (Operators.CompareString(response.StatusDescription.ToString(), "OK", false) == 0)
                {
                    functionReturnValue = "2";
                }
                else
                {
                    functionReturnValue = "1";
                }     
            }
            catch (Exception ex)
            {
                functionReturnValue = "1";
            }
            finally
            {
                request = null;
                if (response != null)
                    response.Close();
                response = null;
            }

            // Both outcomes go to SaveSMSLog with an empty OTP and Mode and a fixed InsertedVia
            // label.
            if (Operators.CompareString(functionReturnValue, "2", false) == 0)
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempIDC_SYNEVAN()", "Success");
            }
            else
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempIDC_SYNEVAN()", "Fail");
            }

            return Conversions.ToInteger(functionReturnValue);
        }

        /// <summary>
        /// Sends like SMSURLTempIDC_VALDERIX, returning only 1 or 2, but records the attempt in the
        /// send-log table through SaveSendSMSLog, with the caller's InsertedVia.
        /// </summary>
        public int SMSURLTempSovC_VALDERIX(object MobNo, object Msg, object TemplateID, object InsertedVia)
        {
            string functionReturnValue;
            string api_key, url, method, entity;
            HttpWebRequest request;
            HttpWebResponse response = null;

            try
            {
                url = "http://alerts.prioritysms.com";
                api_key = "YOUR_API_KEY";
                method = "sms";

                var requestUrl = url + "/api/v4/?" + "api_key=" + HttpUtility.UrlEncode(api_key)
                        + "&method=" + HttpUtility.UrlEncode(method)
                        + "&entity_id=" + HttpUtility.UrlEncode("YOUR_ENTITY_ID")
                        + "&template_id=" + HttpUtility.UrlEncode(Conversions.ToString(TemplateID))
                        + "&message=" + HttpUtility.UrlEncode(Conversions.ToString(Msg))
                        + "&to=" + HttpUtility.UrlEncode(Conversions.ToString(MobNo))
                        + "&sender=" + HttpUtility.UrlEncode("VALDERIX");

                request = (HttpWebRequest)WebRequest.Create(requestUrl);
                response = (HttpWebResponse)request.GetResponse();
                if (Operators.CompareString(response.StatusDescription.ToString(), "OK", false) == 0)
                {
                    functionReturnValue = "2";
                }
                else
                {
                    functionReturnValue = "1";
                }     
            }
            catch (Exception ex)
            {
                functionReturnValue = "1";
            }
            finally
            {
                request = null;
                if (response != null)
                    response.Close();
                response = null;
            }

            // Both branches write the same row: a message type of "Service-Implicit", the code
            // string itself ("1" or "2") as SentStatus, and the fixed sender name.
            if (Operators.CompareString(functionReturnValue, "2", false) == 0)
            {
                SaveSendSMSLog("Service-Implicit", MobNo, Msg, TemplateID, functionReturnValue, "VALDERIX", InsertedVia);
            }
            else
            {
                SaveSendSMSLog("Service-Implicit", MobNo, Msg, TemplateID, functionReturnValue, "VALDERIX", InsertedVia);
            }

            return Conversions.ToInteger(functionReturnValue);
        }
        /// <summary>
        /// Checked variant with a fixed sender string. It rejects an empty TemplateID or any MobNo
        /// whose length is not 10 with code 0; otherwise it sends and returns 1 or 2.
        /// </summary>
        public int SMSURLTempIDC_SYNEVAN(object MobNo, object Msg, object TemplateID)
        {
            string functionReturnValue;
            string api_key, url, method, entity;
            HttpWebRequest request;
            HttpWebResponse response = null;

            // A null MobNo or TemplateID throws here, outside the try, so neither the request nor
            // the log happens.
            if (MobNo.ToString() != "" & MobNo.ToString().Length == 10 & TemplateID.ToString() != "")
            {

                try
                {
                    url = "http://alerts.prioritysms.com";
                    api_key = "YOUR_API_KEY";
                    method = "sms";

                    var requestUrl = url + "/api/v4/?" + "api_key=" + HttpUtility.UrlEncode(api_key)
                        + "&method=" + HttpUtility.UrlEncode(method)
                        + "&entity_id=" + HttpUtility.UrlEncode("YOUR_ENTITY_ID")
                        + "&template_id=" + HttpUtility.UrlEncode(Conversions.ToString(TemplateID))
                        + "&message=" + HttpUtility.UrlEncode(Conversions.ToString(Msg))
                        + "&to=" + HttpUtility.UrlEncode(Conversions.ToString(MobNo))
                        + "&sender=" + HttpUtility.UrlEncode("SYNEVAN");

                    request = (HttpWebRequest)WebRequest.Create(requestUrl);
                    response = (HttpWebResponse)request.GetResponse();
                    if (Operators.CompareString(response.StatusDescription.ToString(), "OK", false) == 0)
                    {
                        functionReturnValue = "2";
                    }
                    else
                    {
                        functionReturnValue = "1";
                    }     
                }
                catch (Exception ex)
                {
                    functionReturnValue = "1";
                }
                finally
                {
                    request = null;
                    if (response != null)
                        response.Close();
                    response = null;
                }
            }
            else
            {
                functionReturnValue = "0";
            }
            // Only code 2 is logged as "Success"; both rejection (0) and send failure (1) are
            // logged as "Fail" under the same fixed InsertedVia label.
            if (Operators.CompareString(functionReturnValue, "2", false) == 0)
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempIDC_SYNEVAN()", "Success");
            }
            else
            {
                SaveSMSLog(MobNo, TemplateID, "", Msg, "", "InstantSendSMSC-SMSURLTempIDC_SYNEVAN()", "Fail");
            }

            // Callers receive the same 0, 1 or 2 that decided the log text.
            return Conversions.ToInteger(functionReturnValue);
        }
    }
}
