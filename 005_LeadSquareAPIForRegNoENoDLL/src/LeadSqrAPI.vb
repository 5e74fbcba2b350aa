' Sends a student's enrollment or registration details as a lead to a REST lead-capture endpoint
' and records each attempt in SQL Server. LeadSqrENo and LeadSqrRegNo each build a JSON array of
' Attribute/Value pairs from their arguments, passing every value through JsonText. Each posts the
' array with RestSharp and turns the reply into a status code. Both then hand the record key and
' the outcome text, held in the shared SentRemarks field, to SaveLeadSquareRegEno, which calls a
' stored procedure. Because SentRemarks and InsertedVia are instance fields, overlapping calls on
' one instance would overwrite each other's remarks.
Imports RestSharp
Imports System.Data.SqlClient
Imports System.Text

Public Class LeadSqrAPI

    ''' <summary>
    ''' Outcome text for the current call: the raw response body, or an error message prefixed
    ''' "Exec:" or "Exc:". It is cleared at the start of each send and read when the log row is
    ''' written.
    ''' </summary>
    Dim SentRemarks As String
    ''' <summary>
    ''' SaveLeadSquareRegEno opens a fresh connection from this string for every log row.
    ''' </summary>
    Dim Conn As String = "Server=solrenor165.database.example,1433;DataBase=solrenor_azure;UID=<user-id>;PWD=<password>"
    Dim sqlCon As New SqlConnection
    Dim sqlCom As New SqlCommand
    Dim dt As New DataTable
    Dim dr As SqlDataReader

    Dim sqlCon1 As New SqlConnection
    Dim sqlCom1 As New SqlCommand
    Dim dt1 As New DataTable
    Dim dr1 As SqlDataReader
    Dim ReturnVal As String
    ''' <summary>
    ''' Label stored with each log row. It stays empty until the first send fills it with a default,
    ''' then keeps that value for the life of the instance.
    ''' </summary>
    Dim InsertedVia As String = ""
    ''' <summary>
    ''' Posts enrollment details for one student and returns "1" when the reply body contains
    ''' "Success", "2" for any other reply, or "NA" if an exception is thrown before the reply is
    ''' classified. Parameters are untyped, so a DBNull argument makes CStr in JsonText throw; that
    ''' ends as an "Exc:" remark and "NA".
    ''' </summary>
    Public Function LeadSqrENo(ByVal ENo, ByVal RegNo, ByVal SID, ByVal FPCode, ByVal EnrDate, ByVal EnroledCentCode, ByVal StudyCentre, ByVal EnroledPgm, ByVal StudyPgm, ByVal CommencedOn, ByVal InductionOn, ByVal AdminBatch, ByVal SName, ByVal FName, ByVal MName, ByVal FMob, ByVal FMail, ByVal DOB, ByVal Gender, ByVal AddL1, ByVal AddL2, ByVal City) As String

        Dim body, response As String

        ' Shadows the class field of the same name and stays "NA" when the Try block exits through
        ' the Catch.
        Dim ReturnVal As String = "NA"
        Dim ld = New RestClient("https://api.leadsquared.com/v2/LeadManagement.svc/Lead.Capture?accessKey=<access-key>&secretKey=<secret-key>")
        Dim LeadSqr = New RestRequest(Method.POST)

        Try
            SentRemarks = ""

            LeadSqr.Method = Method.POST
            LeadSqr.RequestFormat = DataFormat.Json
            LeadSqr.AddHeader("Content-Type", "application/json")

            ' Each value is escaped by JsonText and spliced between quotes, so every attribute is
            ' sent as a JSON string; for example, a name containing a quote arrives as \" inside
            ' the value.
            body = "[{""Attribute"": ""mx_Enrollment_Number"", ""Value"": """ + JsonText(ENo) _
                 + """},{""Attribute"": ""mx_Registration_Number "", ""Value"": """ + JsonText(RegNo) _
                + """},{""Attribute"": ""mx_Student_ID"", ""Value"": """ + JsonText(SID) _
                + """},{""Attribute"": ""mx_Fee_Plan_Code"", ""Value"": """ + JsonText(FPCode) _
                + """},{""Attribute"": ""mx_Enrollment_Date"", ""Value"": """ + JsonText(EnrDate) _
                + """},{""Attribute"": ""mx_Enrolled_At"", ""Value"": """ + JsonText(EnroledCentCode) _
                 + """},{""Attribute"": ""mx_Studying_At"", ""Value"": """ + JsonText(StudyCentre) _
                 + """},{""Attribute"": ""mx_Enrolled_Prg"", ""Value"": """ + JsonText(EnroledPgm) _
                 + """},{""Attribute"": ""mx_Study_Prg"", ""Value"": """ + JsonText(StudyPgm) _
                 + """},{""Attribute"": ""mx_Commencement"", ""Value"": """ + JsonText(CommencedOn) _
                 + """},{""Attribute"": ""mx_Induction"", ""Value"": """ + JsonText(InductionOn) _
                 + """},{""Attribute"": ""mx_Admission_Batch"", ""Value"": """ + JsonText(AdminBatch) _
                 + """},{""Attribute"": ""mx_Candidate_Name"", ""Value"": """ + JsonText(SName) _
                 + """},{""Attribute"": ""mx_Father_Name"", ""Value"": """ + JsonText(FName) _
                 + """},{""Attribute"": ""mx_Mother_Name"", ""Value"": """ + JsonText(MName) _
                 + """},{""Attribute"": ""Mobile"", ""Value"": """ + JsonText(FMob) _
                 + """},{""Attribute"": ""EmailAddress"", ""Value"": """ + JsonText(FMail) _
                 + """},{""Attribute"": ""mx_DOB"", ""Value"": """ + JsonText(DOB) _
                 + """},{""Attribute"": ""mx_Gender"", ""Value"": """ + JsonText(Gender) _
                 + """},{""Attribute"": ""mx_Street1"", ""Value"": """ + JsonText(AddL1) _
                 + """},{""Attribute"": ""mx_Street2"", ""Value"": """ + JsonText(AddL2) _
                 + """},{""Attribute"": ""mx_City"", ""Value"": """ + JsonText(City) _
                 + """}]"

            LeadSqr.AddParameter("application/json", body, ParameterType.RequestBody)
            Dim result As IRestResponse = ld.Execute(LeadSqr)
            response = result.Content.ToString
            SentRemarks = result.Content.ToString
            ' An empty body is replaced by the client's error message, tagged "Exec:" to tell it
            ' apart from exceptions caught below.
            If String.IsNullOrEmpty(SentRemarks) Then
                SentRemarks = "Exec:" + result.ErrorMessage.ToString
            End If

            ' Ordinal, case-sensitive substring test on the whole body, so a reply containing only
            ' lower-case "success" counts as "2".
            If response.Contains("Success") Then
                ReturnVal = "1"
            Else
                ReturnVal = "2"
            End If

        Catch ex As Exception
            ' ReturnVal keeps "NA" here, and the message is still logged because logging sits
            ' after the Try.
            SentRemarks = "Exc:" + ex.Message.ToString
        Finally
            LeadSqr = Nothing
        End Try

        If String.IsNullOrEmpty(InsertedVia) Then
            InsertedVia = "DLL sp_Insert_LeadSquareRegEno"
        End If

        ' Runs on every path, success or failure, keyed by the enrollment number.
        SaveLeadSquareRegEno(ENo, SentRemarks, InsertedVia)

        Return ReturnVal

    End Function
    ''' <summary>
    ''' Same request, classify and log sequence as LeadSqrENo, for registration-stage details with a
    ''' different attribute set that includes parent contacts. The log row is keyed by RegNo.
    ''' </summary>
    Public Function LeadSqrRegNo(ByVal RegNo, ByVal CentCode, ByVal cls, ByVal PgmCode, ByVal StEmail, ByVal StMob, ByVal FirstName, ByVal FName, ByVal MName, ByVal DOB, ByVal Gender, ByVal SID, ByVal SchName, ByVal Remarks, ByVal AddL1, ByVal AddL2, ByVal City, ByVal FMob, ByVal MMob, ByVal FMail, ByVal MMail) As String

        Dim body, response As String

        Dim ReturnVal As String = "NA"

        Dim ld = New RestClient("https://api.leadsquared.com/v2/LeadManagement.svc/Lead.Capture?accessKey=<access-key>&secretKey=<secret-key>")
        Dim LeadSqr = New RestRequest(Method.POST)

        Try
            SentRemarks = ""

            LeadSqr.Method = Method.POST
            LeadSqr.RequestFormat = DataFormat.Json
            LeadSqr.AddHeader("Content-Type", "application/json")

            body = "[{""Attribute"": ""mx_Registration_Number"", ""Value"": """ + JsonText(RegNo) _
                 + """},{""Attribute"": ""mx_CentreOpt "", ""Value"": """ + JsonText(CentCode) _
                + """},{""Attribute"": ""mx_CLASS_STUDYING_IN"", ""Value"": """ + JsonText(cls) _
                + """},{""Attribute"": ""mx_Program"", ""Value"": """ + JsonText(PgmCode) _
                + """},{""Attribute"": ""EmailAddress"", ""Value"": """ + JsonText(StEmail) _
                + """},{""Attribute"": ""Mobile"", ""Value"": """ + JsonText(StMob) _
                + """},{""Attribute"": ""FirstName"", ""Value"": """ + JsonText(FirstName) _
                 + """},{""Attribute"": ""mx_Father_Name"", ""Value"": """ + JsonText(FName) _
                 + """},{""Attribute"": ""mx_Mother_Name"", ""Value"": """ + JsonText(MName) _
                 + """},{""Attribute"": ""mx_DOB"", ""Value"": """ + JsonText(DOB) _
                 + """},{""Attribute"": ""mx_Gender"", ""Value"": """ + JsonText(Gender) _
                 + """},{""Attribute"": ""mx_Student_ID"", ""Value"": """ + JsonText(SID) _
                 + """},{""Attribute"": ""mx_School_Name"", ""Value"": """ + JsonText(SchName) _
                 + """},{""Attribute"": ""mx_Remarks"", ""Value"": """ + JsonText(Remarks) _
                 + """},{""Attribute"": ""mx_Street1"", ""Value"": """ + JsonText(AddL1) _
                 + """},{""Attribute"": ""mx_Street2"", ""Value"": """ + JsonText(AddL2) _
                 + """},{""Attribute"": ""mx_City"", ""Value"": """ + JsonText(City) _
                 + """},{""Attribute"": ""mx_Father_Mobile_No"", ""Value"": """ + JsonText(FMob) _
                 + """},{""Attribute"": ""mx_Mother_Mobile_Number"", ""Value"": """ + JsonText(MMob) _
                 + """},{""Attribute"": ""mx_Father_Email_ID"", ""Value"": """ + JsonText(FMail) _
                 + """},{""Attribute"": ""mx_Mother_Email_ID"", ""Value"": """ + JsonText(MMail) _
                 + """}]"

            LeadSqr.AddParameter("application/json", body, ParameterType.RequestBody)
            Dim result As IRestResponse = ld.Execute(LeadSqr)
            response = result.Content.ToString
            SentRemarks = result.Content.ToString
            If String.IsNullOrEmpty(SentRemarks) Then
                SentRemarks = "Exec:" + result.ErrorMessage.ToString
            End If

            If response.Contains("Success") Then
                ReturnVal = "1"
            Else
                ReturnVal = "2"
            End If

        Catch ex As Exception
            SentRemarks = "Exc:" + ex.Message.ToString
        Finally
            LeadSqr = Nothing
        End Try

        If String.IsNullOrEmpty(InsertedVia) Then
            InsertedVia = "DLL sp_Insert_LeadSquareRegEno"
        End If

        SaveLeadSquareRegEno(RegNo, SentRemarks, InsertedVia)

        Return ReturnVal

    End Function
    Private Shared Function JsonText(ByVal value As Object) As String
        Dim text As String = CStr(value)
        ' Null or empty input yields an empty string, so a missing value is sent as "".
        If String.IsNullOrEmpty(text) Then Return ""
        Dim sb As New StringBuilder(text.Length)
        For Each c As Char In text
            Select Case c
                Case """"c
                    sb.Append("\""")
                Case "\"c
                    sb.Append("\\")
                Case Else
                    If AscW(c) < &H20 Then
                        sb.Append("\u").Append(AscW(c).ToString("x4"))
                    Else
                        sb.Append(c)
                    End If
            End Select
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Writes one log row per send through a stored procedure, using a new connection each time.
    ''' Any database error is swallowed, so logging cannot change the value the caller gets back.
    ''' </summary>
    Private Sub SaveLeadSquareRegEno(ByVal RegNo_Or_ENo, ByVal SentRemarks, ByVal InsertedVia)

        sqlCon = New SqlConnection(Conn)
        sqlCom = New SqlCommand("sp_Insert_LeadSquareRegEno", sqlCon)
        sqlCom.CommandType = CommandType.StoredProcedure
        ' AddWithValue infers each SQL parameter type from the runtime value, since the arguments
        ' are untyped.
        sqlCom.Parameters.AddWithValue("@RegNo_Or_ENo", RegNo_Or_ENo)
        sqlCom.Parameters.AddWithValue("@LeadSqr_Response", SentRemarks)
        sqlCom.Parameters.AddWithValue("@InsertedVia", InsertedVia)

        Try
            sqlCon.Open()
            sqlCom.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            ' Close and both Dispose calls run whether or not Open succeeded; closing a connection
            ' that never opened does nothing.
            sqlCon.Close()
            sqlCon.Dispose()
            sqlCom.Dispose()
        End Try

    End Sub
End Class
