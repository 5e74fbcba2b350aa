' Part 004's enrolment and fee jobs through the forms' own handlers, against the SQL Server stand-in
' (stubs/SqlServer/schema/004_enrolment.sql and its procs) and the web stand-in (exam portal, CRM).
' Opens forms: needs a display. Message boxes and other dialogs are answered by Dialogs (MiveZaProgram.vb).
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Each Fact signs in as the approver 12001. Most tests go through Enrollment &gt; New (OpenLinkPay
''' and ProceedLinkPay) or click Action in Approval, and then check the grids, the messages or the
''' stored rows.
''' </summary>
Public Class EnrolmentJobsTests
    Implements IDisposable
    Private ReadOnly Box As New Dialogs() With {.Fill = Sub(f) f.Close()}

    Public Sub New()
        ' Signs in as the seeded approver 12001 (centres DL01, DL02) through login, then closes Home.
        SignIn("12001", "ravi123").Close()
        ' Messages shown during sign-in are cleared, so the assertions see only the messages of
        ' the test itself.
        Box.Shown.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub

    ''' <summary>
    ''' Invokes a non-public handler by name, with the Flags binding, and passes the arguments
    ''' through as given.
    ''' </summary>
    Private Shared Function Run(f As Object, name As String, ParamArray args() As Object) As Object
        Return f.GetType().GetMethod(name, Flags).Invoke(f, args)
    End Function

    Private Shared Function Eform1() As Form
        Return MyForm("Eform1")
    End Function

    ''' <summary>
    ''' Returns the newest docked form of type T. Last throws when none is docked.
    ''' </summary>
    Private Shared Function Docked(Of T As Form)(p As Control) As T
        Return p.Controls.OfType(Of T)().Last()
    End Function

    ' Enrollment > New: the registration typed into tr/cc/pc, Proceed docks LinkPay.
    Private Function OpenLinkPay(regno As String, centre As String, prog As String) As MiveZa.LinkPay
        SetGlob("current_screen", "Enrollment")
        ' current_regno and MailingSt are set before Proceed, so Eform1's handlers find them
        ' already set.
        SetGlob("current_regno", regno)
        SetGlob("MailingSt", "Karnataka::KA")
        Dim e1 = Eform1()
        e1.Show()
        CType(Glob("tr"), TextBox).Text = regno
        CType(Glob("cc"), TextBox).Text = centre
        CType(Glob("pc"), TextBox).Text = prog
        ' PerformClick raises the Proceed button's Click, so Eform1's own handler runs and docks
        ' LinkPay.
        CType(Ctl(e1, "btnEnrProceed"), Button).PerformClick()
        Return Docked(Of MiveZa.LinkPay)(Pane("SplitContainer1", 2))
    End Function

    Private Function ProceedLinkPay(regno As String, centre As String, prog As String) As MiveZa.fcalc1LinkPay
        Dim lp = OpenLinkPay(regno, centre, prog)
        Ctl(lp, "cmbFeePlan").Text = "LumpSum"
        Ctl(lp, "cmbMega").Text = "LumpSum"
        Ctl(lp, "cmbEdfora").Text = "LumpSum"
        Handler(lp, "btnProceed_Click")
        ' LastOrDefault returns Nothing when Proceed is refused, which the wrong-centre test
        ' relies on.
        Return Pane("SplitContainer2", 1).Controls.OfType(Of MiveZa.fcalc1LinkPay)().LastOrDefault()
    End Function

    <Xunit.Fact>
    Public Sub LinkPay_BuildsTheFeeSheetAndMoreScholarshipAddsANegativeRow()
        Dim fc = ProceedLinkPay("26001", "BLR01", "JEE2Y")
        Dim grid = CType(Ctl(fc, "dgschol"), DataGridView)
        ' Registration 26001 at BLR01 gives three fee rows, and 118000 before tax.
        Xunit.Assert.Equal(3, grid.Rows.Count)
        Xunit.Assert.Equal("Total amount (WO tax) 118000", CType(Ctl(fc, "lstat2"), Label).Text)

        ' Apply more scholarship (feecalc2A): 10 percent on the tuition fee head.
        Dim lp = Docked(Of MiveZa.LinkPay)(Pane("SplitContainer1", 2))
        Handler(lp, "btnMoreSchol_Click")
        Dim f2 = Docked(Of MiveZa.feecalc2A)(Pane("SplitContainer2", 2))
        Ctl(f2, "tscholname").Text = "Merit"
        Ctl(f2, "theads").Text = "Tuition Fee"
        Ctl(f2, "tvalues").Text = "10"
        Ctl(f2, "rbpercent").Checked = True
        ' 10 percent of the 100000 tuition head adds a fourth row of -10000 labelled " - Merit",
        ' so the total becomes 118000 - 10000 = 108000.
        Handler(f2, "Button1_Click")
        Xunit.Assert.Equal(4, grid.Rows.Count)
        Xunit.Assert.Equal(-10000.0, CDbl(grid.Item(5, 3).Value))
        Xunit.Assert.Equal(" - Merit", grid.Item(9, 3).Value)
        Xunit.Assert.Equal("Total amount (WO tax) 108000", CType(Ctl(fc, "lstat2"), Label).Text)
    End Sub

    <Xunit.Fact>
    Public Sub LinkPay_WrongCentreIsRefusedByTheInsert()
        ' Registration 26002 belongs to HYD02, so proceeding at BLR01 is refused with the message
        ' from the insert, and fc is Nothing.
        Dim fc = ProceedLinkPay("26002", "BLR01", "JEE2Y")
        Xunit.Assert.Contains("Error: registration 26002 is not for BLR01/JEE2Y", Box.Shown)
    End Sub

    <Xunit.Fact>
    Public Sub FeeCalc2A_BetiIsRefusedForABoyAndCountedOnceForAGirl()
        OpenLinkPay("26002", "HYD02", "JEE2Y")
        ' Each feecalc2A is opened after OpenLinkPay has made its registration current: first
        ' 26002, then 26001.
        Dim f2 As New MiveZa.feecalc2A()
        f2.Show()
        CType(Ctl(f2, "cmbScholType"), ComboBox).SelectedItem = "Scholarship"
        CType(Ctl(f2, "cmbScholName"), ComboBox).SelectedItem = "BETI Girl Child"
        Xunit.Assert.Contains("This student is not a girl as per the registration data. Please contact corporate office.", Box.Shown)

        OpenLinkPay("26001", "BLR01", "JEE2Y")
        f2 = New MiveZa.feecalc2A()
        f2.Show()
        CType(Ctl(f2, "cmbScholType"), ComboBox).SelectedItem = "Scholarship"
        CType(Ctl(f2, "cmbScholName"), ComboBox).SelectedItem = "BETI Girl Child"
        ' For 26001, choosing BETI fills the tuition head and a value of 5.
        Xunit.Assert.Equal("Tuition Fee", Ctl(f2, "TextBox2").Text)
        Xunit.Assert.Equal("5", Ctl(f2, "TextBox1").Text)
        Handler(f2, "Button4_Click")
        ' The first apply counts one BETI scholarship and adds the head to schol_head, with a
        ' trailing comma.
        Xunit.Assert.Equal(1, Glob("BetiCnt"))
        Xunit.Assert.Equal("Tuition Fee,", Glob("schol_head"))
        ' Messages are cleared so that the second apply's refusal is asserted by itself.
        Box.Shown.Clear()
        Handler(f2, "Button4_Click")
        Xunit.Assert.Contains("Sorry, the number of scholarship is exceeded / Invalid Scholarship selected.", Box.Shown)
    End Sub

    <Xunit.Fact>
    Public Sub Approval_FinaliseEnrolsRegistersWithMyPATSyncsTheCrmAndPrintsTheReport()
        ' Action on 26011 finalises it. The checks below cover the enrolment, its payment, the
        ' MyPAT log, the CRM log and the report PDF that is opened.
        ClickAction("26011")
        Dim r = Sql("SELECT eno, status FROM enr_registration WHERE regno = '26011'").Rows(0)
        Xunit.Assert.Equal(13, CStr(r(0)).Length)
        Xunit.Assert.Equal("Enrolled", r(1))
        ' Exactly one payment of the enrolment has an instrument id that starts with I.
        Xunit.Assert.Equal(1, Sql("SELECT * FROM enr_payment WHERE eno = '" & CStr(r(0)) & "' AND insid LIKE 'I%'").Rows.Count)
        Dim mypat = Sql("SELECT jobid, firstname, lastname, mobile, email FROM enr_mypat_log WHERE enrollmentno = '" & CStr(r(0)) & "'").Rows(0)
        Xunit.Assert.StartsWith("job-", CStr(mypat(0)))
        Xunit.Assert.Equal({"Arjun", "Nair", "9876500011", "arjun.nair@example.com"}, {mypat(1), mypat(2), mypat(3), mypat(4)})
        Xunit.Assert.Equal("Success", Sql("SELECT response_status FROM enr_crm_log WHERE registrationid = '26011'").Rows(0)(0))
        ' Gives the report's opening 300 ms to be written to the file named by Opened before that
        ' file is read.
        Threading.Thread.Sleep(300)
        Xunit.Assert.Contains(IO.Path.Combine(IO.Path.GetTempPath(), "Enrollment_26011.pdf"), IO.File.ReadAllLines(Opened))
    End Sub

    <Xunit.Fact>
    Public Sub Approval_UnpaidDeniedAndErrorRowsTakeTheirBranches()
        ' 26014 is unpaid: the PayLinkStatus global becomes Notpaid, and StatusOfLinkPayments
        ' lists its link as Requested.
        ClickAction("26014")
        Xunit.Assert.Equal("Notpaid", Glob("PayLinkStatus"))
        Xunit.Assert.Equal("Requested", CType(Ctl(MyForm("StatusOfLinkPayments"), "dgLinkPayments"), DataGridView).Rows(0).Cells("Status").Value)
        ' With its instruments deleted, 26016 has no payment, so Action denies the request and
        ' marks its fee calculation Denied.
        Sql("DELETE FROM enr_instrument WHERE regno = '26016'")
        ClickAction("26016")
        Xunit.Assert.Contains("ERROR!!, The request is denied as no payment has been received.", Box.Shown)
        Xunit.Assert.Equal("Denied", Sql("SELECT status FROM enr_feecalc WHERE regno = '26016'").Rows(0)(0))
        ClickAction("26013")
        ' 26013 goes back to fee calculation pending, and no eschedule fee lines remain for it.
        Xunit.Assert.Equal("Fee calculation pending", Sql("SELECT status FROM enr_registration WHERE regno = '26013'").Rows(0)(0))
        Xunit.Assert.Equal(0, Sql("SELECT * FROM enr_feeline WHERE regno = '26013' AND kind = 'eschedule'").Rows.Count)
        ClickAction("26010")
        ' For 26010, App_exception is docked in the left panel and approvalscreen in the right
        ' panel of Eform1's SplitContainer2.
        Dim host = CType(Ctl(Eform1(), "SplitContainer2"), SplitContainer)
        Xunit.Assert.IsType(Of MiveZa.App_exception)(host.Panel1.Controls(0))
        Xunit.Assert.IsType(Of MiveZa.approvalscreen)(host.Panel2.Controls(0))
    End Sub

    <Xunit.Fact>
    Public Sub Eform2_ShowsTheEnrolmentAndExportsItsDues()
        SetGlob("current_eno", "1250000000090")
        Dim f As New MiveZa.Eform2()
        f.Show()
        ' The seeded enrolment has two due rows.
        Xunit.Assert.Equal(2, CType(Ctl(f, "dgFeeDue"), DataGridView).Rows.Count)
        Handler(f, "cmdFeedue_Click")
        ' The export file's name varies, so the newest Feedue*.xlsx by write time is taken; Last
        ' throws when none exists.
        Dim x = New IO.DirectoryInfo(IO.Path.GetTempPath()).GetFiles("Feedue*.xlsx").OrderBy(Function(i) i.LastWriteTime).Last()
        Dim ws = New ClosedXML.Excel.XLWorkbook(x.FullName).Worksheet(1)
        ' Row 3 is the last row used: a header row and the two dues.
        Xunit.Assert.Equal(3, ws.LastRowUsed().RowNumber())
        Xunit.Assert.Equal("Tuition", ws.Cell(2, 3).GetString())
        ' An enrolment number with no rows shows "No data is found" instead.
        SetGlob("current_eno", "1259999999999")
        f = New MiveZa.Eform2()
        f.Show()
        Xunit.Assert.Equal("No data is found", Ctl(f, "lblPay").Text)
    End Sub

    <Xunit.Fact>
    Public Sub MapFgsENo_MapsTheFgsNumberToTheEnrolment()
        Dim m As New MiveZa.MapFgsENo()
        m.Show()
        ' Update with both boxes empty is refused before any mapping is made.
        Handler(m, "btnUpdate_Click")
        Xunit.Assert.Contains("Please check both the values of FGS ENo and SOLRENOR ENo.", Box.Shown)
        Ctl(m, "txtFGSENo").Text = "FGS123456"
        Ctl(m, "txtSOLRENORENo").Text = "1250000000090"
        Handler(m, "btnUpdate_Click")
        Xunit.Assert.Contains("FGS ENo FGS123456 mapped to 1250000000090", Box.Shown)
    End Sub

    <Xunit.Fact>
    Public Sub FeeCalc5_CollectsTheFeeLinesAsInstalments()
        Dim fc = ProceedLinkPay("26001", "BLR01", "JEE2Y")
        Dim lp = Docked(Of MiveZa.LinkPay)(Pane("SplitContainer1", 2))
        Handler(lp, "btnMoreSchol_Click")
        Dim f2 = Docked(Of MiveZa.feecalc2A)(Pane("SplitContainer2", 2))
        Ctl(f2, "tscholname").Text = "Merit"
        Ctl(f2, "theads").Text = "Tuition Fee"
        ' 5 percent on the 100000 tuition head is 5000 off, and (100000 - 5000) × 1.18 = 112100
        ' for the first instalment.
        Ctl(f2, "tvalues").Text = "5"
        Ctl(f2, "rbpercent").Checked = True
        Handler(f2, "Button1_Click")
        ' Fee lines > Collect instruments: tuition 100000 less 5 percent, at 18 percent tax; books; digital.
        Handler(fc, "btnCollect_Click")
        Dim f5 = Docked(Of MiveZa.feecalc5)(Pane("SplitContainer1", 2))
        Dim g = CType(Ctl(f5, "dgschol1"), DataGridView)
        ' The three instalments are 112100, 12000 and 7080, and their total is 131180.
        Xunit.Assert.Equal({"112100", "12000", "7080"}, g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
        Xunit.Assert.Equal("DD", g(6, 1).Value)
        Xunit.Assert.Equal("Total amount to be collected 131180", CType(Ctl(f5, "lstat2"), Label).Text)
        ' PG on the tuition instalment due today asks the gateway for an upfront payment.
        g.CurrentCell = g(6, 0)
        g(6, 0).Value = "PG"
        Run(f5, "dgschol1_CellEndEdit", g, New DataGridViewCellEventArgs(6, 0))
        ' Choosing PG on row 0 records one upfront payment link for the full 112100 of that row.
        Xunit.Assert.Equal(1, Sql("SELECT * FROM enr_pglink WHERE regno = '26001' AND amount = 112100 AND paymenttype = 'Upfront Payment' AND company = 'SOLRENOR'").Rows.Count)
        Xunit.Assert.True(CType(Ctl(f5, "Button2"), Button).Enabled)
        ' A mistyped instrument date is refused.
        g.CurrentCell = g(7, 2)
        ' "31-12" has no year, so the end of the edit shows a message that starts with "Date
        ' format Error.".
        g(7, 2).Value = "31-12"
        Run(f5, "dgschol1_CellEndEdit", g, New DataGridViewCellEventArgs(7, 2))
        Xunit.Assert.Contains(Box.Shown, Function(m) m.StartsWith("Date format Error."))
    End Sub

    <Xunit.Fact>
    Public Sub FeeCalc5_CreatePdfWritesTheFeeSheet()
        ProceedLinkPay("26001", "BLR01", "JEE2Y")
        Dim dest = IO.Path.Combine(IO.Path.GetTempPath(), "FeecalcSheet_test_26001.pdf")
        ' current_regno is set before createPdf, so the sheet is written for 26001.
        SetGlob("current_regno", "26001")
        Call New MiveZa.feecalc5().createPdf(dest)
        Threading.Thread.Sleep(300)
        Xunit.Assert.Contains(dest, IO.File.ReadAllLines(Opened))
        ' The PDF must be larger than 1000 bytes, not just exist.
        Xunit.Assert.True(New IO.FileInfo(dest).Length > 1000)
    End Sub
End Class
