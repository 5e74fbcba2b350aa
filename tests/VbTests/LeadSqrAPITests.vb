Imports Xunit

' Part 005 against the web stand-in's CRM and the SQL Server stand-in (the log).
Public Class LeadSqrAPITests
    ''' <summary>
    ''' xUnit creates a new class instance for each test, so each test gets its own API object.
    ''' </summary>
    Private ReadOnly api As New LeadSquareAPI_For_RegNo_ENo_DLL.LeadSqrAPI()

    ' The CRM replies logged for a registration or enrolment number.
    Private Shared Function Logged(no As String) As String
        Using con As New SqlClient.SqlConnection("Server=solrenor165.database.example,1433;DataBase=solrenor_azure;UID=sa;PWD=x")
            Dim cmd As New SqlClient.SqlCommand("SELECT LeadSqr_Response FROM LeadSquareRegEno WHERE RegNo_Or_ENo = @no", con)
            cmd.Parameters.AddWithValue("@no", no)
            con.Open()
            ' ExecuteScalar reads only the first column of the first row, so with several log rows
            ' for one number only one is checked.
            Return CStr(cmd.ExecuteScalar())
        End Using
    End Function

    <Fact>
    Public Sub AnEnrolmentTheCrmAcceptsReturnsOneAndIsLogged()
        ' "E" followed by 10 random hex digits, unique on each run, so Logged and Recorded find
        ' only this test's rows.
        Dim eno = "E" & Guid.NewGuid().ToString("N").Substring(0, 10)
        ' The student's name contains double quotes, so the request the CRM receives must carry
        ' them inside its JSON values.
        Assert.Equal("1", api.LeadSqrENo(eno, "R2501", "S77", "FP1", "2025-06-02", "DL01", "DL01", "JEE-2Y", "JEE-2Y", "2025-06-02", "2025-06-01", "B1",
                                          "Asha ""A"" Rao", "Ravi Rao", "Meena Rao", "9876543210", eno & "@mail.example", "2008-01-01", "F", "1 Main Rd", "", "Delhi"))
        ' The recorded request has its quotes escaped as \", and replacing \" with " lets the
        ' expected attribute text match it.
        Assert.Contains("""Attribute"": ""mx_Enrollment_Number"", ""Value"": """ & eno, SendSMSTransactionalTests.Recorded(eno).Replace("\""", """"))
        Assert.Contains("""Status"":""Success""", Logged(eno))
    End Sub

    <Fact>
    Public Sub ARegistrationTheCrmAcceptsReturnsOneAndIsLogged()
        Dim regNo = "R" & Guid.NewGuid().ToString("N").Substring(0, 10)
        Assert.Equal("1", api.LeadSqrRegNo(regNo, "DL01", "10", "JEE-2Y", regNo & "@mail.example", "9876543211", "Kiran", "Ravi", "Meena", "2009-02-02", "M",
                                            "S78", "City School", "", "1 Main Rd", "", "Delhi", "9876543212", "9876543213", "", ""))
        Assert.Contains("""Status"":""Success""", Logged(regNo))
    End Sub

    <Fact>
    Public Sub ALeadWithoutEmailOrMobileIsRefusedWithTwoAndIsLogged()
        Dim regNo = "R" & Guid.NewGuid().ToString("N").Substring(0, 10)
        ' Both the email and the mobile number are empty here, and so are the two other phone
        ' fields.
        Assert.Equal("2", api.LeadSqrRegNo(regNo, "DL01", "10", "JEE-2Y", "", "", "Kiran", "Ravi", "Meena", "2009-02-02", "M",
                                            "S78", "City School", "", "1 Main Rd", "", "Delhi", "", "", "", ""))
        ' The log entry holds the CRM's error reply and not a success status.
        Assert.Contains("MXInvalidInputException", Logged(regNo))
    End Sub
End Class
