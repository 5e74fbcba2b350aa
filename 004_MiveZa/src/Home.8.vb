Partial Public Class Home
    Inherits System.Windows.Forms.Form

    ' Hosts a screen in Panel7 the way the other menu handlers of Home do.
    Private Sub ShowScreen(frm As Form)
        ' The screen docked first in Panel7 is disposed, which also takes it out of the panel.
        ' When Panel7 is empty, the indexer throws ArgumentOutOfRangeException, and the empty
        ' Catch lets the first menu click go on as normal.
        Try
            Panel7.Controls(0).Dispose()
        Catch ex As Exception

        End Try
        ' On a second click the default instance passed was just disposed: My.Forms gives a new one.
        If frm.IsDisposed Then frm = CallByName(My.Forms, frm.GetType().Name, CallType.Get)
        ' A form must stop being top-level before it can be added to another control's Controls
        ' collection; WinForms rejects a top-level form as a child.
        frm.TopLevel = False
        ' Clear removes anything the Dispose above left, such as a non-form control, without
        ' disposing it, so only the screen added next stays in Panel7.
        Panel7.Controls.Clear()
        Panel7.Controls.Add(frm)
        ' The screen keeps a thin fixed border but fills the whole panel, so it resizes with Home.
        frm.FormBorderStyle = FormBorderStyle.FixedSingle
        frm.Dock = DockStyle.Fill
        frm.Show()
    End Sub

    ' The click-time rights check of the Export menu (Registration Data, Enrollment Data).
    Private Sub ShowExport(frm As Form)
        ' The rights check runs each time the item is clicked, so a change to SPLR takes effect
        ' without rebuilding the menu. When rights are missing, nothing is docked and Panel7 keeps
        ' its current screen.
        If MayExport() Then ShowScreen(frm)
    End Sub
    Private Function MayExport() As Boolean
        ' SPLR is searched as plain text: InStr returns a position starting at 1, or 0 when the
        ' code is absent. Either "XED" or "XAO" anywhere in the string is enough. For example,
        ' SPLR "ABC,XAO" passes on the second test.
        If InStr(SPLR, "XED") > 0 Or InStr(SPLR, "XAO") > 0 Then Return True
        ' Every caller treats False as "do nothing", so this message is the only feedback the user
        ' gets.
        MsgBox("Sorry! You are no authorised to access this option, please request your centre head for rights.")
        Return False
    End Function

    ' A date asked the way Enrollment > Edit asks its number, as the exports send it (yyyy-MM-dd);
    ' "" when cancelled or not a date.
    Private Function AskDate(prompt As String, title As String) As String
        ' InputBox returns "" when the user cancels, which falls through to Return "". Today's
        ' date is offered as the default in the same yyyy-MM-dd form, so pressing Enter gives
        ' today.
        Dim d As String = Trim(InputBox(prompt & " (yyyy-MM-dd)", title, Today.ToString("yyyy-MM-dd")))
        ' IsDate accepts whatever the current culture can parse, and CDate then rewrites it as
        ' yyyy-MM-dd. The stored procedures therefore always get this one layout, however the user
        ' typed it.
        If IsDate(d) Then Return CDate(d).ToString("yyyy-MM-dd")
        ' Empty input means a cancelled prompt and ends silently; only non-empty text that is not
        ' a date gets the message.
        If d <> "" Then MsgBox("Invalid Date")
        Return ""
    End Function

    ' A from and a to date asked with AskDate; False when either is cancelled.
    Private Function AskPeriod(title As String, ByRef d1 As String, ByRef d2 As String) As Boolean
        ' The caller's d1 and d2 are filled through ByRef. If the from date is cancelled, the to
        ' date is never asked and d2 keeps the caller's value.
        d1 = AskDate("From date", title)
        If d1 = "" Then Return False
        d2 = AskDate("To date", title)
        ' The two dates are not compared here; a to date earlier than the from date is passed on
        ' to the export as given.
        Return d2 <> ""
    End Function

    ' An export's rows to an .xlsx in the temporary folder, opened as Eform2's export opens its file.
    Private Sub ExportRows(dt As DataTable, name As String)
        ' There are three outcomes. No rows gives an information box. A first cell holding "Error"
        ' shows that cell's text. Anything else is written to a workbook.
        If dt.Rows.Count = 0 Then
            MsgBox("No data is available for your request parameters", MsgBoxStyle.Information)
        ElseIf InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
            MsgBox(dt.Rows(0)(0).ToString)
        Else
            ' The table name becomes the sheet's identity in the DataSet. Adding dt to a new
            ' DataSet throws if dt already belongs to another DataSet, so callers pass a freshly
            ' returned table.
            dt.TableName = name
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ' The file lands in the temporary folder with a timestamp down to the second. For
            ' example, name "IASReport" gives IASReport followed by 14 digits and .xlsx, so
            ' repeated exports do not overwrite each other unless two run within the same second.
            Dim f As String = IO.Path.Combine(IO.Path.GetTempPath(), name & DateTime.Now.ToString("ddMMyyyyHHmmss") & ".xlsx")
            Dim xx As New ExcelExportJ.ExcelExport
            xx.ExportToExcel(ds, f)
            ' On Unix, xdg-open hands the file to the desktop's default application. The added
            ' quotes keep a temp path with spaces as one argument. Elsewhere, Process.Start opens
            ' the file through its shell association.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & f & """") Else Process.Start(f)
        End If
    End Sub

    ''' <summary>
    ''' Menu handlers like this one pass a VB default form instance by its type name; ShowScreen
    ''' swaps in a new default instance if that one was disposed by an earlier click.
    ''' </summary>
    Private Sub TestSchedulesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestSchedulesToolStripMenuItem.Click
        ShowScreen(TestSchedules)
    End Sub
    Private Sub TestCentresToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TestCentresToolStripMenuItem1.Click
        ShowScreen(TestCentres)
    End Sub
    Private Sub StudyCentresToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles StudyCentresToolStripMenuItem1.Click
        ShowScreen(StudyCentres)
    End Sub
    Private Sub FeePlansToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeePlansToolStripMenuItem.Click
        ShowScreen(FeePlans)
    End Sub
    Private Sub ScholarshipsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ScholarshipsToolStripMenuItem1.Click
        ShowScreen(Scholarships)
    End Sub
    Private Sub ImportNewAdminBatch_Click(sender As Object, e As EventArgs) Handles ImportNewAdminBatch.Click
        ShowScreen(ImportNewBatches)
    End Sub
    Private Sub ViewToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ViewToolStripMenuItem1.Click
        ShowScreen(ViewNewBatches)
    End Sub
    Private Sub OnlineAcStatusToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OnlineAcStatusToolStripMenuItem1.Click
        ShowScreen(OnlineAcStatus)
    End Sub
    Private Sub MergeSIDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MergeSIDToolStripMenuItem.Click
        ShowScreen(MergeSID)
    End Sub

    Private Sub SearchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem.Click
        ShowScreen(RegistrationSearch)
    End Sub
    Private Sub MregCashCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MregCashCollectionToolStripMenuItem.Click
        ShowScreen(MregCashCollection)
    End Sub
    Private Sub TestResultToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestResultToolStripMenuItem.Click
        ShowScreen(PrintTestResult)
    End Sub
    Private Sub RegistrationReversalToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RegistrationReversalToolStripMenuItem1.Click
        ShowScreen(RegistrationReversal)
    End Sub
    Private Sub NEFTACDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NEFTACDetailsToolStripMenuItem.Click
        ShowScreen(NEFTACDetails)
    End Sub

    ' An enrolled student's dues, payments and transfers: Eform2 reads current_eno, asked for as
    ' Enrollment > Edit asks for it.
    Private Sub SearchToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SearchToolStripMenuItem1.Click
        ' Cancelling gives "", which fails the length test and shows the same "Invalid" message as
        ' a wrong number.
        Dim cno As String = InputBox("Please enter the enrollment number", "Enrollment Search")
        ' Only the length is checked: any 13 characters after trimming are accepted and stored in
        ' the global current_eno.
        If Trim(cno).Length = 13 Then
            current_eno = Trim(cno)
            ' A new Eform2 is built for each search. It reads current_eno, which must therefore be
            ' set before this call.
            ShowScreen(New Eform2)
        Else
            MsgBox("Invalid Enrollment Number")
        End If
    End Sub
    Private Sub ForwardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ForwardToolStripMenuItem.Click
        ShowScreen(TransferForward)
    End Sub
    Private Sub ApprovalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApprovalToolStripMenuItem.Click
        ShowScreen(TransferApproval)
    End Sub
    Private Sub StrengthToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StrengthToolStripMenuItem.Click
        ShowScreen(BatchStrength)
    End Sub
    Private Sub DetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetailsToolStripMenuItem.Click
        ShowScreen(BatchDetailsModify)
    End Sub
    Private Sub DetailsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DetailsToolStripMenuItem1.Click
        ShowScreen(BatchStudentList)
    End Sub
    Private Sub CountToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CountToolStripMenuItem1.Click
        ShowScreen(EnrollmentCount)
    End Sub
    Private Sub ScholarshipsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScholarshipsToolStripMenuItem.Click
        ShowScreen(EnrollmentScholarships)
    End Sub
    ' The fee calculation sheet of a registration: feecalc5's createPdf reads current_regno.
    Private Sub PrintFeecalcSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintFeecalcSheetToolStripMenuItem.Click
        ' The global current_regno is only changed when a number is given; a cancelled prompt
        ' leaves it as it was.
        Dim rno As String = Trim(InputBox("Please enter the registration number", "Print Feecalc Sheet"))
        If rno = "" Then Exit Sub
        ' current_regno must be set before feecalc5 is created and used, because createPdf reads
        ' the number from this global, not from an argument.
        current_regno = rno
        Try
            Dim fc As New feecalc5
            ' The PDF goes to the temporary folder under a name built from the registration
            ' number, so printing the same registration again reuses the same file name.
            fc.createPdf(IO.Path.Combine(IO.Path.GetTempPath(), "FeecalcSheet_" & rno & ".pdf"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ' The enrolment report of an enrolled registration: enrapp's printenrollmentdetails reads current_regno.
    Private Sub PrintFormAckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintFormAckToolStripMenuItem.Click
        ' Unlike the feecalc sheet, the number is passed to PrintFormAck directly, and
        ' current_regno is not touched here.
        Dim rno As String = Trim(InputBox("Please enter the registration number", "Print Form Ack"))
        If rno = "" Then Exit Sub
        Try
            Dim ea As New enrapp
            ea.PrintFormAck(rno)
        Catch ex As Exception
            ' Any exception from building or printing is reported as "no enrolment", whatever its
            ' actual cause.
            MsgBox("No enrolment for " & rno)
        End Try
    End Sub
    Private Sub GetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetToolStripMenuItem.Click
        ShowScreen(GetEnoFromAcNo)
    End Sub

    Private Sub PaytmToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaytmToolStripMenuItem.Click
        ShowScreen(Paytm)
    End Sub
    Private Sub NEFTACFromRegNoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NEFTACFromRegNoToolStripMenuItem.Click
        ShowScreen(NEFTACFromRegNo)
    End Sub
    Private Sub NEFTACFromENOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NEFTACFromENOToolStripMenuItem.Click
        ShowScreen(NEFTACFromENO)
    End Sub
    Private Sub UPITransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UPITransactionToolStripMenuItem.Click
        ShowScreen(UPITransaction)
    End Sub
    Private Sub UPIConfirmationEntryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UPIConfirmationEntryToolStripMenuItem.Click
        ShowScreen(UPIConfirmationEntry)
    End Sub

    ' The tax revision acknowledgement of an enrollment's instruments (global1.printstack).
    Private Sub STRCollectionToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles STRCollectionToolStripMenuItem1.Click
        ' The STR Collection item adds the export rights check and then runs the same prompts as
        ' the other item, which asks without any rights check.
        If MayExport() Then STDifferenceDemandToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub STDifferenceDemandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles STDifferenceDemandToolStripMenuItem.Click
        Dim cno As String = Trim(InputBox("Please enter the enrollment number", "Tax Revision"))
        ' The same 13-character rule as Enrollment Search applies; a cancelled prompt gives "" and
        ' so ends here with the invalid-number message.
        If cno.Length <> 13 Then
            MsgBox("Invalid Enrollment Number")
            Exit Sub
        End If
        ' Instrument ids are passed on as typed, comma-separated and unchecked; an empty answer is
        ' passed on too.
        Dim ins As String = Trim(InputBox("Please enter the instrument id(s), use , for multiple", "Tax Revision"))
        ' current_eno is set as well as passed, so code run from printstack that reads the global
        ' sees this enrollment.
        current_eno = cno
        printstack(cno, ins)
    End Sub
    Private Sub CreateDirectInstToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateDirectInstToolStripMenuItem.Click
        ShowScreen(ManualDepositSlip)
    End Sub
    Private Sub PrintManualDepositSlipToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintManualDepositSlipToolStripMenuItem.Click
        ShowScreen(PrintManualDepositSlip)
    End Sub
    Private Sub DemandNoteMegacosmToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DemandNoteMegacosmToolStripMenuItem.Click
        ShowScreen(DemandNoteMegacosm)
    End Sub

    Private Sub PaymentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaymentsToolStripMenuItem.Click
        ' Export screens go through ShowExport, so they are only docked when SPLR holds export
        ' rights.
        ShowExport(PaymentsData)
    End Sub
    Private Sub SchoolDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchoolDetailsToolStripMenuItem.Click
        ShowExport(SchoolDetails)
    End Sub
    Private Sub STRFollowupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles STRFollowupToolStripMenuItem.Click
        ShowExport(STRFollowup)
    End Sub
    ' One IAS screen for both items: global1.ExportToExcel sends "*" as the centres "For Corporate".
    Private Sub InstrumentAcknowledgementReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstrumentAcknowledgementReportToolStripMenuItem.Click
        ' IASReportVar is a global read during the export, so it must be set before ExportIAS
        ' runs. This item clears it and requires export rights; the IAS Report item below sets
        ' "For Corporate" and asks for no rights.
        IASReportVar = ""
        If MayExport() Then ExportIAS()
    End Sub
    Private Sub IASReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IASReportToolStripMenuItem.Click
        IASReportVar = "For Corporate"
        ExportIAS()
    End Sub
    Private Sub ExportIAS()
        Dim d1 As String = "", d2 As String = ""
        ' If either date is cancelled, nothing is queried and no file is written.
        If Not AskPeriod("IAS Report", d1, d2) Then Exit Sub
        ' The period and the stored procedure name go to ExportToExcel, whose table then goes
        ' through the three outcomes of ExportRows.
        ExportRows(ExportToExcel(d1, d2, "sp_ExportIASReport"), "IASReport")
    End Sub
    Private Sub EnrollmentExportFullToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnrollmentExportFullToolStripMenuItem.Click
        ' The rights check comes before the date prompts, so a user without rights is never asked
        ' for dates.
        If Not MayExport() Then Exit Sub
        Dim d1 As String = "", d2 As String = ""
        If Not AskPeriod("Enrollment Export Full", d1, d2) Then Exit Sub
        ' This export goes through ExportToExcel_Online rather than ExportToExcel, with its own
        ' stored procedure.
        ExportRows(ExportToExcel_Online(d1, d2, "sp_ExportEnrollmentFull"), "EnrollmentFull")
    End Sub

    Private Sub SMSDeliveryStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SMSDeliveryStatusToolStripMenuItem.Click
        ShowScreen(SMSDeliveryStatus)
    End Sub
    Private Sub SelectedNotJoinedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectedNotJoinedToolStripMenuItem.Click
        Dim d1 As String = "", d2 As String = ""
        ' This item has no rights check: any user who can reach it can export the period.
        If Not AskPeriod("Selected Not Joined", d1, d2) Then Exit Sub
        ExportRows(ExportSNJ(d1, d2, "sp_ExportSelectedNotJoined"), "SelectedNotJoined")
    End Sub
    Private Sub InstrumentReturnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstrumentReturnToolStripMenuItem.Click
        ShowScreen(InstrumentReturn)
    End Sub

    Private Sub ExportFeedetailsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportFeedetailsToolStripMenuItem1.Click
        ShowScreen(ExportFeedetails)
    End Sub
    Private Sub ExportTransferDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportTransferDetailsToolStripMenuItem.Click
        ShowScreen(ExportTransferDetails)
    End Sub
    Private Sub BouncingInstrumentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BouncingInstrumentsToolStripMenuItem.Click
        ShowScreen(BouncingInstruments)
    End Sub
    Private Sub BankCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankCollectionToolStripMenuItem.Click
        ShowScreen(BankCollection)
    End Sub
    Private Sub STDifferenceDemandToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles STDifferenceDemandToolStripMenuItem1.Click
        ShowScreen(TaxDifferenceReport)
    End Sub
    Private Sub NewReportsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewReportsToolStripMenuItem.Click
        ShowScreen(NewReports)
    End Sub
    Private Sub ReportOnExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportOnExitToolStripMenuItem.Click
        ShowScreen(ReportOnExit)
    End Sub

    ' Registrations from a date on; of one mobile number through ExportFullDataCor1 when one is given.
    Private Sub ExportFullDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportFullDetailsToolStripMenuItem.Click
        ' A single from date is asked rather than a period, so the export covers registrations
        ' from that date on.
        Dim d1 As String = AskDate("From date", "Export Full Details")
        If d1 = "" Then Exit Sub
        Dim mob As String = Trim(InputBox("Mobile number (leave blank for all)", "Export Full Details"))
        ' A blank mobile number chooses ExportFullDataCor for everything from the date; otherwise
        ' ExportFullDataCor1 gets the number as well. Both use the same stored procedure and the
        ' same file name prefix.
        ExportRows(If(mob = "", ExportFullDataCor(d1, "sp_ExportFullDetails"), ExportFullDataCor1(d1, mob, "sp_ExportFullDetails")), "FullDetails")
    End Sub
    Private Sub ModifyTestScheduleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModifyTestScheduleToolStripMenuItem.Click
        ShowScreen(ModifyTestSchedule)
    End Sub
    Private Sub PromotionalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PromotionalToolStripMenuItem.Click
        ShowScreen(PromotionalSMS)
    End Sub
    Private Sub TransactionalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransactionalToolStripMenuItem.Click
        ShowScreen(TransactionalSMS)
    End Sub
    Private Sub PreResultAnalysisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreResultAnalysisToolStripMenuItem.Click
        ShowScreen(RegnAnalysis)
    End Sub
    Private Sub CreateCouponsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateCouponsToolStripMenuItem.Click
        ShowScreen(GenerateBarcode)
    End Sub
    Private Sub EditToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EditToolStripMenuItem1.Click
        ShowScreen(ViewStopCoupons)
    End Sub
    Private Sub ImportNewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportNewToolStripMenuItem.Click
        ShowScreen(ImportScholarships)
    End Sub
    Private Sub ViewExistingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewExistingToolStripMenuItem.Click
        ShowScreen(ViewScholarships)
    End Sub
    Private Sub ExportMasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportMasterToolStripMenuItem.Click
        ShowScreen(ExportMaster)
    End Sub
    Private Sub ExportEnrolmentDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportEnrolmentDataToolStripMenuItem.Click
        Dim d1 As String = "", d2 As String = ""
        If Not AskPeriod("Export Enrolment Data", d1, d2) Then Exit Sub
        ' The global CENTRES is passed as the centre list, with an empty fourth argument.
        ExportRows(ExportToExcelEnrolData(d1, d2, CENTRES, "", "sp_ExportEnrolmentData"), "EnrolmentData")
    End Sub

    Private Sub CancelDuesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelDuesToolStripMenuItem.Click
        ShowScreen(CancelDues)
    End Sub
    Private Sub FPEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FPEToolStripMenuItem.Click
        ShowScreen(FPE)
    End Sub
    ' A company's logo from an image file named after its code (FL.png): global1.InsertImage.
    Private Sub LogoUploadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogoUploadToolStripMenuItem.Click
        ' The dialog only filters by image extension; the company is taken from the file name, so
        ' the file must be named after the company code before it is chosen.
        Dim f As New OpenFileDialog With {.Title = "Logo of the company the file is named after (e.g. FL.png)", .Filter = "Images|*.png;*.jpg;*.bmp;*.gif"}
        If f.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' InsertImage returns a Boolean; the confirmation is shown only when it returns True, and
        ' a False result shows nothing here.
        If InsertImage(f.FileName, "sp_LogoUpload") Then MsgBox("Logo uploaded")
    End Sub
    Private Sub CommunicationsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CommunicationsToolStripMenuItem.Click
        ShowScreen(Communications)
    End Sub
    Private Sub CreateWalletToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateWalletToolStripMenuItem.Click
        ShowScreen(CreateWallet)
    End Sub
    Private Sub CancelRegToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelRegToolStripMenuItem.Click
        ShowScreen(CancelReg)
    End Sub
    Private Sub HallticketUserPassToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HallticketUserPassToolStripMenuItem.Click
        ShowScreen(HallticketUserPass)
    End Sub
    ' Whether a registration's hall ticket is available (Home's CheckHallTicket).
    Private Sub MissingHallticketToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MissingHallticketToolStripMenuItem.Click
        Dim rno As String = InputBox("Please enter the registration number", "Missing Hallticket")
        ' A blank or cancelled prompt ends the handler; otherwise the untrimmed input is passed
        ' on.
        If Trim(rno) = "" Then Exit Sub
        ' Whatever text CheckHallTicket returns is shown to the user unchanged.
        MsgBox(CheckHallTicket(rno))
    End Sub
    Private Sub FeeplanCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeeplanCodeToolStripMenuItem.Click
        ShowScreen(FeeplanCode)
    End Sub
    Private Sub FinanceToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles FinanceToolStripMenuItem2.Click
        ShowScreen(MISFinance)
    End Sub

    Private Sub LinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked, LinkLabel3.LinkClicked, LinkLabel4.LinkClicked
        ' The sender is compared by reference. LinkLabel2 opens the download address, LinkLabel3
        ' the release notes, and any other sender, which here can only be LinkLabel4, opens the
        ' knowledge base. All addresses come from My.Settings.
        Dim url As String = If(sender Is LinkLabel2, My.Settings.QSDownloadUrl, If(sender Is LinkLabel3, My.Settings.ReleaseNotesUrl, My.Settings.KnowledgeBaseUrl))
        ' The same platform switch as ExportRows applies: xdg-open with a quoted argument on Unix,
        ' and Process.Start through the shell elsewhere.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & url & """") Else Process.Start(url)
    End Sub
End Class
