' Sends student registrations and enrollment records to two external REST services and records
' every exchange in SQL Server through stored procedures. RegisterIntoMyPAY builds a JSON
' registration for one student, posts it with a caller-supplied token and hands the reply to
' Insert_RegistrationIntoMyPATViaAPI for logging. EnrollmentAPI reads pending enrollment rows from
' a stored procedure and pushes each row through EnrollmentSync, which fetches an OAuth token from
' getAuthTokenSalesForce, posts the record to the CRM and logs the reply. JsonText escapes every
' value placed into the hand-built JSON bodies. getAuthToken obtains the token for the
' registration service.
Imports System.Data.SqlClient
Imports RestSharp
Imports Newtonsoft.Json

Partial Public Class enrapp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameters are untyped, so any value reaches JsonText and is turned into a string there. The
    ''' returned string is "NA" on every path; the outcome lives only in the logged row.
    ''' </summary>
    Public Function RegisterIntoMyPAY(AuthToken, enrollmentNo, firstName, lastName, registrationDate, mobile, email, countryCode, parentName, parentMobile, parentCountryCode, programName, programCode, InsertedVia, DOB, motherName, motherCountryCode, motherMobile, motherEmail, motherQualification, motherProfession, fatherName, fatherCountryCode, fatherMobile, fatherEmail, fatherQualification, fatherProfession, isDirectAdmission) As String

        Dim Response As String
        Dim payload As String
        Dim RegStatus As String
        Dim ReturnStatus As String = "NA"
        Dim client1 As New RestClient("https://exam-portal.example/users/register-async")
        Dim request1 As New RestRequest(Method.POST)
        ' Stays empty unless the reply carries a job id, so a row logged from the Catch block may
        ' have an empty job id.
        Dim RegJobId As String = ""

        Try


            client1.Timeout = -1
            request1.Method = Method.POST
            request1.RequestFormat = DataFormat.Json
            request1.AddHeader("Authorization", AuthToken)

            request1.AddHeader("Content-Type", "application/json")
            ' Every field, isDirectAdmission included, is sent as a JSON string inside a
            ' one-element "students" array. Values pass through JsonText, so a name with a quote
            ' or backslash stays valid JSON.
            payload = "{ ""students"": [" _
                        + "{""firstName"": """ + JsonText(firstName) + """, ""lastName"": """ + JsonText(lastName) + """,""enrollmentNo"": """ + JsonText(enrollmentNo) + """,""registrationDate"": """ + JsonText(registrationDate) + """,""mobile"": """ + JsonText(mobile) + """,""email"": """ + JsonText(email) + """,""countryCode"": """ + JsonText(countryCode) + """,""parentName"": """ + JsonText(parentName) + """,""parentMobile"": """ + JsonText(parentMobile) + """,""parentcountryCode"": """ + JsonText(parentCountryCode) + """,""programName"": """ + JsonText(programName) + """,""programCode"": """ + JsonText(programCode) + """,""dob"": """ + JsonText(DOB) + """,""motherName"": """ + JsonText(motherName) + """,""motherCountryCode"": """ + JsonText(motherCountryCode) + """,""motherMobile"": """ + JsonText(motherMobile) + """,""motherEmail"": """ + JsonText(motherEmail) + """,""motherQualification"": """ + JsonText(motherQualification) + """,""motherProfession"": """ + JsonText(motherProfession) + """,""fatherName"": """ + JsonText(fatherName) + """,""fatherCountryCode"": """ + JsonText(fatherCountryCode) + """,""fatherMobile"": """ + JsonText(fatherMobile) + """,""fatherEmail"": """ + JsonText(fatherEmail) + """,""fatherQualification"": """ + JsonText(fatherQualification) + """,""fatherProfession"": """ + JsonText(fatherProfession) + """,""isDirectAdmission"": """ + JsonText(isDirectAdmission) + """}]}"
            request1.AddParameter("application/json", payload, ParameterType.RequestBody)
            Dim response1 As IRestResponse = client1.Execute(request1)
            Response = response1.Content.ToString()

            ' The reply is read as a dictionary; "data" stays a nested JSON object and is indexed
            ' late-bound below.
            Dim myData As Dictionary(Of String, Object) = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(Response)
            Dim RegCode_Code As String = myData("code").ToString()
            ' Only a reply whose "code" reads "200" is logged here; any other code ends the call
            ' with no row written.
            If RegCode_Code = "200" Then
                Dim RegAPIData As Object = myData("data")
                ' Reads data.registrationJobId from the nested object; a missing key throws and
                ' falls into the Catch, which logs the raw reply.
                RegJobId = RegAPIData("registrationJobId").ToString()
                RegStatus = myData("message").ToString()
                Insert_RegistrationIntoMyPATViaAPI(RegJobId, enrollmentNo, firstName, lastName, registrationDate, mobile, email, countryCode, parentName, parentMobile, parentCountryCode, programName, programCode, RegStatus, InsertedVia, payload)
            End If
        Catch ex As Exception
            ' The raw reply text becomes the status, so a failed parse or a missing key still
            ' leaves a row holding what the server said.
            RegStatus = Response
            ' The logged JSON message is the request payload, not the reply.
            Insert_RegistrationIntoMyPATViaAPI(RegJobId, enrollmentNo, firstName, lastName, registrationDate, mobile, email, countryCode, parentName, parentMobile, parentCountryCode, programName, programCode, RegStatus, InsertedVia, payload)
        Finally
            request1 = Nothing
        End Try
        Return ReturnStatus
    End Function

    ''' <summary>
    ''' Writes one row per registration attempt through the stored procedure, using the CN1
    ''' connection string. Errors while opening or executing are caught here and not passed on, and
    ''' the function returns no value.
    ''' </summary>
    Function Insert_RegistrationIntoMyPATViaAPI(registrationJobId, enrollmentNo, firstName, lastName, registrationDate, mobile, email, countryCode, parentName, parentMobile, parentCountryCode, programName, programCode, RegStatus, InsertedVia, json_Msg)


        Dim cn As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand

        cn = New SqlClient.SqlConnection(CN1)
        cmd = New SqlClient.SqlCommand("sp_Insert_RegistrationIntoMyPATViaAPI", cn)
        cmd.CommandType = CommandType.StoredProcedure

        cmd.Parameters.AddWithValue("@registrationJobId", registrationJobId)
        cmd.Parameters.AddWithValue("@enrollmentNo", enrollmentNo)
        cmd.Parameters.AddWithValue("@firstName", firstName)
        cmd.Parameters.AddWithValue("@lastName", lastName)
        cmd.Parameters.AddWithValue("@registrationDate", registrationDate)
        cmd.Parameters.AddWithValue("@mobile", mobile)
        cmd.Parameters.AddWithValue("@email", email)
        cmd.Parameters.AddWithValue("@countryCode", countryCode)
        cmd.Parameters.AddWithValue("@parentName", parentName)
        cmd.Parameters.AddWithValue("@parentMobile", parentMobile)
        cmd.Parameters.AddWithValue("@parentCountryCode", parentCountryCode)
        cmd.Parameters.AddWithValue("@programName", programName)
        cmd.Parameters.AddWithValue("@programCode", programCode)
        cmd.Parameters.AddWithValue("@RegStatus", RegStatus)
        cmd.Parameters.AddWithValue("@InsertedVia", InsertedVia)
        cmd.Parameters.AddWithValue("@json_Msg", json_Msg)
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            ' Close and Dispose run in Finally, so the connection is released whether or not the
            ' insert succeeded.
            cn.Close()
            cmd.Dispose()
            cn.Dispose()
        End Try

    End Function


    Public Function EnrollmentAPI(OptionRegNo)

        Dim sid As String
        Dim feeplancode As String
        Dim enrollmentdate As String
        Dim enrolledby As String
        Dim cautiondeposit As String
        Dim pstudycentre As String
        Dim cstudycentre As String
        Dim pprogram As String
        Dim cprogram As String
        Dim Commencedate As String
        Dim transdate As String
        Dim admissionbatch As String
        Dim Remarks As String
        Dim registrationId As String
        Dim studentid As String
        Dim DattaRegistrationId As DataTable
        Dim rowIndex As Integer


        ' A single input parameter, limited to 30 characters by its declared size.
        Dim sqlParams(0) As SqlClient.SqlParameter
        sqlParams(0) = New SqlClient.SqlParameter("@Option", SqlDbType.NVarChar, 30)
        sqlParams(0).Direction = System.Data.ParameterDirection.Input
        sqlParams(0).Value = OptionRegNo

        DattaRegistrationId = New DataTable


        ' enrcheck runs the procedure with these parameters and its DataTable result drives the
        ' loop.
        DattaRegistrationId = enrcheck("sp_Insert_SalesForce_EnrollmentSync_API_Response", sqlParams)
        If DattaRegistrationId.Rows.Count > 0 Then
            ' Only the first row's first column is checked; if it contains "Error", a message box
            ' shows it and no row is sent.
            If InStr(DattaRegistrationId.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox("Error - EnrollmentSync..." & DattaRegistrationId.Rows(0).Item(0).ToString)
                Exit Function
            End If
            For rowIndex = 0 To DattaRegistrationId.Rows.Count - 1
                ' Columns are read by position: 0 to 3, then 6 to 16; columns 4 and 5 are not
                ' used.
                registrationId = DattaRegistrationId.Rows(rowIndex).Item(0)
                studentid = DattaRegistrationId.Rows(rowIndex).Item(1)
                enrollmentdate = DattaRegistrationId.Rows(rowIndex).Item(2)
                ' Dates are parsed with the current culture and re-formatted as yyyy-MM-dd; an
                ' empty value is sent as an empty string.
                If Not String.IsNullOrEmpty(enrollmentdate) Then
                    Dim dt As DateTime = Convert.ToDateTime(enrollmentdate)
                    enrollmentdate = dt.ToString("yyyy-MM-dd")
                Else
                    enrollmentdate = ""
                End If
                Commencedate = DattaRegistrationId.Rows(rowIndex).Item(3)
                If Not String.IsNullOrEmpty(Commencedate) Then
                    Dim dt As DateTime = Convert.ToDateTime(Commencedate)
                    Commencedate = dt.ToString("yyyy-MM-dd")
                Else
                    Commencedate = ""
                End If

                sid = DattaRegistrationId.Rows(rowIndex).Item(6)
                feeplancode = DattaRegistrationId.Rows(rowIndex).Item(7)
                enrolledby = DattaRegistrationId.Rows(rowIndex).Item(8)
                cautiondeposit = DattaRegistrationId.Rows(rowIndex).Item(9)
                pstudycentre = DattaRegistrationId.Rows(rowIndex).Item(10)
                cstudycentre = DattaRegistrationId.Rows(rowIndex).Item(11)
                pprogram = DattaRegistrationId.Rows(rowIndex).Item(12)
                cprogram = DattaRegistrationId.Rows(rowIndex).Item(13)
                transdate = DattaRegistrationId.Rows(rowIndex).Item(14)
                If Not String.IsNullOrEmpty(transdate) Then
                    Dim dt As DateTime = Convert.ToDateTime(transdate)
                    transdate = dt.ToString("yyyy-MM-dd")
                Else
                    transdate = ""
                End If
                admissionbatch = DattaRegistrationId.Rows(rowIndex).Item(15)
                Remarks = DattaRegistrationId.Rows(rowIndex).Item(16)

                ' The student id from column 1 is passed as the enrollment number. The last
                ' argument is a fixed origin label saved with the log row.
                EnrollmentSync(registrationId, studentid, sid, feeplancode, enrollmentdate, enrolledby, cautiondeposit, pstudycentre, cstudycentre, pprogram, cprogram, Commencedate, transdate, admissionbatch, Remarks, "Sovereign -> Enrollment Finalization")
            Next
        End If

    End Function

    ''' <summary>
    ''' Sends one enrollment record to the CRM and logs the request body and reply through its own
    ''' connection string rather than CN1. A failure before the logging step, such as an unparseable
    ''' reply, reaches the outer Catch and writes no row.
    ''' </summary>
    Public Function EnrollmentSync(Registrationid, EnrollmentNo, sid, feeplancode, enrollmentdate, enrolledby, cautiondeposit, pstudycentre, cstudycentre, pprogram, cprogram, Commencedate, transdate, admissionbatch, Remarks, InsertedVia)

        Dim accessToken As String
        Dim Authorization As String
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As New System.Data.SqlClient.SqlCommand
        Dim json_Msg As String = ""
        Dim Response_Status As String
        Dim Response_Message As String
        Dim objResponse As Object
        Dim constring As String
        constring = "Server=sqlserver.example;DataBase=enrollment_db;UID=YOUR_DB_USER;PWD=YOUR_DB_PASSWORD"

        Dim client As New RestClient("https://crm-instance.example/services/apexrest/student/enrollment/new/")
        Dim request As New RestRequest(Method.POST)

        Dim bodyMsg As String
        Authorization = ""
        Try
            bodyMsg = ""
            ' A new token is requested for every record; if that request fails the token is empty
            ' and the header becomes just "Bearer ".
            accessToken = getAuthTokenSalesForce()

            request.Method = Method.POST
            request.RequestFormat = DataFormat.Json
            Authorization = "Bearer " & accessToken
            request.AddHeader("Authorization", Authorization)
            ' Asks the CRM to save the record even when its duplicate rules match.
            request.AddHeader("Sforce-Duplicate-Rule-Header", "allowSave=true")
            request.AddHeader("Content-Type", "application/json")
            ' The body is a JSON array with one object; field names keep the casing the service
            ' receives, such as "feePlanCode" and "Commencedate".
            bodyMsg = "[{ ""registrationId"": """ + JsonText(Registrationid) _
                  + """, ""enrollmentNo"": """ + JsonText(EnrollmentNo) _
                  + """, ""sid"": """ + JsonText(sid) _
                  + """, ""feePlanCode"": """ + JsonText(feeplancode) _
                  + """, ""enrollmentdate"": """ + JsonText(enrollmentdate) _
                  + """, ""enrolledby"": """ + JsonText(enrolledby) _
                  + """, ""cautiondeposit"": """ + JsonText(cautiondeposit) _
                  + """, ""pstudycentre"": """ + JsonText(pstudycentre) _
                  + """, ""cstudycentre"": """ + JsonText(cstudycentre) _
                  + """, ""pprogram"": """ + JsonText(pprogram) _
                  + """, ""cprogram"": """ + JsonText(cprogram) _
                  + """, ""Commencedate"": """ + JsonText(Commencedate) _
                  + """, ""transdate"": """ + JsonText(transdate) _
                  + """, ""admissionbatch"": """ + JsonText(admissionbatch) _
                  + """, ""Remarks"": """ + JsonText(Remarks) _
                  + """ }]"
            request.AddParameter("application/json", bodyMsg, ParameterType.RequestBody)
            ' This setting is process-wide and must be in place before Execute so the connection
            ' uses TLS 1.2.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            Dim response As IRestResponse = client.Execute(request)
            json_Msg = response.Content.ToString

            ' Removing every square bracket turns a one-element array reply such as
            ' [{"status":"x","message":"y"}] into a single object that parses as a dictionary;
            ' brackets inside values are removed as well.
            objResponse = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json_Msg.Replace("[", "").Replace("]", ""))

            ' A reply without "status" or "message" is not lost: both columns then get the whole
            ' reply text.
            Try
                Response_Status = objResponse.Item("status").ToString()
                Response_Message = objResponse.Item("message").ToString()

            Catch ex As Exception
                Response_Status = json_Msg.ToString
                Response_Message = json_Msg.ToString
            End Try

            cn = New System.Data.SqlClient.SqlConnection(constring)
            cmd = New System.Data.SqlClient.SqlCommand("sp_Insert_SalesForce_EnrollmentSync_API_Response", cn)
            cmd.CommandType = CommandType.StoredProcedure
            ' "Insert" selects the logging branch of the procedure that EnrollmentAPI calls to
            ' read pending rows.
            cmd.Parameters.AddWithValue("@Option", "Insert")
            cmd.Parameters.AddWithValue("@APIName", "Sovereign -> EnrollmentSync")
            cmd.Parameters.AddWithValue("@Registrationid", Registrationid)
            cmd.Parameters.AddWithValue("@EnrollmentNo", EnrollmentNo)
            cmd.Parameters.AddWithValue("@sid", sid)
            cmd.Parameters.AddWithValue("@feeplancode", feeplancode)
            cmd.Parameters.AddWithValue("@EnrollmentDate", enrollmentdate)
            cmd.Parameters.AddWithValue("@enrolledby", enrolledby)
            cmd.Parameters.AddWithValue("@cautiondeposit", cautiondeposit)
            cmd.Parameters.AddWithValue("@pstudycentre", pstudycentre)
            cmd.Parameters.AddWithValue("@cstudycentre", cstudycentre)
            cmd.Parameters.AddWithValue("@pprogram", pprogram)
            cmd.Parameters.AddWithValue("@cprogram", cprogram)
            cmd.Parameters.AddWithValue("@commencedate", Commencedate)
            cmd.Parameters.AddWithValue("@transdate", transdate)
            cmd.Parameters.AddWithValue("@admissionbatch", admissionbatch)
            cmd.Parameters.AddWithValue("@Remarks", Remarks)
            cmd.Parameters.AddWithValue("@InsertedVia", InsertedVia)
            cmd.Parameters.AddWithValue("@Response_Status", Response_Status)
            cmd.Parameters.AddWithValue("@Response_Message", Response_Message)
            ' The request body is stored next to the reply so each logged row shows what was sent.
            cmd.Parameters.AddWithValue("@bodyMsg", bodyMsg)

            ' Errors while saving the log row are caught and not passed on; the connection is
            ' closed in Finally either way.
            Try
                cn.Open()
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            Finally
                cn.Close()
                cn.Dispose()
            End Try

        Catch ex As Exception

        Finally
            request = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Escapes a value for use between quotes in hand-built JSON. JsonConvert.ToString returns a
    ''' quoted, escaped literal, and the Substring strips its outer quotes. Example: the text He
    ''' said "hi" becomes He said \"hi\". Nothing becomes an empty string through Convert.ToString.
    ''' </summary>
    Friend Shared Function JsonText(value As Object) As String
        Dim quoted As String = JsonConvert.ToString(Convert.ToString(value))
        Return quoted.Substring(1, quoted.Length - 2)
    End Function

    ''' <summary>
    ''' Gets a CRM access token using the client-credentials grant carried in the query string, with
    ''' an empty JSON body. Returns "" on any failure, because the result starts empty and the Catch
    ''' leaves it unchanged.
    ''' </summary>
    Private Function getAuthTokenSalesForce() As String
        Dim responseResult As String
        Dim json_msg As String
        Dim json_data As Object

        Dim client As New RestClient("https://crm-instance.example/services/oauth2/token?grant_type=client_credentials&client_id=YOUR_CLIENT_ID&client_secret=YOUR_CLIENT_SECRET")
        Dim request As New RestRequest(Method.POST)
        responseResult = ""
        Try

            client.Timeout = -1
            request.Method = Method.POST
            request.RequestFormat = DataFormat.Json
            request.AddHeader("Content-Type", "application/json")
            request.AddHeader("Cookie", "BrowserId=YOUR_BROWSER_ID")
            request.AddHeader("CookieConsentPolicy", "0:1")
            request.AddHeader("LSKey-c$CookieConsentPolicy", "0:1")
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            request.AddParameter("application/json", "", ParameterType.RequestBody)
            Dim response As IRestResponse = client.Execute(request)
            json_msg = response.Content.ToString
            json_data = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json_msg)
            ' Only access_token is read from the reply; other fields are ignored.
            responseResult = json_data.Item("access_token").ToString()
        Catch ex As Exception

        Finally
            request = Nothing
        End Try
        Return responseResult
    End Function


    ''' <summary>
    ''' Posts the institute id and API key and returns the token from data.token with any curly
    ''' braces removed. On failure it shows the exception message in a message box and returns
    ''' Nothing, because the result variable is never assigned.
    ''' </summary>
    Public Function getAuthToken() As String

        Dim resp_strPost As String
        Dim token As String
        Dim json_msg As String
        Dim json_data As Dictionary(Of String, Object)

        Try
            Dim client As New RestClient("https://exam-portal.example/organization/generate-auth")

            Dim request As New RestRequest(Method.POST)
            request.AddHeader("Content-Type", "application/json")
            request.AddParameter("application/json", "{""instituteId"": ""YOUR_INSTITUTE_ID"",""apiKey"": ""YOUR_API_KEY""}", ParameterType.RequestBody)


            Dim response As IRestResponse = client.Execute(request)
            json_msg = response.Content.ToString

            json_data = JsonConvert.DeserializeObject(Of Dictionary(Of String, Object))(json_msg)


            Dim AuthTokenAPIData As Object = json_data("data")
            ' The nested "data" object is indexed late-bound; a reply without "data" or "token"
            ' throws and reaches the message box.
            token = AuthTokenAPIData("token").ToString().Replace("{", "").Replace("}", "")
            resp_strPost = token

        Catch ex As Exception
            MsgBox("Ex:" + ex.Message)

        End Try
        Return resp_strPost
    End Function
End Class
