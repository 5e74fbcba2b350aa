' Part 004's registration jobs through the forms' own handlers, against the SQL Server stand-in
' (stubs/SqlServer/schema/004_registration.sql and its procs) and the web stand-in (the CRM push,
' the SMS of part 006). Opens forms: needs a display. Message and input boxes are answered by
' Dialogs (MiveZaProgram.vb), which records their text.
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' xUnit builds a new instance for each test, so each test starts with its own sign-in and its own
''' Dialogs.
''' </summary>
Public Class RegistrationJobsTests
    Implements IDisposable
    ''' <summary>
    ''' Shown lists each box's text in the order the forms raise them, and Input is what the next
    ''' input box answers. The tests compare whole arrays, so one extra or missing box fails them.
    ''' </summary>
    Private ReadOnly Box As New Dialogs()

    Public Sub New()
        ' A failed sign-in throws with every recorded box text joined by bars, so the reason shows
        ' in the failure. The clear that follows keeps the sign-in's own boxes out of each test's
        ' arrays.
        If SignIn("12001", "ravi123") Is Nothing Then Throw New Exception("no Home: " & String.Join(" | ", Box.Shown))
        Box.Shown.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub

    ' A new candidate's Aadhaar number: 11 digits of the clock and its Verhoeff check digit.
    Private Shared Function NewAadhaar() As String
        ' The leading 2 and ten clock digits, from day down to hundredths of a second, make 11
        ' digits. The appended Verhoeff digit gives the 12 that the validator accepts, and calls a
        ' hundredth of a second apart get different numbers.
        Dim n = "2" & Now.ToString("ddHHmmssff")
        Return n & CStr(CallGlob("generateVerhoeff", n))
    End Function

    ' Registration > New, Fresh: GO, the profile of a new candidate, ready for Generate SID.
    Private Shared Function FreshProfile(dob As Date, aadhaar As String) As Form
        ' Sets the form up in the order a user would: GO with Fresh first, then the profile, and
        ' the school fetch last. The form is returned open, so the caller must close it.
        Dim f = MyForm("RegNrlT")
        f.Show()
        Ctl(f, "optFresh").Checked = True
        Handler(f, "btnGo_Click")
        Ctl(f, "optNoPreOTP").Checked = True
        Ctl(f, "txtPrefMob").Text = "9822233344"
        Ctl(f, "cmbPrefMob").Text = "Candidate"
        Ctl(f, "txtDOB").Text = dob.ToString("ddMMyyyy")
        Ctl(f, "cmbGender").Text = "Female"
        Ctl(f, "cmbCategory").Text = "OBC"
        Ctl(f, "txtFN").Text = "ISHA NAIR"
        Ctl(f, "txtFFN").Text = "MOHAN"
        Ctl(f, "txtMFN").Text = "GITA"
        Ctl(f, "cmbCountry").Text = "India"
        Ctl(f, "cmbstate").Text = "Delhi::DL"
        Ctl(f, "txtAddL1").Text = "5 Lodhi Road"
        Ctl(f, "txtAddL2").Text = "Block C"
        Ctl(f, "txtCity").Text = "New Delhi"
        Ctl(f, "txtPIN").Text = "110003"
        Ctl(f, "txtAadhaar").Text = aadhaar
        Ctl(f, "txtSchCity").Text = "Mumbai"
        Handler(f, "btnFetchSchool_Click")
        Return f
    End Function

    <Xunit.Fact>
    Public Sub VerhoeffChecksTheAadhaarNumber()
        ' The Verhoeff check digit of these first 11 digits is 6. So the number ending in 6
        ' passes, and the same number ending in 7 fails.
        Xunit.Assert.True(CBool(CallGlob("validateAdhaar", "499118665246")))
        Xunit.Assert.False(CBool(CallGlob("validateAdhaar", "499118665247")))
        Xunit.Assert.Equal("6", CallGlob("generateVerhoeff", "49911866524"))
    End Sub

    <Xunit.Fact>
    Public Sub FreshRegistrationGetsSidRegIdRegNoCrmPushAndHallTicket()
        Dim f = FreshProfile(Today.AddYears(-14), NewAadhaar())
        Xunit.Assert.Equal("SCH2001", Ctl(f, "txtSchID").Text)
        Handler(f, "btnSID_Click")
        Dim sid As String = Ctl(f, "txtSID").Text
        Xunit.Assert.Equal(7, sid.Length)
        ' Generating the SID splits the full name at its last word. The first-name box keeps the
        ' trailing space, and the surname moves to its own box.
        Xunit.Assert.Equal("ISHA ", Ctl(f, "txtFN").Text)
        Xunit.Assert.Equal("NAIR", Ctl(f, "txtLN").Text)

        Ctl(f, "txtSC").Text = "12"
        Ctl(f, "txtCls").Text = "10"
        Ctl(f, "txtPrg").Text = "2001"
        Ctl(f, "txtTC").Text = "5001"
        Ctl(f, "txtTD").Text = Today.AddDays(12).ToString("ddMMyyyy")
        ' The lost-focus handler is called directly, since setting Text in code moves no focus.
        ' The assert shows Generate RegID enabled after it runs.
        Handler(f, "txtTD_LostFocus")
        Xunit.Assert.True(Ctl(f, "btnRID").Enabled)
        Handler(f, "btnRID_Click")
        ' The fee of 300 is filled in for programme 2001 at test centre 5001. The payment-link
        ' seed below stores the same figure for that pair.
        Xunit.Assert.Equal("300", Ctl(f, "txtTF").Text)
        Ctl(f, "optCash").Checked = True
        ' Double quotes go into the address just before the registration number is made. The save
        ' and the CRM push must carry them through for the asserts below to pass.
        Ctl(f, "txtAddL2").Text = "Block ""C"""
        Handler(f, "btnRNo_Click")
        Dim regno As String = Ctl(f, "txtRegNo").Text
        ' The first 16 characters are the programme 2001, then 01, the test centre 5001 and the
        ' test date as ddMMyy. The length of 20 leaves four more characters after them.
        Xunit.Assert.Equal("2001015001" & Today.AddDays(12).ToString("ddMMyy"), regno.Substring(0, 16))
        Xunit.Assert.Equal(20, regno.Length)
        Xunit.Assert.False(Ctl(f, "btnGo").Enabled)
        Dim crm = Sql("SELECT TestMode, Response_Status FROM SalesForce_API_Response WHERE RegistrationId = '" & regno & "'")
        Xunit.Assert.Equal("Online", crm.Rows(0)(0))
        Xunit.Assert.Equal("Success", crm.Rows(0)(1))

        Handler(f, "btnPrint_Click")
        Xunit.Assert.Equal("ISHA NAIR", Sql("SELECT StudentName FROM ht_registration WHERE RegNo = '" & regno & "'").Rows(0)(0))
        Handler(f, "btnEMail_Click")
        ' Shown holds every box since the constructor's clear, so the whole run raised just these
        ' three. No e-mail address was ever typed, which gives the last one.
        Xunit.Assert.Equal({"Successfully Updated", "Can not find HallTicket Module.", "Invalid EMail ID. Unable to send EMail. "}, Box.Shown.ToArray())
        f.Close()
    End Sub

    ' A DD whose instrument date is no date is refused by checkinputs before the registration number.
    <Xunit.Fact>
    Public Sub GenerateRegNoRefusesADDWithAnInvalidInstrumentDate()
        Dim f = FreshProfile(Today.AddYears(-14), NewAadhaar())
        Handler(f, "btnSID_Click")
        Ctl(f, "txtSC").Text = "12"
        Ctl(f, "txtCls").Text = "10"
        Ctl(f, "txtPrg").Text = "2001"
        Ctl(f, "txtTC").Text = "5001"
        Ctl(f, "txtTD").Text = Today.AddDays(12).ToString("ddMMyyyy")
        Handler(f, "txtTD_LostFocus")
        Handler(f, "btnRID_Click")
        Ctl(f, "optDD").Checked = True
        Ctl(f, "txtInsNo").Text = "445566"
        ' Day 31 of month 02 does not exist, so this date fails while the other DD fields are
        ' valid. Shown is cleared just before the click so only the refusal is compared.
        Ctl(f, "txtInsDate").Text = "31022026"
        CType(Ctl(f, "cmbBank"), ComboBox).SelectedIndex = 0
        Box.Shown.Clear()
        Handler(f, "btnRNo_Click")
        Xunit.Assert.Equal({"Error in instrument date"}, Box.Shown.ToArray())
        Xunit.Assert.Equal("", Ctl(f, "txtRegNo").Text)
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub GenerateSidRefusesAnUnderAgeBirthDateAndABadAadhaar()
        ' The birth date starts one day short of nine years and is refused. Set to exactly nine
        ' years, the second click raises only the Aadhaar refusal.
        Dim f = FreshProfile(Today.AddYears(-9).AddDays(1), NewAadhaar())
        Handler(f, "btnSID_Click")
        Ctl(f, "txtDOB").Text = Today.AddYears(-9).ToString("ddMMyyyy")
        Dim a = NewAadhaar()
        ' Adding one to the check digit modulo 10 (7 becomes 8, 9 becomes 0) changes a single
        ' digit, which the Verhoeff check always catches.
        Ctl(f, "txtAadhaar").Text = a.Substring(0, 11) & ((CInt(a.Substring(11)) + 1) Mod 10).ToString
        Handler(f, "btnSID_Click")
        Xunit.Assert.Equal({"Invalid date of birth", "Invalid Adhaar Number."}, Box.Shown.ToArray())
        Xunit.Assert.Equal("", Ctl(f, "txtSID").Text)
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub LookupByRegistrationNumberFillsTheProfile()
        Dim f = MyForm("RegNrlT")
        f.Show()
        Ctl(f, "optRNo").Checked = True
        Ctl(f, "txtStatus").Text = "3001011230107250001"
        Handler(f, "btnGo_Click")
        Xunit.Assert.Equal("ARJUN MEHTA", Ctl(f, "txtFN").Text)
        Xunit.Assert.Equal("2100001", Ctl(f, "txtSID").Text)
        Xunit.Assert.Equal("12042010", Ctl(f, "txtDOB").Text)
        Xunit.Assert.Equal("SCH1001", Ctl(f, "txtSchID").Text)
        Ctl(f, "txtStatus").Text = "3001011230107259999"
        Handler(f, "btnGo_Click")
        Xunit.Assert.Equal({"INVALID Registration number 3001011230107259999"}, Box.Shown.ToArray())
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub PaymentLinkRegistrationIsGeneratedAndItsSmsResent()
        ' The RegID adds five digits of minutes, seconds and tenths: at 12 minutes 34.5 seconds it
        ' is 612345, and rid + 1 is the second row. Reruns are then unlikely to reuse either ID.
        Dim rid = 600000 + CInt(Now.ToString("mmssf"))
        ' The first row is paid and has an order ID, while the second is pending with none, so one
        ' test reaches both branches of the form.
        Sql("INSERT INTO sr_registration (RegID, SID, TestDate, ProgramCode, StudyCentre, TestCentre, Class, RegCentre, TestFee) VALUES " &
            "(" & rid & ", 2100002, date('now', '+10 days'), '3001', '12', '123', '10', 'DL01', 500), (" & rid + 1 & ", 2100002, date('now', '+12 days'), '2001', '12', '5001', '10', 'DL01', 300);" &
            "INSERT INTO sr_paymentlink VALUES (" & rid & ", '9811100011', '500', 'Pay', 'DL01', date('now'), 'ORD" & rid & "', date('now'), 'PCN1', 'Paid')," &
            "(" & rid + 1 & ", '9811100011', '300', 'Dear NEHA - please pay', 'DL01', date('now'), NULL, NULL, NULL, 'Pending')")
        Dim f As New MiveZa.GenerateRegNoForPaymentLink()
        f.Show()
        Dim g As DataGridView = Ctl(f, "DataGridView1")
        ' The row is found by its second cell, which holds the RegID. The click handler is then
        ' invoked through reflection with column 0 and that row.
        Dim row = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = rid.ToString).Index
        f.GetType().GetMethod("DataGridView1_CellClick", Flags).Invoke(f, {g, New DataGridViewCellEventArgs(0, row)})
        Xunit.Assert.Equal("ORD" & rid, Ctl(f, "txtOrderID").Text)
        Handler(f, "cmdProceed_Click")
        Dim regno = CStr(Sql("SELECT RegNo FROM sr_registration WHERE RegID = " & rid).Rows(0)(0))
        ' The first box must name the same RegNo that sr_registration now stores for the paid row.
        Xunit.Assert.Equal("Registration number " & regno & " has been generated for the RegID " & rid, Box.Shown(0))

        row = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = (rid + 1).ToString).Index
        f.GetType().GetMethod("DataGridView1_CellClick", Flags).Invoke(f, {g, New DataGridViewCellEventArgs(0, row)})
        Xunit.Assert.True(Ctl(f, "cmdResendSMS").Enabled)
        Handler(f, "cmdResendSMS_Click")
        Xunit.Assert.Equal("SMS has been sent to 9811100011", Box.Shown(1))
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub OnSpotResultIsSavedOnlyForAnOnSpotNumberWithScoresUpTo90()
        Dim f As New MiveZa.OnSpotTestResult()
        f.Show()
        Ctl(f, "txtRegNo").Text = "3001011230107250001"
        Ctl(f, "txtMathsScore").Text = "70"
        Ctl(f, "txtMATScore").Text = "65"
        ' Four saves in turn. The first number is refused as not on-spot. The on-spot one is then
        ' refused with MAT 95 and with the letter C, both as out of range. MAT 65 finally saves,
        ' together with the Mathematics 70 typed at the start.
        Handler(f, "binsert_Click")
        Ctl(f, "txtRegNo").Text = "3001061230107250001"
        Ctl(f, "txtMATScore").Text = "95"
        Handler(f, "binsert_Click")
        Ctl(f, "txtMATScore").Text = "C"
        Handler(f, "binsert_Click")
        Ctl(f, "txtMATScore").Text = "65"
        Handler(f, "binsert_Click")
        Xunit.Assert.Equal({"The Registration Number is not an On Spot Registration. Enter only On Spot Registration Number.",
                            "Subject's Score should be in between 0 and 90", "Subject's Score should be in between 0 and 90",
                            "On spot test result saved for 3001061230107250001: Mathematics 70, MAT 65"}, Box.Shown.ToArray())
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub GenderUpdateChangesTheRegistrationsGender()
        Dim f As New MiveZa.GenderUpdate()
        f.Show()
        Ctl(f, "txtRegNo").Text = "3001061230107250001"
        Ctl(f, "cmbGender").Text = "Female"
        Handler(f, "cmdProceed_Click")
        ' The second click finds a mandatory field empty, so after a successful update the form no
        ' longer holds all its inputs.
        Handler(f, "cmdProceed_Click")
        Xunit.Assert.Equal({"Gender of 3001061230107250001 updated to Female", "All parameters are mandatory"}, Box.Shown.ToArray())
        Xunit.Assert.Equal("Female", Sql("SELECT Sex FROM sr_student WHERE SID = 2100001").Rows(0)(0))
        ' Puts the seeded gender back, so later runs and other tests read the seeded value.
        Sql("UPDATE sr_student SET Sex = 'Male' WHERE SID = 2100001")
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub ProvisionalENoCheckListIsSavedWithTheTickedDocuments()
        Dim f As New MiveZa.frmProvsionalEnoCheckList()
        f.Show()
        Ctl(f, "txtRegNo").Text = "3001011230107250001"
        Handler(f, "cmdSubmit_Click")
        Ctl(f, "chkENoForm").Checked = True
        Ctl(f, "chkPassphoto").Checked = True
        Handler(f, "cmdSubmit_Click")
        Xunit.Assert.Equal({"Please check Registration number / check atleast 2 options from the check list",
                            "Provisional ENo check list saved for 3001011230107250001"}, Box.Shown.ToArray())
        ' The newest row by Id is read, since earlier runs may have saved rows for the same
        ' number. Ticked items are stored as something other than NA, and the unticked Board as
        ' NA.
        Dim saved = Sql("SELECT EnrForm, PassportPhoto, Board FROM sr_provisional_checklist WHERE RegNo = '3001011230107250001' ORDER BY Id DESC LIMIT 1")
        Xunit.Assert.NotEqual("NA", saved.Rows(0)(0))
        Xunit.Assert.NotEqual("NA", saved.Rows(0)(1))
        Xunit.Assert.Equal("NA", saved.Rows(0)(2))
    End Sub

    <Xunit.Fact>
    Public Sub SeatingPlanIsSavedAndFinalised()
        ' Mod binds before +, so the date is 100 plus (mmss Mod 3000) days ahead. At 34 minutes 12
        ' seconds, 3412 Mod 3000 is 412, giving 512 days on, a date other rows are unlikely to
        ' share.
        Dim td = Today.AddDays(100 + CInt(Now.ToString("mmss")) Mod 3000).ToString("yyyy-MM-dd")
        For i = 1 To 3
            Sql("INSERT INTO sr_registration (SID, TestDate, ProgramCode, TestCentre, Class, RegCentre, TestFee, RegNo) VALUES " &
                "(2100002, '" & td & "', '3001', '123', '9', 'DL01', 500, 'SP" & td & i & "')")
        Next
        Dim f = MyForm("testschedule")
        f.Show()
        ' The combo takes the date as dd-MM-yyyy, rebuilt from the day, month and year slices of
        ' the yyyy-MM-dd text.
        Ctl(f, "cmbtdate").Text = td.Substring(8, 2) & "-" & td.Substring(5, 2) & "-" & td.Substring(0, 4)
        Ctl(f, "cmbtest").Text = "123:Mumbai Andheri Centre"
        Ctl(f, "cmbTestName").Text = "FET"
        Ctl(f, "sessions").Text = "1"
        Ctl(f, "availroom").Text = "2"
        Handler(f, "Button2_Click")
        f.GetType().GetMethod("loadstatusdg", Flags).Invoke(f, Nothing)
        Dim board As DataGridView = Ctl(f, "board")
        For Each r As Integer In {0, 1}
            board.Item(1, r).Value = 30
            board.Item(2, r).Value = (r + 1).ToString
        Next
        ' All three registrations go to the first row. The end-edit handler is invoked by hand
        ' because setting Value in code raises no CellEndEdit.
        board.Item(7, 0).Value = 3
        board.CurrentCell = board.Item(7, 0)
        f.GetType().GetMethod("board_CellEndEdit", Flags).Invoke(f, {board, New DataGridViewCellEventArgs(7, 0)})
        Handler(f, "Button4_Click")
        Xunit.Assert.Equal({"Finalised."}, Box.Shown.ToArray())
        Dim seats = Sql("SELECT roomname, seatno FROM seat_allocation WHERE testcentre = '123' AND testdate = '" & td & "' ORDER BY seatno")
        Xunit.Assert.Equal(3, seats.Rows.Count)
        Xunit.Assert.Equal("Room 1", seats.Rows(2)(0))
        Xunit.Assert.Equal(3L, CLng(seats.Rows(2)(1)))

        ' Over the registered count: the cell turns red and the save refuses.
        board.Item(7, 1).Value = 2
        board.CurrentCell = board.Item(7, 1)
        ' Two more on the second row make five against three registered, so the save refuses and
        ' names the class.
        f.GetType().GetMethod("board_CellEndEdit", Flags).Invoke(f, {board, New DataGridViewCellEventArgs(7, 1)})
        Handler(f, "btnsave_Click")
        Xunit.Assert.Equal("Error in count of class 9", Box.Shown.Last())
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub EnrollmentEditOpensAKnownEnrolmentOfTheUsersCentresOnly()
        Dim home = Application.OpenForms.OfType(Of MiveZa.Home)().Single()
        ' Centre DL is part of the user's DL01 but not one of the user's centres.
        Sql("INSERT INTO enr_registration (regno, centre, program, status, eno) VALUES ('25092', 'DL', 'JEE2Y', 'Enrolled', '1250000000092')")
        ' Each number answers the Edit prompt in turn, so the prompt title shows four times. The
        ' first number is refused as invalid and the next two as not editable. The last one opens
        ' the edit form and sets current_regno.
        For Each eno In {"2021DL01", "1250000000090", "1250000000092", "1250000000091"}
            Box.Input = eno
            home.GetType().GetMethod("EditToolStripMenuItem_Click", Flags).Invoke(home, {home, EventArgs.Empty})
        Next
        Xunit.Assert.Equal({"Enrollment Edit", "Invalid Enrollment Number", "Enrollment Edit",
                            "Sorry You can't edit this enrollment number.", "Enrollment Edit",
                            "Sorry You can't edit this enrollment number.", "Enrollment Edit"}, Box.Shown.ToArray())
        Xunit.Assert.Equal("Enrollment - Edit - 1250000000091", CType(Ctl(MyForm("Eform1"), "ltitle"), Label).Text)
        Xunit.Assert.Equal("25091", Glob("current_regno"))
    End Sub

    <Xunit.Fact>
    Public Sub EMailSearchAfterAMobileSearchTakesAFullAddress()
        Dim f = MyForm("RegNrlT")
        f.Show()
        Dim st As TextBox = Ctl(f, "txtStatus")
        Dim keyDown = f.GetType().GetMethod("txtStatus_KeyDown", Flags)
        Ctl(f, "optMobile").Checked = True
        ' With Mobile chosen, a key press limits the box to 10 characters. With E-mail chosen, the
        ' next key press sets MaxLength to 0, which a TextBox treats as no set limit, so the full
        ' address fits.
        keyDown.Invoke(f, {st, New KeyEventArgs(Keys.D9)})
        Xunit.Assert.Equal(10, st.MaxLength)
        Ctl(f, "optEMail").Checked = True
        keyDown.Invoke(f, {st, New KeyEventArgs(Keys.N)})
        st.Text = "neha.kapoor@mail.example"
        Xunit.Assert.Equal(0, st.MaxLength)
        f.Close()
    End Sub
End Class
