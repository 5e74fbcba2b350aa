' Drives a deposit-slip screen in two modes: a dues list filtered by centre and date, ticked row
' by row and saved under a new or existing slip number, and a slip lookup that fills CmbSlip and
' opens DepositslipRpt in a viewer. Each database step passes a stored-procedure name and a
' SqlParameter array to enrcheck, and where the result is checked, a first cell containing "Error"
' counts as failure. B_proceed and cmdAddNew bind the dues to dgins with a check column in front,
' and dgins_CellEndEdit turns ticked rows into InsNoArr keys. Bdeposit_Click then writes the slip
' header, one entry per key and one update per ticked row before showing the report. Date boxes
' hold the placeholder "ddMMyyyy" until focused and are parsed with that exact format into
' yyyy-MM-dd text.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO

''' <summary>
''' Screen for listing instruments due for deposit, choosing them in the grid and saving them on a
''' deposit slip. It also prints an existing slip through the DepositslipRpt report. The selection
''' state lives in InsNoArr and TotIns, rebuilt from the checked rows at each cell edit.
''' </summary>
Public Class DepositSlip
    Dim ds As DataSet = New DataSet
    ''' <summary>
    ''' Each time dues are loaded, this gets the same DataView that dgins displays, so
    ''' cmbfilter_SelectedIndexChanged can narrow the rows through its Filter. The filter is cleared
    ''' before each reload.
    ''' </summary>
    Dim source1 As New BindingSource()
    Dim tables As DataTableCollection = ds.Tables
    ''' <summary>
    ''' Keys take the form "column4_column1", built in dgins_CellEndEdit and split again in
    ''' Bdeposit_Click. dgins_CellEndEdit sizes it to the grid's rows.
    ''' </summary>
    Dim InsNoArr(300) As String
    ''' <summary>
    ''' Number of filled slots at the front of InsNoArr. It is zeroed when dues are reloaded and
    ''' recounted by dgins_CellEndEdit, and Bdeposit_Click reads only InsNoArr(0) through
    ''' InsNoArr(TotIns - 1).
    ''' </summary>
    Dim TotIns As Integer = 0
    ''' <summary>
    ''' Sizes the four margin panels from the first screen listed by Screen.AllScreens: Panel1 and
    ''' Panel2 get 1% of its height, Panel3 and Panel4 get 2% of its width. On a screen 1080 high
    ''' and 1920 wide that gives 10.8 and 38.4, which the Integer sizes round to 11 and 38.
    ''' </summary>
    Private Sub adjustscreen()
        Dim ct = Screen.AllScreens
        Dim h1, w1 As Integer
        h1 = ct(0).Bounds.Height
        w1 = ct(0).Bounds.Width
        Me.Panel1.Height = (h1 * 0.01)
        Me.Panel2.Height = (h1 * 0.01)
        Me.Panel3.Width = (w1 * 0.02)
        Me.Panel4.Width = (w1 * 0.02)
    End Sub

    Private Sub DepositSlip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            lblNote.Text = ""
            adjustscreen()
            TotIns = 0
            ' optAddNew and cmdAddNew are shown only when DEFAULTUSER contains one of three fixed
            ' substrings. For any other user, the add-to-existing-slip path cannot be reached from
            ' this screen.
            If InStr(DEFAULTUSER, "12292") > 0 Or InStr(DEFAULTUSER, "12198") > 0 Or InStr(DEFAULTUSER, "13983") > 0 Then
                optAddNew.Visible = True
                cmdAddNew.Visible = True
            Else
                optAddNew.Visible = False
                cmdAddNew.Visible = False
            End If
            ' The part of DEFAULTUSER before the first hyphen is the user value sent to
            ' sp_getfcentres. With no hyphen, the whole string is sent.
            Dim dusr As String() = DEFAULTUSER.Split("-")
            If dusr.Length > 0 Then
                loadcentres(dusr(0))
            End If


        Catch ex As Exception
            ' Any exception in the load steps, the centre query included, ends here and shows this
            ' same report-install message.
            MsgBox("Report Error / Not Installed. Please Install correct verion of Crystral Report from http://www.regional-office.example/downloads/CRpt/Creport_32.rar")
        End Try
    End Sub

    ''' <summary>
    ''' Fills clstudy with the first column of each row from sp_getfcentres. If the first cell
    ''' contains "Error", that text is shown and the list is left as it was; an empty result also
    ''' leaves it unchanged. The first two characters of each item are later read as the centre
    ''' code.
    ''' </summary>
    Private Sub loadcentres(user)
        Dim spars1(0) As SqlParameter
        Dim dr1 As DataTable
        spars1(0) = New SqlParameter("@user", SqlDbType.VarChar, 20)
        spars1(0).Direction = ParameterDirection.Input
        spars1(0).Value = user


        dr1 = New DataTable
        dr1 = enrcheck("sp_getfcentres", spars1)

        If dr1.Rows.Count > 0 Then
            If InStr(dr1.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dr1.Rows(0).Item(0).ToString)
                Exit Sub
            End If
            clstudy.Items.Clear()
            Dim dr As Short
            For dr = 0 To dr1.Rows.Count - 1
                clstudy.Items.Add(dr1.Rows(dr).Item(0).ToString)
            Next
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Highlights each non-empty cell from column index 2 onward whose text contains the search
    ''' text, and paints non-matching non-empty cells white so earlier highlights clear. The check
    ''' column and column 1 are skipped. The current cell ends on the last match in row-then-column
    ''' order. A blank search box does nothing.
    ''' </summary>
    Private Sub Bfind_Click(sender As Object, e As EventArgs) Handles Bfind.Click
        If Trim(t_search.Text) <> "" Then
            Dim x As Integer = 0
            Dim y As Integer = 0
            For x = 0 To dgins.Rows.Count - 1
                For y = 2 To dgins.Columns.Count - 1
                    If dgins.Item(y, x).Value.ToString <> "" Then
                        If InStr(dgins.Item(y, x).Value, t_search.Text) > 0 Then
                            dgins.Item(y, x).Style.BackColor = Color.Yellow
                            dgins.CurrentCell = dgins.Rows(x).Cells(y)
                        Else
                            dgins.Item(y, x).Style.BackColor = Color.White
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Create mode empties and disables CmbSlip. That is what sends B_proceed_Click into its
    ''' dues-loading branch, since that method prints whenever CmbSlip has items. The deposit fields
    ''' are reset to their placeholders.
    ''' </summary>
    Private Sub Rbcreate_CheckedChanged(sender As Object, e As EventArgs) Handles Rbcreate.CheckedChanged
        If Rbcreate.Checked = True Then
            Me.Label4.Text = "Ins. Date from"
            Me.Label5.Text = "Ins. Date to"
            Me.CmbSlip.Items.Clear()
            Me.CmbSlip.Enabled = False
            Me.t_date1.Text = "ddMMyyyy"
            Me.t_date1.Enabled = True
            Me.t_date2.Text = "ddMMyyyy"
            Me.t_date2.Enabled = True
            Me.cmdAddNew.Enabled = False
            Me.B_proceed.Enabled = True
            Me.Bdeposit.Enabled = True
            t_depodate.Text = "ddMMyyyy"
            t_depodate.Enabled = True
            t_slipno.Text = ""
            t_slipno.Enabled = True
        Else
            Me.Label4.Text = "Date from"
            Me.Label5.Text = "Date to"
            Me.CmbSlip.Items.Clear()
            Me.CmbSlip.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Refills the slip list on each click. Both date boxes must parse, and a centre must be
    ''' selected (SelectedItems, not CheckedItems), before sp_getfslips is asked for that centre's
    ''' slips in the range. A parse failure or a missing centre leaves the list cleared, and an
    ''' empty result shows "No data found" with the list empty.
    ''' </summary>
    Private Sub CmbSlip_Click(sender As Object, e As EventArgs) Handles CmbSlip.Click
        CmbSlip.Items.Clear()
        Dim dr As DataTable
        Dim spars(2) As SqlParameter
        Dim insdate1 As String = ""
        Dim dtcan2 As DateTime

        Try
            ' With the invariant culture, ParseExact takes only two-digit day, two-digit month and
            ' four-digit year with no separators. The placeholder text itself fails here, so an
            ' untouched box stops the method.
            dtcan2 = DateTime.ParseExact(Trim(t_date1.Text), "ddMMyyyy", CultureInfo.InvariantCulture)

            ' The parsed date is written back out as yyyy-MM-dd, the text form every date
            ' parameter in this class receives in its VarChar(10).
            insdate1 = Convert.ToDateTime(dtcan2).ToString("yyyy-MM-dd")
        Catch ex As Exception
            MsgBox("From Date Conversion Error.")
            Exit Sub
        End Try

        Dim insdate2 As String = ""
        Dim dtcan3 As DateTime

        Try
            dtcan3 = DateTime.ParseExact(Trim(t_date2.Text), "ddMMyyyy", CultureInfo.InvariantCulture)

            insdate2 = Convert.ToDateTime(dtcan3).ToString("yyyy-MM-dd")
        Catch ex As Exception
            MsgBox("To Date Conversion Error.")
            Exit Sub
        End Try

        If clstudy.SelectedItems.Count = 0 Then
            MsgBox("Please select the Studycentre in which Slip was prepared or has to be prepared.")
            Return
        End If

        spars(0) = New SqlParameter("@centre", SqlDbType.VarChar, 10)
        spars(0).Direction = ParameterDirection.Input
        ' The centre code is the first two characters of the list item, the same rule used
        ' wherever clstudy items are read.
        spars(0).Value = clstudy.SelectedItems(0).ToString.Substring(0, 2)

        spars(1) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
        spars(1).Direction = ParameterDirection.Input
        spars(1).Value = insdate1

       
        spars(2) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
        spars(2).Direction = ParameterDirection.Input
        spars(2).Value = insdate2


        dr = New DataTable
        dr = enrcheck("sp_getfslips", spars)

        If dr.Rows.Count = 0 Then
            MsgBox("No data found")
            Return
        End If
        CmbSlip.Items.Clear()
        Dim i As Short
        For i = 0 To dr.Rows.Count - 1
            CmbSlip.Items.Add(dr.Rows(i).Item(0).ToString)
        Next

    End Sub

    Private Sub CmbSlip_LostFocus(sender As Object, e As EventArgs) Handles CmbSlip.LostFocus
        If CmbSlip.Text <> "" Then

        End If
    End Sub

    ''' <summary>
    ''' The three date boxes share this placeholder handling: focus clears "ddMMyyyy", and leaving a
    ''' blank box puts it back. The parsers therefore see either real input or the placeholder,
    ''' which they reject.
    ''' </summary>
    Private Sub t_date2_GotFocus(sender As Object, e As EventArgs) Handles t_date2.GotFocus
        If t_date2.Text = "ddMMyyyy" Then
            t_date2.Text = ""
        End If
    End Sub

    Private Sub t_date2_LostFocus(sender As Object, e As EventArgs) Handles t_date2.LostFocus
        If Trim(t_date2.Text) = "" Then
            t_date2.Text = "ddMMyyyy"
        End If
    End Sub

    Private Sub t_date1_GotFocus(sender As Object, e As EventArgs) Handles t_date1.GotFocus
        If t_date1.Text = "ddMMyyyy" Then
            t_date1.Text = ""
        End If
    End Sub

    Private Sub t_date1_LostFocus(sender As Object, e As EventArgs) Handles t_date1.LostFocus
        If Trim(t_date1.Text) = "" Then
            t_date1.Text = "ddMMyyyy"
        End If
    End Sub

    ''' <summary>
    ''' Does two jobs, chosen by whether CmbSlip has items rather than by the radio buttons. With
    ''' items, it shows the selected slip in a new report viewer. Without items and in create mode,
    ''' it loads dues for the checked centres and the date range into dgins and fills cmbfilter. The
    ''' print path reads the selected centre, while the load path reads the checked centres.
    ''' </summary>
    Private Sub B_proceed_Click(sender As Object, e As EventArgs) Handles B_proceed.Click
        lblNote.Text = ""
        If CmbSlip.Items.Count > 0 Then
            If CmbSlip.SelectedItem IsNot Nothing AndAlso CmbSlip.SelectedItem.ToString <> "" Then
                Try
                    Dim crystalrptviewer As New CrystalDecisions.Windows.Forms.CrystalReportViewer
                    ' The report path replaces whatever Panel9 held, the grid included, and
                    ' shrinks Panel10 to 1 so the viewer fills the area. The load path below sets
                    ' Panel10 back to 90 and puts dgins back into Panel9.
                    Panel9.Controls.Clear()
                    Panel10.Height = 1
                    Panel9.Dock = DockStyle.Fill
                    Panel9.Controls.Add(crystalrptviewer)
                    crystalrptviewer.Dock = DockStyle.Fill
                    Dim cryst As New DepositslipRpt()
                    cryst.Refresh()
                    ' The report's first data source is pointed at the server, database and
                    ' credentials held in IP, DB1, USER1 and PASS1. @slno and @centre are then set
                    ' so the report shows one slip of one centre.
                    cryst.DataSourceConnections.Item(0).SetConnection(IP, DB1, USER1, PASS1)
                    cryst.ParameterFields.Item("@slno").AllowCustomValues = True
                    cryst.ParameterFields.Item("@slno").CurrentValues.Clear()
                    cryst.ParameterFields.Item("@slno").CurrentValues.AddValue(CmbSlip.Text)
                    cryst.ParameterFields.Item("@centre").AllowCustomValues = True
                    cryst.ParameterFields.Item("@centre").CurrentValues.Clear()
                    cryst.ParameterFields.Item("@centre").CurrentValues.AddValue(clstudy.SelectedItems(0).ToString.Substring(0, 2))

                    crystalrptviewer.ReportSource = cryst

                    crystalrptviewer.Refresh()
                    crystalrptviewer.Show()
                Catch ex As Exception
                    MsgBox("Report Error / Not Installed. Please Install correct verion of Crystral Report from http://www.staff-portal.example/downloads/CRpt/Creport_32.rar")
                End Try
            End If
            ' Returning here means a non-empty CmbSlip never falls through to loading dues, even
            ' when no slip is selected.
            Exit Sub
        End If
        If Rbcreate.Checked Then
            ' Loading dues starts a fresh selection, so the count of saved keys is zero until the
            ' next cell edit or CheckBox1 change.
            TotIns = 0

            Panel9.Controls.Clear()
            Panel10.Height = 90
            Panel9.Dock = DockStyle.Top
            Panel9.Controls.Add(dgins)
            dgins.Dock = DockStyle.Fill

            dgins.DataSource = Nothing
            dgins.Refresh()

                    Dim cntr1 As String = ""
                    Dim i As Short

                    ' Centre codes are joined with a trailing comma, so items starting "AB" and
                    ' "CD" give "AB,CD,". With nothing checked, the procedures receive an empty
                    ' string.
                    For i = 0 To clstudy.CheckedItems.Count - 1
                        cntr1 = cntr1 & clstudy.CheckedItems(i).ToString.Substring(0, 2) & ","
                    Next
                    Dim spars(2) As SqlParameter
                    Dim insdate1 As String = ""
                    Dim dtcan2 As DateTime

                    Try
                        dtcan2 = DateTime.ParseExact(Trim(t_date1.Text), "ddMMyyyy", CultureInfo.InvariantCulture)

                        insdate1 = Convert.ToDateTime(dtcan2).ToString("yyyy-MM-dd")
                    Catch ex As Exception
                        MsgBox("From Date Conversion Error.")
                        Exit Sub
                    End Try

                    Dim insdate2 As String = ""
                    Dim dtcan3 As DateTime

                    Try
                        dtcan3 = DateTime.ParseExact(Trim(t_date2.Text), "ddMMyyyy", CultureInfo.InvariantCulture)

                        insdate2 = Convert.ToDateTime(dtcan3).ToString("yyyy-MM-dd")
                    Catch ex As Exception
                        MsgBox("To Date Conversion Error.")
                        Exit Sub
                    End Try

                    spars(0) = New SqlParameter("@centres", SqlDbType.VarChar, 1000)
                    spars(0).Direction = ParameterDirection.Input
                    spars(0).Value = cntr1

                    spars(1) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
                    spars(1).Direction = ParameterDirection.Input
                    spars(1).Value = insdate1

                    spars(2) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
                    spars(2).Direction = ParameterDirection.Input
                    spars(2).Value = insdate2

                    Dim dr As DataTable
                    Dim dr1 As DataTable
                    dr = New DataTable

            Dim spars1(2) As SqlParameter
            spars1(0) = New SqlParameter("@centres", SqlDbType.VarChar, 1000)
            spars1(0).Direction = ParameterDirection.Input
            spars1(0).Value = cntr1

            spars1(1) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            spars1(1).Direction = ParameterDirection.Input
            spars1(1).Value = insdate1

            spars1(2) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            spars1(2).Direction = ParameterDirection.Input
            spars1(2).Value = insdate2

            dr1 = New DataTable
            ' The filter list is fetched before the dues. If sp_getfdues returns no rows, the
            ' method stops, and cmbfilter keeps its previous items.
            dr1 = enrcheck("[sp_get_DS_filter]", spars1)
            dr = enrcheck("sp_getfdues", spars)

                    If dr.Rows.Count = 0 Then
                        MsgBox("No data found")
                        Return
                    End If

                    ' The old filter is removed before the new view is attached, so an earlier
                    ' account choice does not hide rows of the new result.
                    source1.Filter = Nothing
                    dgins.DataSource = Nothing
                    dgins.Refresh()


                    Dim dv As New DataView(dr)

                    source1.DataSource = dv
                    dgins.DataSource = Nothing
                    ' Columns are cleared before rebinding, so the check column inserted on the
                    ' previous load does not stay next to a new one.
                    dgins.Columns.Clear()
                    dgins.Rows.Clear()
                    dgins.Refresh()
                    dgins.DataSource = dv


                    ' The unbound check column goes in at index 0 and shifts every data column
                    ' right by one. That is why later code reads grid indices 1, 4 and 10, which
                    ' are the first, fourth and tenth columns of the sp_getfdues result.
                    Dim col As New DataGridViewCheckBoxColumn()
                    col.Name = "c1"
                    col.HeaderText = "Select"
                    dgins.Columns.Insert(0, col)

                    cmbfilter.Items.Clear()
            Dim dr2 As Short
            For dr2 = 0 To dr1.Rows.Count - 1
                cmbfilter.Items.Add(dr1.Rows(dr2).Item(0).ToString)
            Next
        Else

        End If

    End Sub
    Private Sub filldg(ByRef dgschol, ByRef dtr)
        dgschol.DataSource = Nothing
        dgschol.Columns.Clear()
        dgschol.Rows.Clear()
        dgschol.Refresh()
        dgschol.datasource = dtr

        Dim col As New DataGridViewCheckBoxColumn()
        col.Name = "c1"
        col.HeaderText = "Select"
        dgschol.Columns.Insert(0, col)

    End Sub

    Private Sub RbPrint_CheckedChanged(sender As Object, e As EventArgs) Handles RbPrint.CheckedChanged
        If RbPrint.Checked = True Then
            Me.Label4.Text = "Dep. Date from"
            Me.Label5.Text = "Dep. Date to"
            Me.CmbSlip.Items.Clear()
            Me.CmbSlip.Enabled = True
            Me.t_date1.Text = "ddMMyyyy"
            Me.t_date1.Enabled = True
            Me.t_date2.Text = "ddMMyyyy"
            Me.t_date2.Enabled = True
            Me.cmdAddNew.Enabled = False
            Me.B_proceed.Enabled = True
            Me.Bdeposit.Enabled = True
            t_depodate.Text = "ddMMyyyy"
            t_depodate.Enabled = True
            t_slipno.Text = ""
            t_slipno.Enabled = True
        Else
            Me.Label4.Text = "Date from"
            Me.Label5.Text = "Date to"
            Me.CmbSlip.Items.Clear()
            Me.CmbSlip.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' This sets the check values directly, then rescans them as the end of a cell edit does.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Dim i As Short
        If CheckBox1.Checked = True Then
            For i = 0 To dgins.RowCount - 1
                dgins.Item(0, i).Value = True
            Next
        Else
            For i = 0 To dgins.RowCount - 1
                dgins.Item(0, i).Value = False
            Next
        End If
        ' Passing Nothing as the event arguments works because the rescan never reads e; it walks
        ' every row itself.
        dgins_CellEndEdit(dgins, Nothing)
    End Sub

    ''' <summary>
    ''' Saves the ticked instruments under the slip number in t_slipno. Checks run in this order: a
    ''' bank account is chosen, the deposit date parses and lies within seven days either side of
    ''' today, a slip number is entered, at least one row is ticked, and ticked rows with a
    ''' non-empty column 10 share one value. After a Yes, it writes the header, the InsNoArr entries
    ''' and the per-row updates, opens the report and clears the deposit fields.
    ''' </summary>
    Private Sub Bdeposit_Click(sender As Object, e As EventArgs) Handles Bdeposit.Click
        If cmbBackAccount.SelectedItem IsNot Nothing AndAlso cmbBackAccount.SelectedItem.ToString <> "" Then

        Dim i As Integer

        Dim depodate As String = ""
        Dim dtcan4 As DateTime

        Try
            dtcan4 = DateTime.ParseExact(Trim(t_depodate.Text), "ddMMyyyy", CultureInfo.InvariantCulture)

            depodate = Convert.ToDateTime(dtcan4).ToString("yyyy-MM-dd")

            ' DateDiff counts whole days from its first date to its second. A deposit date eight
            ' days ago gives 8 and is refused; seven days ago gives 7 and passes.
            If DateDiff(DateInterval.Day, dtcan4, Today) <= 7 Then


            Else
                MsgBox("Deposit Date restricted to 7 days limit")
                Exit Sub
            End If

            ' The reversed difference limits future dates the same way: a date eight days ahead
            ' gives 8 and is refused.
            If DateDiff(DateInterval.Day, Today, dtcan4) <= 7 Then


            Else
                MsgBox("Deposit Date restricted to 7 days limit")
                Exit Sub
            End If


        Catch ex As Exception
            ' Any parse failure of t_depodate, the placeholder included, lands here.
            MsgBox("From Date Conversion Error.")
            Exit Sub
        End Try


        ' Only a blank or whitespace-only slip number is refused. The text is then sent untrimmed
        ' as @slipno.
        If Trim(t_slipno.Text) = "" Then

                MsgBox("You have not entered the Slip Number! Unable to Proceed")
                Exit Sub
            End If

            Dim st As Integer = 0
            Dim SNo As String = ""
            ' st counts ticked rows straight from the grid, apart from TotIns. SNo gathers
            ' upper-cased column-10 values, each followed by a comma.
            For i = 0 To dgins.Rows.Count - 1
                If dgins.Item(0, i).Value = True Then
                    st = st + 1

                    If dgins.Item(10, i).Value <> "" Then
                        If InStr(SNo, UCase(dgins.Item(10, i).Value)) = 0 Then

                            SNo = SNo & UCase(dgins.Item(10, i).Value) & ","
                        End If
                    End If
                End If
            Next

            If st > 0 Then
                ' The trailing comma makes Split return one more piece than there are collected
                ' values. One account gives "A," and two pieces; two accounts give "A,B," and
                ' three pieces, which trips the check.
                Dim result = SNo.Split(",")
                If result.Length > 2 Then
                    MsgBox("Please do not mixup different accounts on a single slip.")
                    Exit Sub
                End If
                Dim msg As MsgBoxResult = MsgBox("Deposit slip once generated can not be changed. Only selected instruments will be deposited. Do you want to continue? (Yes/No)", MsgBoxStyle.YesNo, "Warning")
                If msg = MsgBoxResult.Yes Then

                    Dim spars(4) As SqlParameter

                    spars(0) = New SqlParameter("@slipno", SqlDbType.VarChar, 20)
                    spars(0).Direction = ParameterDirection.Input
                    spars(0).Value = t_slipno.Text

                    spars(1) = New SqlParameter("@centre", SqlDbType.VarChar, 10)
                    spars(1).Direction = ParameterDirection.Input
                    ' The header's @centre is DEFAULTRCCODE, not a code from clstudy. The report
                    ' at the end uses the same value.
                    spars(1).Value = DEFAULTRCCODE

                    spars(2) = New SqlParameter("@date", SqlDbType.VarChar, 10)
                    spars(2).Direction = ParameterDirection.Input
                    spars(2).Value = depodate

                    ' @IsAddNew is "New" when optAddNew is on, in which case t_slipno and
                    ' t_depodate hold what cmdAddNew_Click loaded; otherwise it is "Old".
                    spars(3) = New SqlParameter("@IsAddNew", SqlDbType.VarChar, 10)
                    spars(3).Direction = ParameterDirection.Input
                    If optAddNew.Checked = True Then
                        spars(3).Value = "New"
                    Else
                        spars(3).Value = "Old"
                    End If

                spars(4) = New SqlParameter("@BankAccount", SqlDbType.VarChar, 50)
                spars(4).Direction = ParameterDirection.Input
                spars(4).Value = cmbBackAccount.Text.ToString
                Dim dr As DataTable

                    dr = New DataTable
                    dr = enrcheck("sp_savefdepositslip1", spars)
                    ' The header counts as failed when it returns no rows or a first cell
                    ' containing "Error". In both cases nothing else is written.
                    If dr.Rows.Count > 0 Then
                        If InStr(dr.Rows(0).Item(0).ToString, "Error") > 0 Then
                            MsgBox(dr.Rows(0).Item(0).ToString)
                            Exit Sub
                        End If
                    Else
                        MsgBox("Error in Saving the Slip details")
                        Exit Sub
                    End If

            ' One sp_Insert_DepositSlipEntry call per collected key. Its result is not read, so
            ' the steps after it run regardless.
            For i = 0 To TotIns - 1
                Dim spars4(4) As SqlParameter
                spars4(0) = New SqlParameter("@DepositSlipNo", SqlDbType.VarChar, 50)
                spars4(0).Direction = ParameterDirection.Input
                spars4(0).Value = t_slipno.Text.ToString

                spars4(1) = New SqlParameter("@InsNo", SqlDbType.VarChar, 20)
                spars4(1).Direction = ParameterDirection.Input
                ' Each key is split at its first underscore: the part before goes to @InsNo and
                ' the part after to @Insid, so "K7_201" sends "K7" and "201".
                spars4(1).Value = InsNoArr(i).ToString.Substring(0, InsNoArr(i).ToString.IndexOf("_"))

                spars4(2) = New SqlParameter("@Insid", SqlDbType.VarChar, 100)
                spars4(2).Direction = ParameterDirection.Input
                spars4(2).Value = InsNoArr(i).ToString.Substring(InsNoArr(i).ToString.IndexOf("_") + 1)

            spars4(3) = New SqlParameter("@InsertedVia", SqlDbType.VarChar, 100)
            spars4(3).Direction = ParameterDirection.Input
            spars4(3).Value = "Sov DepositSlip"

            spars4(4) = New SqlParameter("@BankAccount", SqlDbType.VarChar, 100)
            spars4(4).Direction = ParameterDirection.Input
            spars4(4).Value = cmbBackAccount.Text.ToString

            Dim dr4 As DataTable
                dr4 = New DataTable
                dr4 = enrcheck("sp_Insert_DepositSlipEntry", spars4)
            Next

                    Dim ck As Object
                    ' This pass reads the ticks again from the grid rather than from InsNoArr, and
                    ' sends grid column 1 of each ticked row to sp_savefdepositslip2. A returned
                    ' "Error" stops the loop after the header, the entries and any earlier rows
                    ' have already been written.
                    For ck = 0 To dgins.Rows.Count - 1
                        If dgins.Item(0, ck).Value = True Or dgins.Item(0, ck).Value = 1 Then
                            Dim spars2(3) As SqlParameter
                            spars2(0) = New SqlParameter("@insid", SqlDbType.VarChar, 200)
                            spars2(0).Direction = ParameterDirection.Input
                            spars2(0).Value = dgins.Item(1, ck).Value.ToString

                            spars2(1) = New SqlParameter("@date", SqlDbType.VarChar, 10)
                            spars2(1).Direction = ParameterDirection.Input
                            spars2(1).Value = depodate

                            spars2(2) = New SqlParameter("@slip", SqlDbType.VarChar, 20)
                            spars2(2).Direction = ParameterDirection.Input
                            spars2(2).Value = t_slipno.Text

                        spars2(3) = New SqlParameter("@BankAccount", SqlDbType.VarChar, 50)
                        spars2(3).Direction = ParameterDirection.Input
                        spars2(3).Value = cmbBackAccount.Text.ToString

                        Dim dr2 As DataTable

                            dr2 = New DataTable
                            dr2 = enrcheck("sp_savefdepositslip2", spars2)
                            If dr2.Rows.Count > 0 Then
                                If InStr(dr2.Rows(0).Item(0).ToString, "Error") > 0 Then
                                    MsgBox(dr2.Rows(0).Item(0).ToString)
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next

                    ' The report shows the slip just saved, for DEFAULTRCCODE, in a viewer that
                    ' replaces the grid in Panel9.
                    Dim crystalrptviewer As New CrystalDecisions.Windows.Forms.CrystalReportViewer
                    Panel9.Controls.Clear()
                    Panel10.Height = 1
                    Panel9.Dock = DockStyle.Fill
                    Panel9.Controls.Add(crystalrptviewer)
                    crystalrptviewer.Dock = DockStyle.Fill
                    Dim cryst As New DepositslipRpt()
                    cryst.Refresh()
                    cryst.DataSourceConnections.Item(0).SetConnection(IP, DB1, USER1, PASS1)
                    cryst.ParameterFields.Item("@slno").AllowCustomValues = True
                    cryst.ParameterFields.Item("@slno").CurrentValues.Clear()
                    cryst.ParameterFields.Item("@slno").CurrentValues.AddValue(t_slipno.Text)
                    cryst.ParameterFields.Item("@centre").AllowCustomValues = True
                    cryst.ParameterFields.Item("@centre").CurrentValues.Clear()
                    cryst.ParameterFields.Item("@centre").CurrentValues.AddValue(DEFAULTRCCODE)

                    crystalrptviewer.ReportSource = cryst

                    crystalrptviewer.Refresh()
                    crystalrptviewer.Show()
                    ' With the slip number cleared, pressing again is refused until a slip number
                    ' is entered again.
                    t_depodate.Text = "ddMMyyyy"
                    t_slipno.Text = ""
                Else
                    Exit Sub
                End If
            Else
                MsgBox("Please select the instrument to Deposit")
            End If
        Else
            MsgBox("Please select the Bank Account.")
        End If


    End Sub

    ''' <summary>
    ''' Exports only when the grid has rows. The grid goes to ToCsV with the file name picked in the
    ''' dialog, and cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub Bexport_Click(sender As Object, e As EventArgs) Handles Bexport.Click
        If dgins.RowCount > 0 Then
            Dim path1 As String = System.IO.Path.GetTempPath
            path1 = Replace(path1, "file:\", "")
            path1 = path1 & "\RevTransfer.xls"
            Dim sfd As New SaveFileDialog()
            sfd.Filter = "Excel Documents (*.xlsx)|*.xlsx"
            sfd.FileName = "DueforDeposit.xlsx"
            If sfd.ShowDialog() = DialogResult.OK Then
                ToCsV(dgins, sfd.FileName)
            End If
        Else
            MsgBox("Nothing to export")
        End If
    End Sub

    ''' <summary>
    ''' Rescans every row whenever a cell edit ends. sl counts the rows currently checked. InsNoArr
    ''' is emptied first, then keys for checked rows are appended unless they are already there, so
    ''' an unchecked row loses its key.
    ''' </summary>
    Private Sub dgins_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgins.CellEndEdit
        Dim sl As Integer = 0
        Dim flg As Boolean = False
        Dim i As Integer
        TotIns = 0
        ' ReDim to Rows.Count gives Rows.Count + 1 slots. The inner scan below can then read
        ' InsNoArr(TotIns) even when every row holds a distinct key.
        ReDim InsNoArr(dgins.Rows.Count)
        For i = 0 To dgins.Rows.Count - 1
            If dgins.Item(0, i).Value = True Then
                ' The first ticked row is stored before the scan. The scan then finds it at slot
                ' 0, so it is not stored twice.
                If TotIns = 0 Then
                    InsNoArr(TotIns) = dgins.Item(4, i).Value.ToString & "_" & dgins.Item(1, i).Value.ToString
                    TotIns = TotIns + 1

                End If
                ' The scan runs through slot TotIns inclusive, and that slot is still empty, so it
                ' never matches. Worked case: ticked keys "A_1", "B_2", "A_1" give TotIns 2 with
                ' slots "A_1" and "B_2", while sl reaches 3. The status can therefore count more
                ' rows than the entries Bdeposit_Click writes.
                For j = 0 To TotIns
                    If InsNoArr(j) = dgins.Item(4, i).Value.ToString & "_" & dgins.Item(1, i).Value.ToString Then
                        flg = True
                        Exit For
                    Else
                        flg = False
                    End If
                Next
                If flg = False Then
                    InsNoArr(TotIns) = dgins.Item(4, i).Value.ToString & "_" & dgins.Item(1, i).Value.ToString
                    TotIns = TotIns + 1
                End If
                sl = sl + 1
            End If
        Next
        If sl > 0 Then
            ' The status shows sl, or a single "." when nothing is ticked.
            Lstatus.Text = sl.ToString & " instruments selected."
        Else
            Lstatus.Text = "."
        End If

    End Sub


    Private Sub t_depodate_GotFocus(sender As Object, e As EventArgs) Handles t_depodate.GotFocus
        If t_depodate.Text = "ddMMyyyy" Then
            t_depodate.Text = ""
        End If
    End Sub

    Private Sub t_depodate_LostFocus(sender As Object, e As EventArgs) Handles t_depodate.LostFocus
        If Trim(t_depodate.Text) = "" Then
            t_depodate.Text = "ddMMyyyy"
        End If
    End Sub


    ''' <summary>
    ''' Narrows the rows to one Accountname through source1's Filter. Single quotes are doubled, so
    ''' a name A'B becomes [Accountname]='A''B'. An empty selection leaves the filter as it was and
    ''' only clears lblNote.
    ''' </summary>
    Private Sub cmbfilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbfilter.SelectedIndexChanged
        If cmbfilter.Text <> "" Then
            source1.Filter = "[Accountname]='" & Replace(cmbfilter.Text, "'", "''") & "'"
            dgins.Refresh()
            ' Both branches set the same note for the same seven centre codes. The note therefore
            ' depends only on the first two characters of clstudy's selected item, read through
            ' SelectedItem rather than the checked items.
            If (cmbfilter.Text.ToString.ToUpper() = "APPFEE" Or cmbfilter.Text.ToString.ToUpper() = "FEE EDTAB" Or cmbfilter.Text.ToString.ToUpper() = "OTAT") And (clstudy.SelectedItem.ToString.Substring(0, 2) = "61" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "62" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "63" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "66" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "67" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "68" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "69") Then
                lblNote.Text = "Axis Bank"
            Else
                If clstudy.SelectedItem.ToString.Substring(0, 2) = "61" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "62" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "63" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "66" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "67" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "68" Or clstudy.SelectedItem.ToString.Substring(0, 2) = "69" Then
                    lblNote.Text = "Axis Bank"
                Else
                    lblNote.Text = ""
                End If
            End If
        Else
            lblNote.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Add-to-existing mode enables CmbSlip and disables B_proceed, so only cmdAddNew loads the
    ''' grid. It leaves the deposit fields alone, and cmdAddNew_Click fills them from the chosen
    ''' slip.
    ''' </summary>
    Private Sub optAddNew_CheckedChanged(sender As Object, e As EventArgs) Handles optAddNew.CheckedChanged
        If optAddNew.Checked = True Then
            Me.Label4.Text = "Dep. Date from"
            Me.Label5.Text = "Dep. Date to"
            Me.CmbSlip.Items.Clear()
            Me.CmbSlip.Enabled = True
            Me.t_date1.Text = "ddMMyyyy"
            Me.t_date1.Enabled = True
            Me.t_date2.Text = "ddMMyyyy"
            Me.t_date2.Enabled = True
            Me.B_proceed.Enabled = False
            Me.cmdAddNew.Enabled = True

        Else
            Me.Label4.Text = "Date from"
            Me.Label5.Text = "Date to"
            Me.CmbSlip.Items.Clear()
            Me.CmbSlip.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads dues for adding to an existing slip. It needs a slip chosen in CmbSlip and at least
    ''' one checked centre, then parses the date range and gets the slip's date from
    ''' sp_get_DepositSlipDate. It locks t_slipno and t_depodate to that slip and date, then loads
    ''' dues and filter values the way B_proceed_Click does.
    ''' </summary>
    Private Sub cmdAddNew_Click(sender As Object, e As EventArgs) Handles cmdAddNew.Click

        If optAddNew.Checked = True Then
            If CmbSlip.SelectedItem Is Nothing Or clstudy.CheckedItems.Count = 0 Then
                MsgBox("Please select the Slip No. and the Studycentre.")
                Exit Sub
            End If
            TotIns = 0
            Panel9.Controls.Clear()
            Panel10.Height = 90
            Panel9.Dock = DockStyle.Top
            Panel9.Controls.Add(dgins)
            dgins.Dock = DockStyle.Fill

            dgins.DataSource = Nothing
            dgins.Refresh()

            Dim cntr1 As String = ""
            Dim i As Short


            For i = 0 To clstudy.CheckedItems.Count - 1
                cntr1 = cntr1 & clstudy.CheckedItems(i).ToString.Substring(0, 2) & ","
            Next

            Dim insdate1 As String = ""
            Dim dtcan2 As DateTime

            Try
                dtcan2 = DateTime.ParseExact(Trim(t_date1.Text), "ddMMyyyy", CultureInfo.InvariantCulture)

                insdate1 = Convert.ToDateTime(dtcan2).ToString("yyyy-MM-dd")
            Catch ex As Exception
                MsgBox("From Date Conversion Error.")
                Exit Sub
            End Try

            Dim insdate2 As String = ""
            Dim dtcan3 As DateTime

            Try
                dtcan3 = DateTime.ParseExact(Trim(t_date2.Text), "ddMMyyyy", CultureInfo.InvariantCulture)

                insdate2 = Convert.ToDateTime(dtcan3).ToString("yyyy-MM-dd")
            Catch ex As Exception
                MsgBox("To Date Conversion Error.")
                Exit Sub
            End Try
            Dim spars1(1) As SqlParameter
            spars1(0) = New SqlParameter("@slipno", SqlDbType.VarChar, 20)
            spars1(0).Direction = ParameterDirection.Input
            spars1(0).Value = CmbSlip.SelectedItem.ToString

            spars1(1) = New SqlParameter("@Centre", SqlDbType.VarChar, 20)
            spars1(1).Direction = ParameterDirection.Input
            ' Only the first checked centre identifies the slip, while the dues query below uses
            ' every checked centre.
            spars1(1).Value = clstudy.CheckedItems(0).ToString.Substring(0, 2)
            Dim dr1 As DataTable
            Dim dr As DataTable
            Dim spars(2) As SqlParameter
            spars(0) = New SqlParameter("@centres", SqlDbType.VarChar, 1000)
            spars(0).Direction = ParameterDirection.Input
            spars(0).Value = cntr1

            spars(1) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            spars(1).Direction = ParameterDirection.Input
            spars(1).Value = insdate1

            spars(2) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            spars(2).Direction = ParameterDirection.Input
            spars(2).Value = insdate2
            dr = New DataTable

            dr1 = New DataTable
            dr1 = enrcheck("sp_get_DepositSlipDate", spars1)
            ' With no date found, the deposit fields are unlocked and reset so an ordinary save
            ' stays possible, and no grid is loaded.
            If dr1.Rows.Count = 0 Then
                t_slipno.Enabled = True
                t_depodate.Enabled = True
                t_depodate.Text = "ddMMyyyy"
                MsgBox("No data found")
                Return
            Else
                t_slipno.Enabled = False
                t_depodate.Enabled = False
                t_slipno.Text = CmbSlip.SelectedItem.ToString
                ' Bdeposit_Click later parses this text with ParseExact and "ddMMyyyy", so the
                ' procedure's first cell has to come back in that form for the save to proceed.
                t_depodate.Text = dr1.Rows(0).Item(0).ToString
            End If

            Dim dr2 As DataTable
            Dim spars2(2) As SqlParameter
            spars2(0) = New SqlParameter("@centres", SqlDbType.VarChar, 1000)
            spars2(0).Direction = ParameterDirection.Input
            spars2(0).Value = cntr1

            spars2(1) = New SqlParameter("@date1", SqlDbType.VarChar, 10)
            spars2(1).Direction = ParameterDirection.Input
            spars2(1).Value = insdate1

            spars2(2) = New SqlParameter("@date2", SqlDbType.VarChar, 10)
            spars2(2).Direction = ParameterDirection.Input
            spars2(2).Value = insdate2


            dr2 = New DataTable
            dr2 = enrcheck("[sp_get_DS_filter]", spars2)
            dr = enrcheck("sp_getfdues", spars)

            If dr.Rows.Count = 0 Then
                MsgBox("No data found")
                Return
            End If

            ' The rebinding repeats B_proceed_Click's steps, with the check column again at index
            ' 0 so the grid indices read later stay the same.
            source1.Filter = Nothing
            dgins.DataSource = Nothing
            dgins.Refresh()


            Dim dv As New DataView(dr)

            source1.DataSource = dv
            dgins.DataSource = Nothing
            dgins.Columns.Clear()
            dgins.Rows.Clear()
            dgins.Refresh()
            dgins.DataSource = dv


            Dim col As New DataGridViewCheckBoxColumn()
            col.Name = "c1"
            col.HeaderText = "Select"
            dgins.Columns.Insert(0, col)

            ' cmbfilter is refilled only after dues were found. An empty dues result returns
            ' earlier and keeps the old filter list.
            cmbfilter.Items.Clear()
            Dim dr3 As Short
            For dr3 = 0 To dr2.Rows.Count - 1
                cmbfilter.Items.Add(dr2.Rows(dr3).Item(0).ToString)
            Next
        Else

        End If

    End Sub

    Private Sub dgins_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgins.CellContentClick

    End Sub

    Private Sub CmbSlip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSlip.SelectedIndexChanged

    End Sub

  
End Class
