' Part 004's finance, export and general jobs through the forms' own handlers, against the SQL Server
' stand-in (stubs/SqlServer/schema/004_finance.sql and its procs). Opens forms: needs a display.
' Message and input boxes are answered by a timer on the test's thread (Dialogs), which records their text.
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Each Fact signs in as 14044 and drives a finance, export or messaging form that it opens itself.
''' The checks cover the recorded messages, the stored rows, the workbooks and PDFs written to the
''' temp folder, and the parameters the report viewer received.
''' </summary>
Public Class FinanceJobsTests
    Implements IDisposable
    Private ReadOnly Box As New Dialogs()

    Public Sub New()
        ' Signs in as a user of the seed through the program's own start, then closes Home.
        Dim home = SignIn("14044", "admin123")
        ' SignIn returns Nothing when no Home opens. The messages shown are joined into the
        ' exception, so the failure says why.
        If home Is Nothing Then Throw New Exception("no Home: " & String.Join(" | ", Box.Shown))
        home.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Box.Dispose()
    End Sub

    ''' <summary>
    ''' Searches depth-first for the first CrystalReportViewer: one at this level wins, otherwise
    ''' the first child that holds one. Returns Nothing when there is none.
    ''' </summary>
    Private Shared Function Viewer(f As Control) As CrystalDecisions.Windows.Forms.CrystalReportViewer
        Dim found = f.Controls.OfType(Of CrystalDecisions.Windows.Forms.CrystalReportViewer)().FirstOrDefault()
        For Each c As Control In f.Controls
            If found Is Nothing Then found = Viewer(c)
        Next
        Return found
    End Function

    Private Shared Function Sheet(path As String) As ClosedXML.Excel.IXLWorksheet
        Return New ClosedXML.Excel.XLWorkbook(path).Worksheet(1)
    End Function

    ' Instruments of the test's own at centre 62, dated in March 2024.
    Private Shared Function NewDepositSlip(tag As String, month As String) As MiveZa.DepositSlip
        ' Any centre 62 instrument of the same month is deleted first, so a rerun starts from
        ' these three rows only. The rows are T<tag>1 (Course, 1500, dated the 11th), T<tag>2
        ' (Course, 2500, the 12th) and T<tag>3 (Books, 700, the 12th). Each test passes its own
        ' month and tag.
        Sql("DELETE FROM fin_instruments WHERE centre = '62' AND insdate LIKE '2024-" & month & "%';" &
            "INSERT INTO fin_instruments (insid, centre, eno, insno, insdate, bank, amount, studentname, feehead, accountname) VALUES " &
            "('T" & tag & "1', '62', 'E62101', '3101', '2024-" & month & "-11 00:00:00', 'SBI', 1500, 'A', 'Course', 'Course')," &
            "('T" & tag & "2', '62', 'E62102', '3102', '2024-" & month & "-12 00:00:00', 'SBI', 2500, 'B', 'Course', 'Course')," &
            "('T" & tag & "3', '62', 'E62103', '3103', '2024-" & month & "-12 00:00:00', 'SBI', 700, 'C', 'Books', 'Books')")
        Dim f As New MiveZa.DepositSlip()
        f.Show()
        Dim cl = Ctl(f, "clstudy")
        ' FindString returns the first item that starts with "62", or -1 when none does, in which
        ' case SetItemChecked throws.
        Dim i As Integer = cl.FindString("62")
        cl.SetItemChecked(i, True)
        cl.SelectedIndex = i
        Ctl(f, "Rbcreate").Checked = True
        ' The dates are typed as ddMMyyyy, for example "11032024" to "12032024", which covers both
        ' days of the seeded rows.
        Ctl(f, "t_date1").Text = "11" & month & "2024"
        Ctl(f, "t_date2").Text = "12" & month & "2024"
        Handler(f, "B_proceed_Click")
        Return f
    End Function

    ' Ticks rows of the grid the way a user does: the check, then the end of the cell's edit.
    Private Shared Sub Tick(f As MiveZa.DepositSlip, ParamArray insids() As String)
        Dim g As DataGridView = Ctl(f, "dgins")
        For Each r As DataGridViewRow In g.Rows
            ' Column 1 holds the instrument id; only the named rows are ticked, each followed by
            ' its own end-edit call.
            If insids.Contains(CStr(r.Cells(1).Value)) Then
                r.Cells(0).Value = True
                f.GetType().GetMethod("dgins_CellEndEdit", Flags).Invoke(f, {g, New DataGridViewCellEventArgs(0, r.Index)})
            End If
        Next
    End Sub

    <Xunit.Fact>
    Public Sub DepositSlipDepositsTheTickedInstrumentsAndPrintsTheSlip()
        Dim f = NewDepositSlip("D", "03")
        ' The slip number is built from minutes, seconds and milliseconds, for example DS3005123,
        ' so repeated runs create new slips.
        Dim slip = "DS" & Now.ToString("mmssfff")
        Xunit.Assert.Equal(3, CType(Ctl(f, "dgins"), DataGridView).RowCount)
        ' The filter offers the distinct fee heads, Books and Course.
        Xunit.Assert.Equal({"Books", "Course"}, CType(Ctl(f, "cmbfilter"), ComboBox).Items.Cast(Of String)().ToArray())
        Tick(f, "TD1", "TD2", "TD3")
        ' TD3 unticked again: the next end of an edit drops its key.
        CType(Ctl(f, "dgins"), DataGridView).Rows(2).Cells(0).Value = False
        Tick(f, "TD1")
        Ctl(f, "cmbBackAccount").SelectedIndex = 0
        Ctl(f, "t_depodate").Text = Today.ToString("ddMMyyyy")
        Ctl(f, "t_slipno").Text = slip
        Handler(f, "Bdeposit_Click")
        ' Single fails unless exactly one message was shown during the deposit.
        Xunit.Assert.StartsWith("Deposit slip once generated can not be changed.", Box.Shown.Single())
        Dim rows = Sql("SELECT insid FROM fin_instruments WHERE slipno = '" & slip & "' ORDER BY insid")
        Xunit.Assert.Equal({"TD1", "TD2"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        rows = Sql("SELECT insid FROM fin_depositslip_entries WHERE slipno = '" & slip & "' ORDER BY insid")
        Xunit.Assert.Equal({"TD1", "TD2"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        ' The slip's report opens in the form's viewer with the slip number as @slno.
        Xunit.Assert.Contains("@slno = " & slip, Viewer(f).ReportText)

        ' Print mode: the slips of the centre deposited today, then the chosen slip's report.
        Ctl(f, "RbPrint").Checked = True
        Ctl(f, "t_date1").Text = Today.ToString("ddMMyyyy")
        Ctl(f, "t_date2").Text = Today.ToString("ddMMyyyy")
        ' CmbSlip_Click loads the slips of the centre in today's range.
        Handler(f, "CmbSlip_Click")
        ' Proceed before a slip is chosen does nothing.
        Handler(f, "B_proceed_Click")
        Ctl(f, "CmbSlip").SelectedItem = slip
        Handler(f, "B_proceed_Click")
        Xunit.Assert.Contains("@centre = 62", Viewer(f).ReportText)
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub DepositSlipRefusesWithoutAccountRecentDateSlipNumberOrSelection()
        ' The five deposits run in order, and each adds the next missing item. No account gives
        ' the first refusal. A date 8 days back gives the 7-day refusal, while 7 days ahead is
        ' accepted. Then come the slip number, the selection, and TR1 (Course) with TR3 (Books),
        ' which mix accounts.
        Dim f = NewDepositSlip("R", "04")
        Handler(f, "Bdeposit_Click")
        Ctl(f, "cmbBackAccount").SelectedIndex = 1
        Ctl(f, "t_depodate").Text = Today.AddDays(-8).ToString("ddMMyyyy")
        Handler(f, "Bdeposit_Click")
        Ctl(f, "t_depodate").Text = Today.AddDays(7).ToString("ddMMyyyy")
        Handler(f, "Bdeposit_Click")
        Ctl(f, "t_slipno").Text = "DSR1"
        Handler(f, "Bdeposit_Click")
        Tick(f, "TR1", "TR3")
        Handler(f, "Bdeposit_Click")
        Xunit.Assert.Equal({"Please select the Bank Account.", "Deposit Date restricted to 7 days limit",
                            "You have not entered the Slip Number! Unable to Proceed", "Please select the instrument to Deposit",
                            "Please do not mixup different accounts on a single slip."}, Box.Shown.ToArray())
        ' After all the refusals, nothing is stored under DSR1.
        Xunit.Assert.Equal(0, Sql("SELECT insid FROM fin_instruments WHERE slipno = 'DSR1'").Rows.Count)
        Xunit.Assert.Equal(0, Sql("SELECT insid FROM fin_depositslip_entries WHERE slipno = 'DSR1'").Rows.Count)
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub DepositSlipCountsASelectAllOfMoreThan301Instruments()
        Dim f = NewDepositSlip("L", "06")
        ' Instruments TL4 to TL303 are added in the same month, so Proceed reloads 3 + 300 = 303
        ' rows.
        Sql("INSERT INTO fin_instruments (insid, centre, eno, insno, insdate, bank, amount, studentname, feehead, accountname) VALUES " &
            String.Join(",", Enumerable.Range(4, 300).Select(Function(n) "('TL" & n & "', '62', 'E62', '4" & n & "', '2024-06-11 00:00:00', 'SBI', 100, 'L', 'Course', 'Course')")))
        Handler(f, "B_proceed_Click")
        Ctl(f, "CheckBox1").Checked = True
        ' Ticking one row runs the end-edit handler, which counts the selection made by CheckBox1
        ' (select all).
        Tick(f, "TL1")
        Xunit.Assert.Equal("303 instruments selected.", Ctl(f, "Lstatus").Text)
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub DepositSlipAddNewPutsInstrumentsOnAnExistingSlip()
        Dim f = NewDepositSlip("A", "05")
        Dim slip = "DA" & Now.ToString("mmssfff")
        Tick(f, "TA1")
        Ctl(f, "cmbBackAccount").SelectedIndex = 0
        Ctl(f, "t_depodate").Text = Today.ToString("ddMMyyyy")
        Ctl(f, "t_slipno").Text = slip
        Handler(f, "Bdeposit_Click")
        Ctl(f, "optAddNew").Checked = True
        ' The range from 11-05-2024 to today includes the slip just created, so CmbSlip_Click can
        ' list it.
        Ctl(f, "t_date1").Text = "11052024"
        Ctl(f, "t_date2").Text = Today.ToString("ddMMyyyy")
        Handler(f, "CmbSlip_Click")
        Handler(f, "cmdAddNew_Click")
        ' Add New with no slip selected is refused.
        Xunit.Assert.Equal("Please select the Slip No. and the Studycentre.", Box.Shown.Last())
        Ctl(f, "CmbSlip").SelectedItem = slip
        Handler(f, "cmdAddNew_Click")
        ' Add New fills in the chosen slip's number and its deposit date.
        Xunit.Assert.Equal({slip, Today.ToString("ddMMyyyy")}, {Ctl(f, "t_slipno").Text, Ctl(f, "t_depodate").Text})
        Tick(f, "TA2")
        Ctl(f, "cmbBackAccount").SelectedIndex = 0
        Handler(f, "Bdeposit_Click")
        Dim rows = Sql("SELECT insid FROM fin_instruments WHERE slipno = '" & slip & "' ORDER BY insid")
        Xunit.Assert.Equal({"TA1", "TA2"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        ' TA2 joins the existing slip, and the slip header stays a single row; COUNT comes back as
        ' a Long.
        Xunit.Assert.Equal(1L, Sql("SELECT COUNT(*) FROM fin_depositslips WHERE slipno = '" & slip & "'").Rows(0)(0))
        ' The dues loaded again (TA3 only) and all selected: TA3 is entered, and TA2's key, from the grid before, not twice.
        Handler(f, "CmbSlip_Click")
        Ctl(f, "CmbSlip").SelectedItem = slip
        ' A range of the 12th only gives TA3 as the instrument still due.
        Ctl(f, "t_date1").Text = "12052024"
        Ctl(f, "t_date2").Text = "12052024"
        Handler(f, "cmdAddNew_Click")
        Ctl(f, "CheckBox1").Checked = True
        Ctl(f, "cmbBackAccount").SelectedIndex = 0
        Handler(f, "Bdeposit_Click")
        rows = Sql("SELECT insid FROM fin_depositslip_entries WHERE slipno = '" & slip & "' ORDER BY insid")
        Xunit.Assert.Equal({"TA1", "TA2", "TA3"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub ExportEnrStatusWritesTheAllCentresAndNEFTOnlySheets()
        Dim en As New MiveZa.ExportEnrStatus()
        en.Show()
        ' Each entry is split on spaces into the option button, the expected sheet name and the
        ' expected value of cell B2.
        For Each opt In {"optEnrStatus Enr_status_of_All_Centres 250100231", "optNEFT NEFT_Made_No_FormEntry_No_Enr 250100241"}
            Dim o = opt.Split(" "c)
            Ctl(en, o(0)).Checked = True
            ' The file is found by write time, from one second before the click. Single fails when
            ' no file or more than one file fits.
            Dim before = Now.AddSeconds(-1)
            Handler(en, "Button2_Click")
            Dim file = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Data_*.xlsx").Where(Function(p) IO.File.GetLastWriteTime(p) >= before).Single()
            Dim s = Sheet(file)
            Xunit.Assert.Equal({o(1), o(2)}, {s.Name, s.Cell(2, 2).GetString()})
            ' The file is deleted, so the next option's search finds only its own workbook.
            IO.File.Delete(file)
        Next
        en.Close()
    End Sub

    <Xunit.Fact>
    Public Sub FeeRefundShowsTheReportForThePlanOrAsksForIt()
        Dim f As New MiveZa.FeeRefundAdjustmentRequest()
        f.Show()
        Ctl(f, "txtENo").Text = "61001"
        Handler(f, "B_proceed_Click")
        ' 61001's fee plan, 2, is passed to the report without asking.
        Xunit.Assert.Contains("@Plan = 2", Viewer(f).ReportText)
        ' For 61003 the plan is asked in an input box, answered here with 3.
        Box.Input = "3"
        Ctl(f, "txtENo").Text = "61003"
        Handler(f, "B_proceed_Click")
        Xunit.Assert.Contains("@ENo = 61003", Viewer(f).ReportText)
        Xunit.Assert.Contains("@Plan = 3", Viewer(f).ReportText)
        Ctl(f, "txtENo").Text = "61004"
        Handler(f, "B_proceed_Click")
        ' 61004's plan is not 1, 2 or 3, so it is refused with a message.
        Xunit.Assert.Equal("Invalid Enrollment No. Feeplan doesn't belong to 1 or 2 or 3", Box.Shown.Last())
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub NEFTTransferSplitsTheCreditAndBooksTheBalance()
        ' The UTR is unique per run, and the credit is seeded at 10000.
        Dim utr = "UTRT" & Now.ToString("HHmmssfff")
        Sql("INSERT INTO neft_credits VALUES ('" & utr & "', 'T', '250109999', 'SOLRENOR Ltd.', 10000, '2025-03-03 11:20:00', '50200011112222')")
        Dim f As New MiveZa.NEFTInterCompanyTransfer()
        f.Show()
        Ctl(f, "t_neft").Text = utr
        Handler(f, "B_proceed_Click")
        Dim g As DataGridView = Ctl(f, "DataGridView2")
        Xunit.Assert.Equal("PelvaVex", g(1, 0).Value)
        ' Row 0 is selected with 4000. Row 1 is unselected and has a three-digit account number.
        g(0, 0).Value = True : g(2, 0).Value = "60100055556666" : g(3, 0).Value = "4000" : g(4, 0).Value = "fees"
        g(2, 1).Value = "123" : g(3, 1).Value = "" : g(4, 1).Value = ""
        ' Each call raises the end edit of row 0's amount cell, which rechecks the grid.
        Dim endEdit = Sub() f.GetType().GetMethod("DataGridView2_CellEndEdit", Flags).Invoke(f, {g, New DataGridViewCellEventArgs(3, 0)})
        endEdit()
        Xunit.Assert.Equal("Invalid Account number. Please check your account number", Box.Shown.Last())
        ' The short account number in row 1 shows the account message and disables Save.
        Xunit.Assert.False(Ctl(f, "btnSave").Enabled)
        ' An amount typed in a row that is not selected is not taken from the balance.
        g(2, 1).Value = "" : g(3, 1).Value = "3500"
        endEdit()
        Xunit.Assert.Equal("6000", Ctl(f, "lblBAmt").Text)
        Handler(f, "btnSave_Click")
        Xunit.Assert.Equal("Successfully Inserted", Box.Shown.Last())
        Dim rows = Sql("SELECT destinationcompany, amount, balsourceamt FROM neft_intercompany_transfers WHERE sourceutr = '" & utr & "' ORDER BY amount")
        ' Save stores the selected transfer of 4000, with 6000 left. It also stores the 6000
        ' balance booked to the source company, with 0 left. The rows are ordered by amount.
        Xunit.Assert.Equal({"PelvaVex 4000 6000", "SOLRENOR Ltd. 6000 0"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) r(0) & " " & r(1) & " " & r(2)).ToArray())
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub ExportsWriteWorkbooksOfTheProceduresRows()
        Dim tmp = IO.Path.GetTempPath()
        Dim ax As New MiveZa.exportaxisb()
        ax.Show()
        Ctl(ax, "t_date1").Text = "01032025" : Ctl(ax, "t_date2").Text = "05032025"
        Handler(ax, "Button4_Click")
        ' With the default date option the export shows "Server Error". optFirstProcessDate then
        ' writes the workbook.
        Xunit.Assert.Equal("Server Error", Box.Shown.Last())
        Ctl(ax, "optFirstProcessDate").Checked = True
        Handler(ax, "Button4_Click")
        Dim s = Sheet(tmp & "CorFinExportAxisBtxn.xlsx")
        Xunit.Assert.Equal("TxnId", s.Cell(1, 1).GetString())
        Xunit.Assert.Equal({"AX9001", "AX9002"}, {s.Cell(2, 1).GetString(), s.Cell(3, 1).GetString()})
        ' Two data rows are expected under the header, and row 4 is empty.
        Xunit.Assert.True(s.Cell(4, 1).IsEmpty())
        ax.Close()

        Dim en As New MiveZa.ExportEnrStatus()
        en.Show()
        Xunit.Assert.StartsWith("The enrollment status of All Centres (", Ctl(en, "optEnrStatus").Text)
        Ctl(en, "optFormEntry").Checked = True
        Dim before = Now.AddSeconds(-1)
        Handler(en, "Button2_Click")
        Dim file = IO.Directory.GetFiles(tmp, "Data_*.xlsx").Where(Function(p) IO.File.GetLastWriteTime(p) >= before).Single()
        s = Sheet(file)
        Xunit.Assert.Equal("FormEntryMade_Enr_Not_Completed", s.Name)
        Xunit.Assert.Equal({"RegNo", "250100240"}, {s.Cell(1, 2).GetString(), s.Cell(2, 2).GetString()})
        en.Close()

        Dim jee As New MiveZa.ExportJEEResultCompilation()
        jee.Show()
        ' Two centres are listed, and the result rows come back as E05001 before E62001.
        Ctl(jee, "txtCC").Text = "62,05"
        Handler(jee, "B_proceed_Click")
        s = Sheet(tmp & "ExportResult.xlsx")
        Xunit.Assert.Equal({"E05001", "E62001"}, {s.Cell(2, 2).GetString(), s.Cell(3, 2).GetString()})
        jee.Close()
    End Sub

    <Xunit.Fact>
    Public Sub GenerateBarcodeWritesPdfsWithTheCodesImages()
        Dim f As New MiveZa.GenerateBarcode()
        f.Show()
        Dim pdf = IO.Path.GetTempPath() & "101_116.pdf"
        IO.File.Delete(pdf)
        Ctl(f, "txtSBC").Text = "101" : Ctl(f, "txtTNBC").Text = "16"
        Handler(f, "cmdBarcode_Click")
        ' Collects and waits for finalizers before the PDF is read, so any writer released only by
        ' its finalizer has let go of the file.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' Code page 28591 maps each byte to one character, so the PDF's binary content can be
        ' searched as text.
        Dim content = System.Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(pdf))
        Xunit.Assert.Contains("%%EOF", content)
        ' Start 101 with 16 codes gives 101_116.pdf, with one image for each code from 101 to 116.
        Xunit.Assert.Equal(16, System.Text.RegularExpressions.Regex.Matches(content, "/Subtype\s*/Image").Count)
        ' A count under 16 gets a file of its own.
        Ctl(f, "txtSBC").Text = "201" : Ctl(f, "txtTNBC").Text = "5"
        Handler(f, "cmdBarcode_Click")
        GC.Collect()
        GC.WaitForPendingFinalizers()
        ' Start 201 with 5 codes gives 201_205.pdf and five images.
        content = System.Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(IO.Path.GetTempPath() & "201_205.pdf"))
        Xunit.Assert.Equal(5, System.Text.RegularExpressions.Regex.Matches(content, "/Subtype\s*/Image").Count)
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub GenerateBarcodeWritesOneImageForEachCodeOfTheList()
        Dim f As New MiveZa.GenerateBarcode()
        f.Show()
        Dim before = Now.AddSeconds(-1)
        ' The three comma-separated codes become three images in a single Barcode_*.pdf.
        Ctl(f, "txtBC2").Text = "SOV1,SOV2,77"
        Handler(f, "btnBC2_Click")
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim pdf = IO.Directory.GetFiles(IO.Path.GetTempPath(), "Barcode_*.pdf").Where(Function(p) IO.File.GetLastWriteTime(p) >= before).Single()
        Dim content = System.Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(pdf))
        Xunit.Assert.Equal(3, System.Text.RegularExpressions.Regex.Matches(content, "/Subtype\s*/Image").Count)
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub MachineActivationActivatesOrAsksForEveryField()
        Dim f As New MiveZa.MachineActivation()
        f.Show()
        ' Proceed with every field empty shows "All parameters are mandatory" first.
        Handler(f, "cmdProceed_Click")
        Ctl(f, "txtMachineID").Text = "PC-HYD-0042" : Ctl(f, "txtCC").Text = "61"
        Ctl(f, "txtAssignedTo").Text = "Front desk" : Ctl(f, "txtRequestBy").Text = "Centre head"
        Ctl(f, "cmbStatus").SelectedItem = "Activate"
        Handler(f, "cmdProceed_Click")
        Xunit.Assert.Equal({"All parameters are mandatory", "Machine ID PC-HYD-0042 activated for centre 61, assigned to Front desk."}, Box.Shown.ToArray())
        ' The activation is stored unrevoked, with revoked read as the text "0".
        Xunit.Assert.Equal("0", Sql("SELECT revoked FROM machine_activations WHERE machineid = 'PC-HYD-0042'").Rows(0)(0))
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub VirtualNumbersAreAllottedAndAnEmptyBoxIsPointedOut()
        Dim f As New MiveZa.VirtualNumberCentreCodeMap()
        f.Show()
        Dim numbers As TextBox = Ctl(f, "txtNumbers")
        ' OnLostFocus is raised by reflection on the still-empty box, which shows the
        ' comma-separated numbers message.
        GetType(Control).GetMethod("OnLostFocus", Flags).Invoke(numbers, {EventArgs.Empty})
        Ctl(f, "optNew").Checked = True
        numbers.Text = "9100000001,9100000002"
        Handler(f, "cmdUpdate_Click")
        Xunit.Assert.Equal({"Enter comma separated numbers only", "Updated: 2 numbers allotted."}, Box.Shown.ToArray())
        ' The box is cleared after a successful update.
        Xunit.Assert.Equal("", numbers.Text)
        Xunit.Assert.Equal(2L, Sql("SELECT COUNT(*) FROM ems_virtual_numbers WHERE virtualnumber LIKE '91%'").Rows(0)(0))
        f.Close()
    End Sub

    ' The rows an Excel import would stage (the ACE OLE DB provider is Windows-only), then Proceed and Send.
    <Xunit.Fact>
    Public Sub WhatsAppQueuesTheImportedRowsAndSendsThem()
        Dim f As New MiveZa.ImportAndSendWhatsApp()
        f.Show()
        ' tcr shows a positive count when the screen opens.
        Xunit.Assert.True(CInt(Ctl(f, "tcr").Text) > 0)
        Ctl(f, "cmbTemp").SelectedItem = "Fee_Due_12"
        Xunit.Assert.StartsWith("Template Message: Dear {1}", Ctl(f, "lblTempMsg").Text)
        ' Two rows are staged. The second number is only five digits, so two are queued and one is
        ' delivered.
        Sql("INSERT INTO SendWhatsApp_Sov_Tmp VALUES ('Fee_Due_12', '9876500001', 'en', 'Asha', '2500', '10-04-2025', '14044-ADMIN')," &
            "('Fee_Due_12', '98765', 'en', 'Ravi', '1800', '10-04-2025', '14044-ADMIN')")
        Handler(f, "btnProceed_Click")
        Handler(f, "btnSendWhatsApp_Click")
        Xunit.Assert.Equal({"2 messages are now ready for delivery.", "1 messages have been delivered."}, Box.Shown.ToArray())
        ' The send log holds the delivered row's fields separated by tabs.
        Xunit.Assert.Contains(vbTab & "9876500001" & vbTab & "en" & vbTab & "Asha" & vbTab & "2500", IO.File.ReadAllText(SendWhatsAppDLL.SendWhatsApp.LogPath))
        f.Close()
    End Sub

    <Xunit.Fact>
    Public Sub EMailChecksRightsOnLoadThenQueuesAndSends()
        Dim f As New MiveZa.ImportAndSendEMail()
        f.Show()
        Xunit.Assert.True(CInt(Ctl(f, "txtApprovedBy").Text) > 0)
        Sql("INSERT INTO EMail_Service_Tmp VALUES ('asha@example.com', 'Asha', '9876500002', 'Head', '2025-04-01 00:00:00', '14044-ADMIN', 'Fee reminder', 'Please pay by 10 April.', '010425_Apr')")
        Handler(f, "btnProceed_Click")
        ' The e-mail screen's send button has the same handler name as the WhatsApp one.
        Handler(f, "btnSendWhatsApp_Click")
        Xunit.Assert.Equal({"1 messages are now ready for delivery.", "1 messages have been delivered."}, Box.Shown.ToArray())
        f.Close()

        ' A user without messaging rights is turned away as the screen opens.
        GetType(MiveZa.login).Assembly.GetType("MiveZa.global1").GetField("DEFAULTUSER").SetValue(Nothing, "12002-MEERA")
        Dim g As New MiveZa.ImportAndSendEMail()
        ' Record.Exception keeps an exception from Show from failing the test, so the refusal
        ' message can be checked.
        Xunit.Record.Exception(Sub() g.Show())
        Xunit.Assert.Equal("Sorry, you are not having enough rights to send SMS.", Box.Shown.Last())
    End Sub
End Class
