Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports ExcelExportJ

Imports RestSharp
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Windows.Forms

Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form
    Public Function Registration(ByVal directEnrolment, ByVal RegistrationId, ByVal TestCenter, ByVal StudyCenter, ByVal School, ByVal TestDate, ByVal FirstName, ByVal MiddleName, ByVal LastName, ByVal DOB, ByVal Gender, ByVal Nationality, ByVal Phone, ByVal Email, ByVal schoolphone, ByVal schoolpin, ByVal schoolname, ByVal schooladdress, ByVal SchoolCity, ByVal schoolstate, ByVal schoolcountry, ByVal board, ByVal Program, ByVal AddressLine1, ByVal AddressLine2, ByVal City, ByVal State, ByVal Country, ByVal PinCode, ByVal tempaddress1, ByVal tempaddress2, ByVal tempcity, ByVal tempstate, ByVal tempcountry, ByVal temppin, ByVal Category, ByVal sources, ByVal fatheroccupation, ByVal fatherdesignation, ByVal ParentGuardianName, ByVal ParentGuardianMobile, ByVal ParentGuardianEmail, ByVal ParentGuardianRelation, ByVal SecondaryParentGuardianMobile, ByVal SecondaryParentGuardianName, ByVal SecondaryParentGuardianEmail, ByVal SecondaryParentGuardianRelation, ByVal dateregd, ByVal StudentClass, ByVal amount, ByVal mode, ByVal billdate, ByVal TestMode, ByVal remark, ByVal status, ByVal HallticketUrl, ByVal studentId, ByVal testType, ByVal scheduleId, ByVal InsertedVia, ByVal SAY)
        Dim strMsgbody, spid As String
        spid = "NA"
        Dim dt As New DataTable
        Dim Client = New RestClient("https://crm.example/services/apexrest/student/registration/new/")
        Dim Request As New RestRequest(Method.POST)
        Dim enrollment As String
        ' The encrypted registration id goes into a query string, so '+' and '/' are replaced with
        ' their percent-encoded forms; for example "ab+c/d" becomes "ab%2bc%2fd". Without this,
        ' '+' could be read back as a space and '/' could break the result link built on the next
        ' line.
        enrollment = EncryptRegwithkey(RegistrationId).Replace("+", "%2b").Replace("/", "%2f")
        Dim strresult As String = "https://results.example/ResultSalesforce.aspx?Regno=" & enrollment
        ' The token is fetched before the Try block. getAuthTokenSalesForce returns an empty
        ' string on any failure, so the Authorization header can end up as "Bearer " with no
        ' token; the call still goes out and the rejection is logged like any other response.
        AuthCode = getAuthTokenSalesForce()

        Try
            SentRemarks = ""
            Request.Method = Method.POST
            Request.RequestFormat = DataFormat.Json
            ' AuthCode and AuthToken are not declared in this method; they are assigned to state
            ' held outside it, as are SentRemarks, JsonObj, Response_Status and Response_Message
            ' below.
            AuthToken = "Bearer " & AuthCode
            Request.AddHeader("Authorization", AuthToken)
            ' This header asks Salesforce to save the record even when one of its duplicate rules
            ' matches, rather than rejecting it.
            Request.AddHeader("Sforce-Duplicate-Rule-Header", "allowSave=true")
            Request.AddHeader("Content-Type", "application/json")

            ' The body is a JSON array holding a single object, built by string concatenation.
            ' Every value except directEnrolment is wrapped in quotes after passing through
            ' enrapp.JsonText. directEnrolment is inserted bare, so the caller must pass text that
            ' is already a JSON literal, such as true or false. SAY is sent under the key
            ' AcademicYear, and the result link built above is sent under ResultURL.
            strMsgbody = "[{ " +
                                       """directEnrolment"":  " + directEnrolment + " ," +
                                       """RegistrationId"": """ + enrapp.JsonText(RegistrationId) + """, " +
                                       """TestCenter"": """ + enrapp.JsonText(TestCenter) + """, " +
                                       """StudyCenter"": """ + enrapp.JsonText(StudyCenter) + """, " +
                                       """School"": """ + enrapp.JsonText(School) + """, " +
                                       """TestDate"": """ + enrapp.JsonText(TestDate) + """, " +
                                       """FirstName"": """ + enrapp.JsonText(FirstName) + """, " +
                                       """MiddleName"": """ + enrapp.JsonText(MiddleName) + """, " +
                                       """LastName"": """ + enrapp.JsonText(LastName) + """, " +
                                       """DOB"": """ + enrapp.JsonText(DOB) + """," +
                                       """Gender"":""" + enrapp.JsonText(Gender) + """, " +
                                       """Nationality"": """ + enrapp.JsonText(Nationality) + """, " +
                                       """Phone"": """ + enrapp.JsonText(Phone) + """, " +
                                       """Email"": """ + enrapp.JsonText(Email) + """," +
                                       """schoolphone"": """ + enrapp.JsonText(schoolphone) + """, " +
                                       """schoolpin"": """ + enrapp.JsonText(schoolpin) + """, " +
                                       """schoolname"": """ + enrapp.JsonText(schoolname) + """, " +
                                       """schooladdress"": """ + enrapp.JsonText(schooladdress) + """," +
                                       """SchoolCity"": """ + enrapp.JsonText(SchoolCity) + """, " +
                                       """schoolcountry"": """ + enrapp.JsonText(schoolcountry) + """, " +
                                       """board"": """ + enrapp.JsonText(board) + """, " +
                                       """Program"": """ + enrapp.JsonText(Program) + """, " +
                                       """AddressLine1"": """ + enrapp.JsonText(AddressLine1) + """, " +
                                       """AddressLine2"": """ + enrapp.JsonText(AddressLine2) + """," +
                                       """City"": """ + enrapp.JsonText(City) + """, " +
                                       """State"": """ + enrapp.JsonText(State) + """, " +
                                       """Country"": """ + enrapp.JsonText(Country) + """, " +
                                       """PinCode"": """ + enrapp.JsonText(PinCode) + """, " +
                                       """tempaddress1"": """ + enrapp.JsonText(tempaddress1) + """," +
                                       """tempaddress2"": """ + enrapp.JsonText(tempaddress2) + """, " +
                                       """tempcity"": """ + enrapp.JsonText(tempcity) + """, " +
                                       """tempstate"": """ + enrapp.JsonText(tempstate) + """, " +
                                       """tempcountry"": """ + enrapp.JsonText(tempcountry) + """, " +
                                       """temppin"": """ + enrapp.JsonText(temppin) + """, " +
                                       """Category"": """ + enrapp.JsonText(Category) + """," +
                                       """sources"": """ + enrapp.JsonText(sources) + """, " +
                                       """fatheroccupation"": """ + enrapp.JsonText(fatheroccupation) + """, " +
                                       """fatherdesignation"": """ + enrapp.JsonText(fatherdesignation) + """, " +
                                       """ParentGuardianName"": """ + enrapp.JsonText(ParentGuardianName) + """, " +
                                       """ParentGuardianMobile"": """ + enrapp.JsonText(ParentGuardianMobile) + """," +
                                       """ParentGuardianEmail"": """ + enrapp.JsonText(ParentGuardianEmail) + """, " +
                                       """ParentGuardianRelation"": """ + enrapp.JsonText(ParentGuardianRelation) + """, " +
                                       """SecondaryParentGuardianMobile"": """ + enrapp.JsonText(SecondaryParentGuardianMobile) + """, " +
                                       """SecondaryParentGuardianName"": """ + enrapp.JsonText(SecondaryParentGuardianName) + """, " +
                                       """SecondaryParentGuardianEmail"": """ + enrapp.JsonText(SecondaryParentGuardianEmail) + """, " +
                                       """SecondaryParentGuardianRelation"": """ + enrapp.JsonText(SecondaryParentGuardianRelation) + """," +
                                       """dateregd"": """ + enrapp.JsonText(dateregd) + """, " +
                                       """StudentClass"": """ + enrapp.JsonText(StudentClass) + """, " +
                                       """amount"": """ + enrapp.JsonText(amount) + """, " +
                                       """mode"": """ + enrapp.JsonText(mode) + """, " +
                                        """billdate"": """ + enrapp.JsonText(billdate) + """, " +
                                       """TestMode"": """ + enrapp.JsonText(TestMode) + """, " +
                                       """remark"": """ + enrapp.JsonText(remark) + """, " +
                                       """status"": """ + enrapp.JsonText(status) + """, " +
                                       """HallticketUrl"": """ + enrapp.JsonText(HallticketUrl) + """, " +
                                       """studentId"": """ + enrapp.JsonText(studentId) + """," +
                                       """testType"": """ + enrapp.JsonText(testType) + """, " +
                                       """scheduleId"": """ + enrapp.JsonText(scheduleId) + """, " +
                                       """AcademicYear"": """ + enrapp.JsonText(SAY) + """, " +
                                       """ResultURL"": """ + enrapp.JsonText(strresult) + """}]"

            ' Passing the body as a RequestBody parameter with the "application/json" name makes
            ' RestSharp send the string unchanged as the POST content with that content type.
            Request.AddParameter("application/json", strMsgbody, ParameterType.RequestBody)

            ' adding support for TLS 1.2
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            ' The outcome is read only from Response.Content; the HTTP status code is never
            ' checked. An error reply from the server is therefore handled the same way as a
            ' success reply: its text is parsed and logged.
            Dim Response As IRestResponse = Client.Execute(Request)
            JsonObj = Response.Content.ToString()

            ' An empty reply is replaced with "No Response". That text is not valid JSON, so the
            ' parse below throws and the stored status becomes "Exception1 No Response".
            If String.IsNullOrEmpty(JsonObj) Then
                JsonObj = "No Response"
            End If
            Try
                ' Every '[' and ']' is stripped, so a reply such as
                ' [{"status":"ok","message":"x"}] becomes a single object that can be read as a
                ' dictionary. Brackets inside string values are removed as well. A reply with more
                ' than one element no longer parses, and that case falls into the Catch below.
                Dim jsonresponse = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(JsonObj.Replace("[", "").Replace("]", ""))
                ' A missing "status" key throws KeyNotFoundException, and a JSON null value throws
                ' on ToString. Both cases land in the Catch. Only an empty string falls back to
                ' the raw reply text.
                If Not String.IsNullOrEmpty(jsonresponse("status").ToString) Then
                    Response_Status = jsonresponse("status").ToString
                Else
                    Response_Status = JsonObj.ToString
                End If
                If Not String.IsNullOrEmpty(jsonresponse("message").ToString) Then
                    Response_Message = jsonresponse("message").ToString
                Else
                    Response_Message = JsonObj.ToString
                End If
            Catch ex As Exception
                ' The prefixes "Exception1" and "Exception2" mark log rows where the reply could
                ' not be read as the expected object. In those rows the raw reply follows the
                ' prefix.
                Response_Status = "Exception1 " + JsonObj.ToString
                Response_Message = "Exception2 " + JsonObj.ToString
            End Try



            ' The log row is written whether the remote call succeeded, was rejected, or could not
            ' be parsed. It records the raw reply, the derived status and message, the exact body
            ' sent, and the result link.
            sqlCon = New SqlConnection(Conn)
            cmd = New SqlCommand("sp_Insert_SalesForce_API_Response", sqlCon)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@API_Name", "Zalnebex_Salesforce_API - Registration")
            cmd.Parameters.AddWithValue("@API_Response", JsonObj)
            ' The raw reply is passed again as the response id; no id is extracted from the JSON.
            cmd.Parameters.AddWithValue("@API_Response_ID", JsonObj)
            cmd.Parameters.AddWithValue("@RegistrationId", RegistrationId)
            cmd.Parameters.AddWithValue("@FirstName", FirstName)
            cmd.Parameters.AddWithValue("@MiddleName", MiddleName)
            cmd.Parameters.AddWithValue("@LastName", LastName)
            cmd.Parameters.AddWithValue("@Phone", Phone)
            cmd.Parameters.AddWithValue("@Email", Email)
            cmd.Parameters.AddWithValue("@TestDate", TestDate)
            cmd.Parameters.AddWithValue("@DOB", DOB)
            cmd.Parameters.AddWithValue("@Gender", Gender)
            cmd.Parameters.AddWithValue("@StudentClass", StudentClass)
            cmd.Parameters.AddWithValue("@Nationality", Nationality)
            cmd.Parameters.AddWithValue("@Category", Category)
            cmd.Parameters.AddWithValue("@AddressLine1", AddressLine1)
            cmd.Parameters.AddWithValue("@AddressLine2", AddressLine2)
            cmd.Parameters.AddWithValue("@Country", Country)
            cmd.Parameters.AddWithValue("@States", State)
            ' District has no matching parameter in this method, so an empty string is always
            ' stored.
            cmd.Parameters.AddWithValue("@District", "")
            cmd.Parameters.AddWithValue("@City", City)
            cmd.Parameters.AddWithValue("@PinCode", PinCode)
            cmd.Parameters.AddWithValue("@Program", Program)
            cmd.Parameters.AddWithValue("@TestMode", TestMode)
            cmd.Parameters.AddWithValue("@TestCenter", TestCenter)
            cmd.Parameters.AddWithValue("@StudyCenter", StudyCenter)
            cmd.Parameters.AddWithValue("@School", School)
            cmd.Parameters.AddWithValue("@SchoolCity", SchoolCity)
            cmd.Parameters.AddWithValue("@ParentGuardianName", ParentGuardianName)
            cmd.Parameters.AddWithValue("@ParentGuardianMobile", ParentGuardianMobile)
            cmd.Parameters.AddWithValue("@ParentGuardianEmail", ParentGuardianEmail)
            cmd.Parameters.AddWithValue("@ParentGuardianRelation", ParentGuardianRelation)
            cmd.Parameters.AddWithValue("@SecondaryParentGuardianMobile", SecondaryParentGuardianMobile)
            cmd.Parameters.AddWithValue("@SecondaryParentGuardianName", SecondaryParentGuardianName)
            cmd.Parameters.AddWithValue("@SecondaryParentGuardianEmail", SecondaryParentGuardianEmail)
            cmd.Parameters.AddWithValue("@SecondaryParentGuardianRelation", SecondaryParentGuardianRelation)
            cmd.Parameters.AddWithValue("@InsertedVia", InsertedVia)
            cmd.Parameters.AddWithValue("@Response_Status", Response_Status)
            cmd.Parameters.AddWithValue("@Response_Message", Response_Message)
            cmd.Parameters.AddWithValue("@MsgBody", strMsgbody)
            cmd.Parameters.AddWithValue("@ResultUrl", strresult)

            ' Any database failure here is swallowed by the empty Catch, so a failed log insert
            ' does not stop or change the method's outcome. The Finally block releases the
            ' connection and command on every path.
            Try
                sqlCon.Open()
                Dim da As SqlDataReader = cmd.ExecuteReader
                dt.Load(da)

            Catch
            Finally
                sqlCon.Close()
                sqlCon.Dispose()
                cmd.Dispose()
            End Try
        Catch ex As Exception

        Finally
            ' The outer Catch is empty, so an exception anywhere above ends the method quietly. No
            ' log row is written in that case.
            Request = Nothing
        End Try

    End Function
    ''' <summary>
    ''' The token is requested with the client-credentials grant; the grant type and client
    ''' credentials travel in the query string, and the body is empty. ResponseStr starts as an
    ''' empty string and the Catch is empty, so any failure returns "". Callers cannot tell a
    ''' failure apart from a blank token.
    ''' </summary>
    Private Function getAuthTokenSalesForce() As String
        Dim Client = New RestClient("https://crm.example/services/oauth2/token?grant_type=client_credentials&client_id=YOUR_CLIENT_ID&client_secret=YOUR_CLIENT_SECRET")
        Dim Request As New RestRequest(Method.POST)
        Dim ResponseStr As String = ""
        Try
            Client.Timeout = -1
            Request.Method = Method.POST
            Request.RequestFormat = DataFormat.Json
            Request.AddHeader("Content-Type", "application/json")
            Request.AddHeader("Cookie", "BrowserId=YOUR_BROWSER_ID")
            Request.AddHeader("CookieConsentPolicy", "0:1")
            Request.AddHeader("LSKey-c$CookieConsentPolicy", "0:1")

            ' This setting on ServicePointManager is process-wide, not per request. It restricts
            ' outgoing connections to TLS 1.2 for everything in the process from this point on.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            Request.AddParameter("application/json", "", ParameterType.RequestBody)
            Dim Response As IRestResponse = Client.Execute(Request)
            Dim JsonObj As String = Response.Content.ToString()
            ' The reply is expected to be a flat JSON object. Unparseable text, or a reply without
            ' an "access_token" key, throws here and leaves the return value as "".
            Dim jsonresponse As Object = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(JsonObj)
            ResponseStr = jsonresponse.Item("access_token").ToString()
        Catch ex As Exception

        Finally
            Request = Nothing
        End Try
        Return ResponseStr
    End Function
    ''' <summary>
    ''' Runs the named stored procedure with the supplied parameters and returns its rows. Each
    ''' element of param must be a SqlParameter, because the loop converts every element to that
    ''' type. On a query failure the caller still receives a table, not an exception: it has one
    ''' column "desc" and one row starting with "Error " followed by the exception text. Callers
    ''' must check for that shape.
    ''' </summary>
    Private Function enrcheck(ByVal spname As String, ByRef param() As Object) As DataTable
        Dim dtData As New System.Data.DataTable
        Dim sqlcmd As New SqlCommand(spname)
        sqlcmd.CommandType = CommandType.StoredProcedure
        ' The timeout is 100 seconds, compared with the SqlCommand default of 30.
        sqlcmd.CommandTimeout = 100
        Dim avPara As SqlParameter
        For Each avPara In param
            sqlcmd.Parameters.Add(avPara)
        Next

        Dim adp As New SqlDataAdapter(sqlcmd)
        ' OpenConnection may return a connection that failed to open. SqlDataAdapter.Fill opens a
        ' closed connection by itself, so an unreachable server surfaces as an exception inside
        ' Fill. That exception becomes the error row.
        sqlcmd.Connection = OpenConnection()
        Try
            adp.Fill(dtData)
        Catch ex As Exception
            dtData.Columns.Add("desc", Type.GetType("System.String"))
            dtData.Rows.Add("Error " & ex.ToString)

        End Try
        ' This runs after the Try on both the success and error paths, because the Catch above
        ' does not rethrow.
        Call CloseConnection(sqlcmd.Connection)
        Return dtData
    End Function
    ''' <summary>
    ''' Open failures are swallowed, and the connection is returned in whatever state it reached.
    ''' Callers must not assume it is open.
    ''' </summary>
    Private Function OpenConnection() As SqlConnection
        Dim SqlConn As SqlConnection = New SqlConnection(Conn)
        Try
            SqlConn.Open()

        Catch ex As Exception
        End Try
        Return SqlConn
    End Function
    ''' <summary>
    ''' The state check lets callers pass a connection that never opened, or that Fill already
    ''' closed, without raising an error.
    ''' </summary>
    Private Sub CloseConnection(ByVal conn As SqlConnection)
        If conn.State = System.Data.ConnectionState.Open Then conn.Close()
    End Sub
    ''' <summary>
    ''' Looks up a transaction by mobile number and amount through the stored procedure
    ''' "SR_P4_Paytm". The amount is sent as text with ".00" appended: a TF of "500" is sent as
    ''' "500.00". The stored procedure therefore matches amounts written with two decimal places.
    ''' </summary>
    Private Function getPaytmTransactionID(ByVal MobNos, ByVal TF) As DataTable
        Dim dtSc As New DataTable
        ' Declaring param(1) creates two slots, indexes 0 and 1, one for each parameter filled in
        ' below.
        Dim param(1) As SqlParameter
        param(0) = New SqlParameter("@MobileNo", SqlDbType.NVarChar, 120)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = MobNos

        param(1) = New SqlParameter("@TxnAmount", SqlDbType.NVarChar, 50)
        param(1).Direction = ParameterDirection.Input
        param(1).Value = TF + ".00"

        ' The lookup goes through enrcheckRA, not through enrcheck above. Its table is returned to
        ' the caller unchanged.
        dtSc = enrcheckRA("SR_P4_Paytm", param)
        Return dtSc
    End Function

End Class
