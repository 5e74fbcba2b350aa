' Part 004's fee jobs of Enrollment > New (LinkPay's fee builder, feecalc5's Save and the NEFT,
' wallet and online screens it docks, the saved registration's approval and finalisation by a second
' user, the fee calculation sheet) through the forms' own handlers,
' against the SQL Server stand-in (stubs/SqlServer/schema/004_enrolment.sql and its procs). Opens
' forms: needs a display. Message and input boxes are answered by Dialogs.
Imports System.Windows.Forms

''' <summary>
''' Each Fact signs in as 13983 and then drives forms that it creates or docks itself. Home is
''' closed at once, because no menu handler is used.
''' </summary>
Public Class EnrolmentFeeTests
    Implements IDisposable
    ''' <summary>
    ''' No Fill is set here; the tests answer their screens by calling the docked forms' own
    ''' handlers.
    ''' </summary>
    Private ReadOnly Box As New Dialogs()

    Public Sub New()
        SignIn("13983", "sunita123").Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub

    ' Enrollment > New past its check list: LinkPay docked for the registration, its plans chosen.
    Private Shared Function LinkPay(regno As String, centre As String, plan As String) As MiveZa.LinkPay
        ' Eform1's Proceed is never clicked here. LinkPay is built by hand with TopLevel set to
        ' False, because Windows Forms refuses to add a top-level form to another control's
        ' Controls, and it is then docked in the right pane of SplitContainer1.
        SetGlob("current_screen", "Enrollment")
        MyForm("Eform1").Show()
        CType(Glob("tr"), TextBox).Text = regno
        CType(Glob("cc"), TextBox).Text = centre
        CType(Glob("pc"), TextBox).Text = "JEE2Y"
        Dim lp As New MiveZa.LinkPay With {.TopLevel = False}
        Pane("SplitContainer1", 2).Controls.Add(lp)
        lp.Show()
        ' The plan is taken from the caller. The other two plan boxes are always set to LumpSum.
        Ctl(lp, "cmbFeePlan").Text = plan
        Ctl(lp, "cmbMega").Text = "LumpSum"
        Ctl(lp, "cmbEdfora").Text = "LumpSum"
        Return lp
    End Function

    ' LinkPay's Proceed, then Collect instruments on the fee lines: feecalc5.
    Private Shared Function Collect(regno As String, centre As String, plan As String) As MiveZa.feecalc5
        ' Proceed docks fcalc1LinkPay in SplitContainer2's first panel; its Collect then docks
        ' feecalc5 in SplitContainer1's second panel, which is returned.
        Handler(LinkPay(regno, centre, plan), "btnProceed_Click")
        Handler(Pane("SplitContainer2", 1).Controls.OfType(Of MiveZa.fcalc1LinkPay)().Last(), "btnCollect_Click")
        Return Pane("SplitContainer1", 2).Controls.OfType(Of MiveZa.feecalc5)().Last()
    End Function

    Private Shared Sub Mode(f5 As MiveZa.feecalc5, row As Integer, value As String)
        Dim g = CType(Ctl(f5, "dgschol1"), DataGridView)
        ' Mirrors a user's edit of column 6, the payment mode: the cell becomes current, takes the
        ' value, and then the end-edit handler is invoked by reflection.
        g.CurrentCell = g(6, row)
        g(6, row).Value = value
        f5.GetType().GetMethod("dgschol1_CellEndEdit", Flags).Invoke(f5, {g, New DataGridViewCellEventArgs(6, row)})
    End Sub

    <Xunit.Fact>
    Public Sub LinkPay_FeeBuilderAppliesTheRecordedScholarship()
        Dim lp = LinkPay("26001", "BLR01", "LumpSum")
        Handler(lp, "btnMoreSchol_Click")
        Dim f2 = Pane("SplitContainer2", 2).Controls.OfType(Of MiveZa.feecalc2A)().Last()
        CType(Ctl(f2, "cmbScholType"), ComboBox).SelectedItem = "Scholarship"
        CType(Ctl(f2, "cmbScholName"), ComboBox).SelectedItem = "Merit 10"
        Handler(f2, "Button4_Click")
        Handler(lp, "btnProceed_Click")
        Dim fc = Pane("SplitContainer2", 1).Controls.OfType(Of MiveZa.fcalc1LinkPay)().Last()
        ' With Merit 10 applied, the 118000 total of registration 26001 (see EnrolmentJobsTests)
        ' falls by 10000 to 108000.
        Xunit.Assert.Equal("Total amount (WO tax) 108000", CType(Ctl(fc, "lstat2"), Label).Text)
    End Sub

    <Xunit.Fact>
    Public Sub FeeCalc5_SavedRegistrationIsApprovedByASecondUserAndFinalisedWithItsInstruments()
        ' Registration 26002 at HYD02 on Quarterly EMI gives five instalment rows, which the save
        ' message below counts.
        Dim f5 = Collect("26002", "HYD02", "Quarterly EMI")
        Dim g = CType(Ctl(f5, "dgschol1"), DataGridView)
        Mode(f5, 0, "NEFT")
        Handler(Pane("SplitContainer2", 1).Controls.OfType(Of MiveZa.NEFT)().Last(), "OK_Button_Click")
        ' OK on the NEFT screen fills row 0 with amount 35300 in column 5, mode in column 6 and
        ' date in column 7.
        Xunit.Assert.Equal({"35300", "NEFT", "2026-12-04"}, {CStr(g(5, 0).Value), CStr(g(6, 0).Value), CStr(g(7, 0).Value)})
        ' The wallet screen's input box is answered with 7001, which becomes the instrument number
        ' in column 8 of row 3.
        Box.Input = "7001"
        Mode(f5, 3, "Wallet")
        Handler(Pane("SplitContainer2", 1).Controls.OfType(Of MiveZa.showwallet)().Last(), "OK_Button_Click")
        Xunit.Assert.Equal({"12000", "7001", "HDFC Bank"}, {CStr(g(5, 3).Value), CStr(g(8, 3).Value), CStr(g(9, 3).Value)})

        Handler(f5, "Button2_Click")
        Xunit.Assert.Contains("Saved 5 instrument(s) of 26002, now Waiting for L1 Approval", Box.Shown)
        ' Only the non-PDC instruments are listed, in the order they were inserted. The NEFT
        ' instrument stores 1 as its number.
        Dim ins = Sql("SELECT mode || ' ' || CAST(amount AS INTEGER) || ' ' || insno FROM enr_instrument WHERE regno = '26002' AND mode <> 'PDC' ORDER BY id")
        Xunit.Assert.Equal({"NEFT 35300 1", "Wallet 12000 7001"}, ins.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        ' Saving marks the NEFT credit UTR88001 as used.
        Xunit.Assert.Equal(1, CInt(Sql("SELECT used FROM enr_neft WHERE utr = 'UTR88001'").Rows(0)(0)))
        ' 13983 both created the sheet and clicks Action here, so approval is refused and the
        ' status stays Waiting for L1 Approval.
        Xunit.Assert.Equal("Waiting for L1 Approval", ClickAction("26002").Cells(9).Value)
        Xunit.Assert.Contains("ERROR! You can't Approve, the feecalculation sheet creator and Approver can't be the same.", Box.Shown)

        ' A second user who sees HYD02 in Approval approves it, and Action again finalises it.
        SignIn("14044", "admin123").Close()
        ' As 14044, the first Action approves at L1 through approvalscreen, and the second Action
        ' finalises the registration.
        ClickAction("26002")
        Handler(Pane("SplitContainer2", 2).Controls.OfType(Of MiveZa.approvalscreen)().Single(), "Button1_Click")
        ClickAction("26002")
        ' Rows(0) throws unless the registration is now Enrolled with an enrolment number.
        Dim eno = CStr(Sql("SELECT eno FROM enr_registration WHERE regno = '26002' AND status = 'Enrolled'").Rows(0)(0))
        Dim pay = Sql("SELECT mode || ' ' || CAST(amount AS INTEGER) FROM enr_payment WHERE eno = '" & eno & "' AND mode <> 'PDC' ORDER BY id")
        Xunit.Assert.Equal({"NEFT 35300", "Wallet 12000"}, pay.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        ' Finalisation leaves a record under fatherQualification that mentions fatherEmail, read
        ' through SendSMSTransactionalTests.
        Xunit.Assert.Contains("fatherEmail", SendSMSTransactionalTests.Recorded("fatherQualification"))
    End Sub

    <Xunit.Fact>
    Public Sub FeeCalc5_CollectByOnlineFillsTheCurrentRowAndReenablesSave()
        Dim f5 = Collect("26002", "HYD02", "Quarterly EMI")
        Dim g = CType(Ctl(f5, "dgschol1"), DataGridView)
        Dim save = CType(Ctl(f5, "Button2"), Button)
        ' The current cell on row 4 decides which row the online collection fills.
        g.CurrentCell = g(1, 4)
        Handler(f5, "btnCollectByOnline_Click")
        ' Save is disabled while the online screen is open, and it is enabled again after OK.
        Xunit.Assert.False(save.Enabled)
        Handler(Pane("SplitContainer2", 2).Controls.OfType(Of MiveZa.feecalcOnline)().Last(), "OK_Button_Click")
        Xunit.Assert.Equal({"7080", "Online", "5101", "Online ICICI Bank"}, {CStr(g(5, 4).Value), CStr(g(6, 4).Value), CStr(g(8, 4).Value), CStr(g(9, 4).Value)})
        Xunit.Assert.True(save.Enabled)
        g(5, 0).Value = "1000.50"
        ' The total counts only the collected rows here: row 4's 7080 plus the 1000.50 typed into
        ' row 0 gives 8080.5.
        Xunit.Assert.Equal("Total amount collected 8080.5", CType(Ctl(f5, "lstat3"), Label).Text)
    End Sub

    <Xunit.Fact>
    Public Sub FeeSheet_PrintsTheBalanceStillDueAndItsFooter()
        Handler(LinkPay("26001", "BLR01", "LumpSum"), "btnProceed_Click")
        Dim dest = IO.Path.Combine(IO.Path.GetTempPath(), "FeecalcSheet_balance_26001.pdf")
        ' Call is needed in Visual Basic to invoke a method on a New expression that stands alone.
        Call New MiveZa.feecalc5().createPdf(dest)
        ' pdftotext with -layout and "-" writes the PDF's text to standard output, keeping the
        ' columns, so the footer's centre name and page number stay on one line.
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & dest & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text = p.StandardOutput.ReadToEnd()
        ' The balance still due on the sheet of registration 26001 is 137080.
        Xunit.Assert.Contains("Balance to be collected: 137080", text)
        Xunit.Assert.Matches("BLR01-Bangalore Main\s+Page 1", text)
    End Sub
End Class
