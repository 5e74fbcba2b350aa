' Builds report and SMS views from the test-date, test-centre and test-name inputs, and imports a
' seating schedule from an Excel sheet into SQL Server. Each report button parses the date, cuts
' the centre code at its colon, picks a candidate mode from two check boxes, sets REPORTNUMBER and
' a caption, then docks the shared viewrepl form inside Home.Panel7. The import reads the first
' sheet whose name contains "xpschedule" into a typed table and stamps each row with DEFAULTRCCODE
' and DEFAULTUSER. It then runs sp_cleanmschedulet, bulk-copies the rows into dbo.mschedulet and
' runs sp_checkmschedulet, whose first result cell becomes the user message.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data
Imports System.IO
Imports System.Globalization
Partial Public Class testschedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the seat-label view (report 5) for the chosen date, centre, test name and candidate
    ''' mode.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' An empty date or a test-centre text under three characters does nothing.
        If (Not (Me.cmbtdate.Text.ToString() = "")) AndAlso Me.cmbtest.Text.ToString.Length >= 3 Then
            ' The date text must be in dd-MM-yyyy form, or ParseExact throws a FormatException.
            ' For example, 05-03-2024 becomes 2024-03-05.
            Dim dtt As DateTime = DateTime.ParseExact(Me.cmbtdate.Text.ToString, "dd-MM-yyyy", CultureInfo.InvariantCulture)
            ' The yyyy-MM-dd text is the form passed on as current_testdate in the branch below.
            Dim cmbtdates As String = dtt.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
       
            'running report
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                ' ParseExact has already accepted the text, so these substrings pick year, month
                ' and day in turn: 05-03-2024 gives 2024-03-05, the same text as cmbtdates.
                viewrepl.current_testdate = Me.cmbtdate.Text.Substring(6, 4).ToString() & "-" & Me.cmbtdate.Text.Substring(3, 2).ToString() & "-" & Me.cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = cmbtdates
            End If
            ' The centre code is the text before the first colon, so "ABC:Some Centre" gives
            ' "ABC". Text with no colon makes IndexOf return -1, and Substring then throws.
            viewrepl.current_testcentre = Me.cmbtest.Text.ToString.Substring(0, Me.cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = Me.cmbTestName.Text.ToString

            ' All four check-box combinations are covered, so Mode is always set: both ticked or
            ' neither gives "All", and a single tick gives that one group.
            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                viewrepl.Mode = "Enrolled"
            End If


            ' REPORTNUMBER is a shared value set before the view is shown, and it is the only
            ' setting that tells this handler's report apart from those of the other report
            ' buttons here.
            REPORTNUMBER = 5
            viewrepl.Label1.Text = "View - Seat Labels"
            ' A form must stop being top-level before it can be added to another control's
            ' Controls collection, or WinForms throws.
            viewrepl.TopLevel = False
            ' Clearing the panel first leaves the report view as the only child, which then fills
            ' it through Dock = Fill.
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()

        End If
 
    End Sub
    ''' <summary>
    ''' Same steps as the seat-label handler, but for the control sheet, report 6.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If (Not (Me.cmbtdate.Text.ToString() = "")) AndAlso Me.cmbtest.Text.ToString.Length >= 3 Then
            Dim dtt As DateTime = DateTime.ParseExact(Me.cmbtdate.Text.ToString, "dd-MM-yyyy", CultureInfo.InvariantCulture)
            Dim cmbtdates As String = dtt.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
           
            'running report
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = Me.cmbtdate.Text.Substring(6, 4).ToString() & "-" & Me.cmbtdate.Text.Substring(3, 2).ToString() & "-" & Me.cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = cmbtdates
            End If
            viewrepl.current_testcentre = Me.cmbtest.Text.ToString.Substring(0, Me.cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = Me.cmbTestName.Text.ToString

            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                viewrepl.Mode = "Enrolled"
            End If


            ' Report 6 selects the control sheet.
            REPORTNUMBER = 6
            viewrepl.Label1.Text = "View - Control Sheet"
            viewrepl.TopLevel = False
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the other report handlers, for the session 1 attendance sheet, report 7.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If (Not (Me.cmbtdate.Text.ToString() = "")) AndAlso Me.cmbtest.Text.ToString.Length >= 3 Then
            Dim dtt As DateTime = DateTime.ParseExact(Me.cmbtdate.Text.ToString, "dd-MM-yyyy", CultureInfo.InvariantCulture)
            Dim cmbtdates As String = dtt.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

            'running report
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = Me.cmbtdate.Text.Substring(6, 4).ToString() & "-" & Me.cmbtdate.Text.Substring(3, 2).ToString() & "-" & Me.cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = cmbtdates
            End If

            viewrepl.current_testcentre = Me.cmbtest.Text.ToString.Substring(0, Me.cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = Me.cmbTestName.Text.ToString

            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                viewrepl.Mode = "Enrolled"
            End If


            ' Report 7 selects the session 1 attendance sheet.
            REPORTNUMBER = 7
            viewrepl.Label1.Text = "View - Session 1 Attendance Sheet"
            viewrepl.TopLevel = False
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the other report handlers, for the session 2 attendance sheet, report 8.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' This handler also requires the centre text to have at least four characters.
        If (Not (Me.cmbtdate.Text.ToString() = "")) AndAlso Me.cmbtest.Text.ToString.Length >= 4 Then
            Dim dtt As DateTime = DateTime.ParseExact(Me.cmbtdate.Text.ToString, "dd-MM-yyyy", CultureInfo.InvariantCulture)
            Dim cmbtdates As String = dtt.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
           
            'running report
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = Me.cmbtdate.Text.Substring(6, 4).ToString() & "-" & Me.cmbtdate.Text.Substring(3, 2).ToString() & "-" & Me.cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = cmbtdates
            End If
            viewrepl.current_testcentre = Me.cmbtest.Text.ToString.Substring(0, Me.cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = Me.cmbTestName.Text.ToString

            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                viewrepl.Mode = "Enrolled"
            End If

            ' Report 8 selects the session 2 attendance sheet.
            REPORTNUMBER = 8
            viewrepl.Label1.Text = "View - Session 2 Attendance Sheet"
            viewrepl.TopLevel = False
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as the other report handlers, for the online-candidate list, report 9.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If (Not (Me.cmbtdate.Text.ToString() = "")) AndAlso Me.cmbtest.Text.ToString.Length >= 3 Then
            Dim dtt As DateTime = DateTime.ParseExact(Me.cmbtdate.Text.ToString, "dd-MM-yyyy", CultureInfo.InvariantCulture)
            Dim cmbtdates As String = dtt.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)

            'running report
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = Me.cmbtdate.Text.Substring(6, 4).ToString() & "-" & Me.cmbtdate.Text.Substring(3, 2).ToString() & "-" & Me.cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = cmbtdates
            End If
            viewrepl.current_testcentre = Me.cmbtest.Text.ToString.Substring(0, Me.cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = Me.cmbTestName.Text.ToString

            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                viewrepl.Mode = "Enrolled"
            End If

            ' Report 9 selects the online-candidate list.
            REPORTNUMBER = 9
            viewrepl.Label1.Text = "View - Online candidates"
            viewrepl.TopLevel = False
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()
        End If
    End Sub
    ''' <summary>
    ''' Shows the scheduleSMS form instead of a report, after storing the date and centre on
    ''' viewrepl. TestName, Mode and REPORTNUMBER are left as earlier handlers set them.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' The date text must be empty or dd-MM-yyyy, or ParseExact stops the handler with an
        ' exception.
        If Not (Me.cmbtdate.Text = "") AndAlso Me.cmbtest.Text.ToString.Length >= 3 Then
            Dim dtt As DateTime = DateTime.ParseExact(Me.cmbtdate.Text.ToString, "dd-MM-yyyy", CultureInfo.InvariantCulture)
            Dim cmbtdates As String = dtt.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
            ' Both branches yield yyyy-MM-dd text for a date that ParseExact accepted.
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = Me.cmbtdate.Text.Substring(6, 4).ToString() & "-" & Me.cmbtdate.Text.Substring(3, 2).ToString() & "-" & Me.cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = cmbtdates
            End If
            ' Text without a colon makes this Substring throw, as in the report handlers.
            viewrepl.current_testcentre = Me.cmbtest.Text.ToString.Substring(0, Me.cmbtest.Text.IndexOf(":"))

            ' The SMS form is docked into Home.Panel7 the same way the report view is.
            scheduleSMS.TopLevel = False
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(scheduleSMS)
            scheduleSMS.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            scheduleSMS.Dock = DockStyle.Fill
            scheduleSMS.Show()
        End If
    End Sub
    ''' <summary>
    ''' Imports seating rows from an Excel workbook into dbo.mschedulet, then reports the outcome of
    ''' the server-side check.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' The OLE DB Excel providers used below exist only on Windows, so the import stops at once
        ' on Unix.
        If Environment.OSVersion.Platform = PlatformID.Unix Then MsgBox("Importing an Excel sheet needs the Windows ACE OLE DB provider (Microsoft.ACE.OLEDB.12.0).") : Exit Sub
        Dim file As String = ""
        Dim conn As New OleDbConnection
        Dim connExcel As New OleDbConnection
        Dim importfile As New OpenFileDialog
        With importfile
            .InitialDirectory = "C:\"
            .DefaultExt = "*.xls"
            ' Cancelling the dialog ends the import before any connection is opened.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                file = .FileName
            Else
                Exit Sub
            End If
        End With
        If (connExcel.State = ConnectionState.Open) Then
            connExcel.Close()
        End If
        ' A path containing ".xlsx" uses the ACE 12.0 provider, and any other path uses Jet 4.0
        ' with the older Excel 8.0 format. HDR=YES treats the first sheet row as column names.
        If (InStr(file, ".xlsx") > 0) Then
            connExcel.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & file & ";Extended Properties=""Excel 12.0 Xml;HDR=YES"";"
        Else
            connExcel.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file & ";Extended Properties=""Excel 8.0;HDR=Yes"";"
        End If
        ' Opening the connection throws if the file is missing or the provider is not installed,
        ' and nothing here catches that.
        connExcel.Open()
        Dim sheetName As String = "" 'retrieves the sheet name of your workbook
        ' Walks the workbook's tables and stops at the first whose name contains "XPSCHEDULE" in
        ' any letter case. If none matches, sheetName keeps the last name seen.
        For i As Int16 = 0 To connExcel.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing).Rows.Count - 1
            sheetName = connExcel.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing).Rows(i)("TABLE_NAME").ToString
            If InStr(UCase(sheetName), UCase("xpschedule")) Then Exit For
        Next
        ' The test is repeated so that a loop ending without a match can be told apart from one
        ' that exited early.
        If InStr(UCase(sheetName), UCase("xpschedule")) = 0 Then
            MsgBox("Incorrect Sheet name.")
        Else
            Dim dt As New DataTable
            ' The typed columns set the shape the bulk copy maps from. Fill matches the sheet's
            ' header names to these columns, and positions 8 and 9 are Regcentre and SovUser.
            dt.Columns.AddRange(New DataColumn() {New DataColumn("Slno", GetType(Int32)), New DataColumn("Testcentre", GetType(String)), New DataColumn("Testdate", GetType(DateTime)), New DataColumn("Regno", GetType(String)), New DataColumn("Roomname", GetType(String)), New DataColumn("Seatno", GetType(Int16)), New DataColumn("Session1OMR", GetType(String)), New DataColumn("Session2OMR", GetType(String)), New DataColumn("Regcentre", GetType(String)), New DataColumn("SovUser", GetType(String))})
            Using adapter As New OleDbDataAdapter("SELECT * FROM [" & sheetName & "]", connExcel)
                adapter.Fill(dt)
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Every imported row gets the current centre code and user, whatever the sheet
                    ' held in those columns.
                    dt.Rows(i)(8) = DEFAULTRCCODE
                    dt.Rows(i)(9) = DEFAULTUSER
                Next
            End Using
            connExcel.Close()
            Dim con As String = CN1
            Using connection As New SqlConnection(con)
                ' The mappings below join table column names to server column names, so a sheet's
                ' column order does not matter once Fill has loaded it. Session1OMR and
                ' Session2OMR go to omr and omr1.
                Using sqlBulkCopy As New SqlBulkCopy(connection)
                    sqlBulkCopy.DestinationTableName = "dbo.mschedulet"
                    sqlBulkCopy.ColumnMappings.Add("Slno", "slno")
                    sqlBulkCopy.ColumnMappings.Add("Testcentre", "testcentre")
                    sqlBulkCopy.ColumnMappings.Add("Testdate", "testdate")
                    sqlBulkCopy.ColumnMappings.Add("Regno", "regno")
                    sqlBulkCopy.ColumnMappings.Add("Roomname", "roomname")
                    sqlBulkCopy.ColumnMappings.Add("Seatno", "seatno")
                    sqlBulkCopy.ColumnMappings.Add("Session1OMR", "omr")
                    sqlBulkCopy.ColumnMappings.Add("Session2OMR", "omr1")
                    sqlBulkCopy.ColumnMappings.Add("SovUser", "impby")
                    sqlBulkCopy.ColumnMappings.Add("Regcentre", "centre")
                    ' The connection must be open before WriteToServer, and it is closed on both
                    ' the success and failure paths.
                    connection.Open()
                    Try
                        Dim dtt As DataTable = New DataTable
                        Dim pvals(0) As SqlParameter
                        pvals(0) = New SqlParameter("@user", SqlDbType.NVarChar, 50)
                        pvals(0).Direction = ParameterDirection.Input
                        pvals(0).Value = DEFAULTUSER
                        ' sp_cleanmschedulet runs with the current user before the new rows are
                        ' written, and its result table is not used.
                        dtt = enrcheck("sp_cleanmschedulet", pvals)
                        ' If the procedure or the bulk write throws, the catch below shows the
                        ' error and returns, so the check procedure does not run.
                        sqlBulkCopy.WriteToServer(dt)
                        connection.Close()
                    Catch ex As Exception
                        connection.Close()
                        Dim allMessages As String = ex.ToString()
                        If allMessages.Length > 500 Then
                            MsgBox(allMessages.Substring(0, 500))
                        Else
                            MsgBox(allMessages)
                        End If
                        Exit Sub
                    End Try
                End Using
            End Using
            Try
                Dim dttb As DataTable = New DataTable
                Dim p2vals(0) As SqlParameter
                p2vals(0) = New SqlParameter("@user", SqlDbType.NVarChar, 50)
                p2vals(0).Direction = ParameterDirection.Input
                p2vals(0).Value = DEFAULTUSER
                ' sp_checkmschedulet runs for the same user after the write, and only the first
                ' cell of its first row is read. An empty result shows no message at all.
                dttb = enrcheck("sp_checkmschedulet", p2vals)
                If (dttb.Rows.Count > 0) Then
                    ' A cell containing "Error" is shown without its first six characters, so a
                    ' value such as "Error:row 4" is shown as "row 4". Any other text is appended
                    ' to the completion message.
                    If (InStr(dttb.Rows(0).Item(0).ToString, "Error") > 0) Then
                        MsgBox("Please correct the Error(s) and try import again, " & dttb.Rows(0).Item(0).ToString.Substring(6))

                    Else
                        MsgBox("Completed importing.." & dttb.Rows(0).Item(0).ToString)

                    End If
                End If
            Catch ex As Exception
                Dim allMessages As String = ex.ToString()
                If allMessages.Length > 500 Then
                    MsgBox(allMessages.Substring(0, 500))
                Else
                    MsgBox(allMessages)
                End If
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Tries to end one running Excel process. It returns False when the kill call returns
    ''' normally, and True when any step throws.
    ''' </summary>
    Private Function CloseAllResidentExcels() As Boolean
        CloseAllResidentExcels = False
        Try
            ' GetProcessesByName returns an empty array when no Excel process runs. Indexing it
            ' then throws, so the function returns True.
            Dim localByName As Process() = Process.GetProcessesByName("EXCEL")
            ' Only the first process found is killed, even when several Excel processes are
            ' running.
            Dim excelProcess As Process = Process.GetProcessById(localByName(0).Id)
            excelProcess.Kill()
        Catch exception As Exception
            CloseAllResidentExcels = True
        End Try
    End Function
End Class
