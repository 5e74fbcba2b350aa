' Part 004's enrolment screens through the program's own handlers, signed in as the all-rights user
' 13983: Enrollment > Approval's L1 approval (approvalscreen) and finalisation, Enrollment > Edit
' (enrscr1: Excess fee due, Collect Dues, Edit), Enrollment > New's billing state (escreen1A2) and
' Seating Plan's reports (viewrepl). Needs the SQL stand-in (stubs/SqlServer/schema/004_enrolment*.sql)
' and a display. Modal windows are answered by Dialogs (MiveZaProgram.vb).
Imports System.Windows.Forms

''' <summary>
''' Each xUnit Fact gets a new instance of this class, so every test signs in afresh as 13983 and
''' gets its own Dialogs; Dispose then closes that Home and stops that Box.
''' </summary>
Public Class EnrolmentApprovalTests
    Implements IDisposable
    ''' <summary>
    ''' The default Fill closes any modal form it is handed, so an unexpected window is dismissed
    ''' and does not hold up the test. The tests that must fill a form replace Fill before they act.
    ''' </summary>
    Private ReadOnly Box As New Dialogs() With {.Fill = Sub(f) f.Close()}
    ''' <summary>
    ''' Home stays open for the whole test, unlike the other test classes that close it at once,
    ''' because Action and the Edit test start from its menu handlers.
    ''' </summary>
    Private ReadOnly HomeForm As MiveZa.Home

    Public Sub New()
        HomeForm = SignIn("13983", "sunita123")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
        HomeForm.Close()
    End Sub

    ' Enrollment > Approval, then the Action button of the registration's row.
    Private Sub Action(regno As String)
        ' Enrollment > Approval is opened again on every call. Last takes the newest enrapp,
        ' because one from an earlier call can still be docked in the same panel.
        Handler(HomeForm, "ManagerToolStripMenuItem_Click")
        Dim a = Pane("SplitContainer1", 1).Controls.OfType(Of MiveZa.enrapp)().Last()
        Dim g = CType(Ctl(a, "dgschol1"), DataGridView)
        ' Column 1 of the approval grid holds the registration number. First throws when the
        ' registration is not listed, so a missing row fails the test here rather than at a later
        ' assertion.
        Dim row = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = regno).Index
        ' The private cell handler is invoked by reflection with the Action column's index and the
        ' found row, as a click on that cell would raise it.
        a.GetType().GetMethod("dgschol1_CellContentClick", Flags).Invoke(a, {g, New DataGridViewCellEventArgs(g.Columns("Action").Index, row)})
    End Sub

    Private Shared Function Status(regno As String) As String
        ' Reads the stored status directly. Rows(0) throws when the registration has no row.
        Return CStr(Sql("SELECT status FROM enr_registration WHERE regno = '" & regno & "'").Rows(0)(0))
    End Function

    <Xunit.Fact>
    Public Sub Approval_L1ApprovedRegistrationIsFinalisedAndItsReportCarriesThePhoto()
        ' The photo is deleted first, so the size check below reads the file written during this
        ' run and not one left by an earlier run.
        Dim photo = IO.Path.Combine(IO.Path.GetTempPath(), "26012.jpg")
        IO.File.Delete(photo)
        ' The first Action docks approvalscreen and Button1 approves it at L1. The second Action
        ' on the same row then finalises the registration, which the two status checks confirm.
        Action("26012")
        Handler(Pane("SplitContainer2", 2).Controls.OfType(Of MiveZa.approvalscreen)().Single(), "Button1_Click")
        Xunit.Assert.Equal("Waiting for L1 Finalise", Status("26012"))
        Action("26012")
        Xunit.Assert.Equal("Enrolled", Status("26012"))
        ' A finalised registration is given a 13-character enrolment number.
        Xunit.Assert.Equal(13, CStr(Sql("SELECT eno FROM enr_registration WHERE regno = '26012'").Rows(0)(0)).Length)
        ' The student's own photo (30 x 36), not the 40 x 50 placeholder.
        Using img = Drawing.Image.FromFile(photo)
            Xunit.Assert.Equal(New Drawing.Size(30, 36), img.Size)
        End Using
    End Sub

    <Xunit.Fact>
    Public Sub Approval_RejectedRegistrationTakesTheCheckersErrorAndItsReason()
        ' The registration number comes from the time of day down to milliseconds, for example
        ' T143005123, so each run inserts a registration that no seed row or earlier run has used.
        Dim regno = "T" & Now.ToString("HHmmssfff")
        ' The seeded registration waits for L1 approval and has a fee calculation and one PDC
        ' instrument. Its feecalc_by is 20001, so the signed-in user 13983 is not its creator.
        Sql("INSERT INTO enr_registration (regno, sid, fname, lname, centre, program, feeplan, status, feecalc_by, link_paid) VALUES ('" & regno & "', 'S" & regno & "', 'Test', 'Student', 'DL01', 'JEE2Y', 'LumpSum', 'Waiting for L1 Approval', '20001', 1);" &
            "INSERT INTO enr_feecalc (regno, feeplan, status, created_by) VALUES ('" & regno & "', 'LumpSum', 'Waiting for L1 Approval', '20001');" &
            "INSERT INTO enr_instrument (regno, mode, amount) VALUES ('" & regno & "', 'PDC', 118000)")
        Action(regno)
        Dim s = Pane("SplitContainer2", 2).Controls.OfType(Of MiveZa.approvalscreen)().Single()
        ' An error type and a reason are set before Button2 is clicked.
        CType(Ctl(s, "cmbError"), ComboBox).SelectedItem = "Result/Schol Error"
        Ctl(s, "txtReason").Text = "Scholarship not in the result"
        Handler(s, "Button2_Click")
        ' The registration's status becomes the chosen error type, and the typed reason is stored
        ' on its fee calculation row.
        Xunit.Assert.Equal("Result/Schol Error", Status(regno))
        Xunit.Assert.Equal("Scholarship not in the result", Sql("SELECT reason FROM enr_feecalc WHERE regno = '" & regno & "'").Rows(0)(0))
        ' Approving again is refused: it no longer waits for L1 approval.
        Handler(s, "Button1_Click")
        ' Box.Shown keeps the text of every message box, so the refusal of a second approval can
        ' be found among the messages.
        Xunit.Assert.Contains("Error: registration " & regno & " is not waiting for L1 approval", Box.Shown)
    End Sub

    <Xunit.Fact>
    Public Sub EnrollmentEdit_OpensExcessFeeDueCollectDuesAndEdit()
        ' Box.Input is the answer to the input box that Edit opens; 1250000000090 is the seeded
        ' enrolment, and it has one due row at first.
        Box.Input = "1250000000090"
        Handler(HomeForm, "EditToolStripMenuItem_Click")
        Dim en = Pane("SplitContainer1", 1).Controls.OfType(Of MiveZa.enrscr1)().Last()
        Dim dues = CType(Ctl(en, "dgdues"), DataGridView)
        Xunit.Assert.Equal(1, dues.Rows.Count)
        ' The excess-due form is filled twice. The first save, with an amount of 0, is expected to
        ' be refused with "All the fields are mandatory". The second save, with 5000, adds the
        ' grid's second due row.
        Box.Fill = Sub(f)
                       CType(Ctl(f, "cmbMode"), ComboBox).SelectedItem = "DD"
                       Ctl(f, "txtExcessAmt").Text = "0"
                       CType(Ctl(f, "cmbSTax"), ComboBox).SelectedItem = "18"
                       CType(Ctl(f, "cmbAccCat"), ComboBox).SelectedItem = "Tuition Fee"
                       CType(Ctl(f, "cmbAcName"), ComboBox).SelectedItem = "SOLRENOR Education Ltd"
                       Handler(f, "btnSaveExcessDue_Click")
                       Ctl(f, "txtExcessAmt").Text = "5000"
                       Handler(f, "btnSaveExcessDue_Click")
                   End Sub
        ' The Finally clause removes the dues added by this test even when the handler throws, so
        ' the seeded enrolment keeps only its original row.
        Try
            Handler(en, "btnExcessDue_Click")
        Finally
            ' The seeded enrolment's dues stay as the other tests read them.
            Sql("DELETE FROM enr_due WHERE eno = '1250000000090' AND eby IS NOT NULL")
        End Try
        Xunit.Assert.Contains("All the fields are mandatory", Box.Shown)
        Xunit.Assert.Equal(2, dues.Rows.Count)
        ' Total before tax: 40000.
        Xunit.Assert.Equal("Total amount (WO tax) 40000", Ctl(en, "lstat2").Text)

        Handler(en, "btnCollectDues_Click")
        Dim f5 = Pane("SplitContainer1", 2).Controls.OfType(Of MiveZa.feecalc5)().Single()
        Xunit.Assert.Equal("Proceed", Ctl(f5, "Button2").Text)
        ' The instalments fit 18 percent tax on each due: 35000 × 1.18 = 41300 and 5000 × 1.18 =
        ' 5900, and 35000 + 5000 is the 40000 total shown above.
        Xunit.Assert.Equal({"41300", "5900"}, CType(Ctl(f5, "dgschol1"), DataGridView).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray())

        Handler(en, "btnEdit_Click")
        ' Single requires exactly one feecalc5 in the panel after Edit; zero or two fail the test.
        f5 = Pane("SplitContainer1", 2).Controls.OfType(Of MiveZa.feecalc5)().Single()
        Xunit.Assert.Equal("Total number of instruments 2", Ctl(f5, "lstat1").Text)
    End Sub

    <Xunit.Fact>
    Public Sub EnrollmentNew_GivesTheBillingStateScreenTheStudentsSID()
        ' sid is captured inside Fill, because escreen1A2 is modal and is gone by the time
        ' PerformClick returns.
        Dim sid As String = ""
        Box.Fill = Sub(f)
                       ' Only the billing state screen is filled. Any other modal form is closed,
                       ' as the default Fill would close it.
                       If TypeOf f Is MiveZa.escreen1A2 Then
                           sid = Ctl(f, "txtSID").Text
                           Ctl(f, "txtAddL1").Text = "4 Banjara Hills"
                           Ctl(f, "txtAddL2").Text = "Road 2"
                           Ctl(f, "txtCity").Text = "Hyderabad"
                           Ctl(f, "txtPIN").Text = "500034"
                           ' The state is chosen in its "Name::Code" form, and the assertion below
                           ' expects that same text in mailing_state.
                           CType(Ctl(f, "cmbstate"), ComboBox).SelectedItem = "Telangana::TS"
                           Handler(f, "cmdProceed_Click")
                       Else
                           f.Close()
                       End If
                   End Sub
        ' The globals are set before Eform1 is shown; current_regno is cleared, so the
        ' registration comes only from what is typed into tr.
        SetGlob("current_screen", "Enrollment")
        SetGlob("current_regno", Nothing)
        Dim e1 = MyForm("Eform1")
        e1.Show()
        CType(Glob("tr"), TextBox).Text = "26002"
        CType(Glob("cc"), TextBox).Text = "HYD02"
        CType(Glob("pc"), TextBox).Text = "JEE2Y"
        CType(Ctl(e1, "btnEnrProceed"), Button).PerformClick()
        ' S9002 is the SID that registration 26002 carries.
        Xunit.Assert.Equal("S9002", sid)
        Xunit.Assert.Equal("Telangana::TS", Sql("SELECT mailing_state FROM enr_registration WHERE regno = '26002'").Rows(0)(0))
        ' After the billing state is saved, LinkPay is docked for the registration.
        Xunit.Assert.NotEmpty(Pane("SplitContainer1", 2).Controls.OfType(Of MiveZa.LinkPay)())
    End Sub

    <Xunit.Fact>
    Public Sub SeatingPlanReportOpensInTheViewerWithItsParameters()
        Dim f = MyForm("testschedule")
        f.Show()
        ' The date and centre are typed in the forms the screen offers. The expected parameters
        ' show the date passed as 2026-12-20 and, from "123:Mumbai Andheri Centre", only the code
        ' before the colon.
        Ctl(f, "cmbtdate").Text = "20-12-2026"
        Ctl(f, "cmbtest").Text = "123:Mumbai Andheri Centre"
        Ctl(f, "cmbTestName").Text = "FET"
        Ctl(f, "chkEnrolled").Checked = True
        Handler(f, "Button9_Click")
        ' Ctl's result is cast to Object, so ReportText is read late-bound.
        Dim shown As String = CType(Ctl(MyForm("viewrepl"), "CrystalReportViewer1"), Object).ReportText
        ' Connection lines are dropped, and the remaining lines must match in this order. The
        ' chkEnrolled tick becomes @Mode = Enrolled.
        Xunit.Assert.Equal({"Report: SeatLabels.rpt", "Parameter @testdate = 2026-12-20", "Parameter @testcentre = 123", "Parameter @TestName = FET", "Parameter @Mode = Enrolled"},
                           shown.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) Not l.StartsWith("Connection")).ToArray())
    End Sub
End Class
