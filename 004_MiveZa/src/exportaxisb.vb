' Exports transaction rows for a date range to an Excel workbook and opens it. The user types two
' ddMMyyyy dates, picks which date column to filter on, and clicks Button4, which calls
' getSqlData. getSqlData converts the dates to yyyy-MM-dd, fetches a table through ExportAxisdata
' with a stored procedure name and a filter label, and passes non-empty results to
' ExportDataToExcel. A list box and the wait cursor show progress, and a note appears only while
' the CR Date option is selected.
Imports System.Data.OleDb
Imports ExcelExportJ
Imports MiveZa.global1
Public Class exportaxisb

    Private Sub exportaxisb_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        lblNote.Text = "CRDate may not be accurately captured, we suggest you use first processed date + or - 3 dates and filter with CRDate"
        lblNote.Visible = False
        PlsWaitListBox.Visible = False

    End Sub

    ''' <summary>
    ''' The text boxes use "ddMMyyyy" as placeholder text, cleared on focus and restored on leaving
    ''' when empty.
    ''' </summary>
    Private Sub t_date1_GotFocus(sender As System.Object, e As System.EventArgs) Handles t_date1.GotFocus
        If t_date1.Text = "ddMMyyyy" Then
            t_date1.Text = ""
        End If

    End Sub

    Private Sub t_date1_LostFocus(sender As System.Object, e As System.EventArgs) Handles t_date1.LostFocus

        If t_date1.Text = "" Then
            t_date1.Text = "ddMMyyyy"
        End If

    End Sub

    Private Sub t_date2_GotFocus(sender As System.Object, e As System.EventArgs) Handles t_date2.GotFocus

        If t_date2.Text = "ddMMyyyy" Then
            t_date2.Text = ""
        End If

    End Sub

    Private Sub t_date2_LostFocus(sender As System.Object, e As System.EventArgs) Handles t_date2.LostFocus

        If t_date2.Text = "" Then
            t_date2.Text = "ddMMyyyy"
        End If

    End Sub
    ''' <summary>
    ''' Returns no value; every failure is reported by message box and ends the call early.
    ''' </summary>
    Private Function getSqlData()

        Dim dss As DataSet = New DataSet
        Dim fromDate As String = ""
        Dim toDate As String = ""

        ' The placeholder counts as non-empty, so an untouched box reaches ParseExact, fails, and
        ' shows the conversion error.
        If t_date1.Text <> "" And t_date2.Text <> "" Then


            If Trim(t_date1.Text) <> "" Then
                Dim FrmDate As Date
                Try
                    ' Exact parsing with the invariant culture accepts only eight digits in day,
                    ' month, year order, which are rewritten below as year-month-day with dashes.
                    FrmDate = DateTime.ParseExact(Trim(t_date1.Text), "ddMMyyyy", Globalization.CultureInfo.InvariantCulture)
                    Dim dtFromDate As Date = Convert.ToDateTime(FrmDate)
                    fromDate = dtFromDate.ToString("yyyy-MM-dd")
                Catch ex As Exception
                    MsgBox("From Date Conversion Error.")
                    Exit Function
                End Try

            End If
            If Trim(t_date2.Text) <> "" Then
                Dim toDateT As Date
                Try
                    toDateT = DateTime.ParseExact(Trim(t_date2.Text), "ddMMyyyy", Globalization.CultureInfo.InvariantCulture)
                    Dim dtToDate As Date = Convert.ToDateTime(toDateT)
                    toDate = dtToDate.ToString("yyyy-MM-dd")
                Catch ex As Exception
                    MsgBox("To Date Conversion Error.")
                    Exit Function
                End Try
            End If
            Try
                Dim dtbExportAxisB As New DataTable
                Dim filterString As String = ""
                ' The label of the selected option goes to the query as the filter column; with
                ' none selected it stays empty.
                If optCRDate.Checked = True Then
                    filterString = "CR Date"
                ElseIf optFirstProcessDate.Checked = True Then
                    filterString = "First ProcessedOn Date"
                ElseIf optLastProcessDate.Checked = True Then
                    filterString = "Last ProcessedOn Date"
                End If
                dtbExportAxisB = ExportAxisdata(fromDate, toDate, "sp_exportaxisbtxn", filterString)
                If dtbExportAxisB.Rows.Count > 0 Then
                    ' A first cell containing "Error" is treated as a failure signal from the
                    ' query, not as data.
                    If dtbExportAxisB.Rows(0).Item(0).ToString().Contains("Error") Then
                        MsgBox("Server Error")
                    Else
                        PlsWaitListBox.Visible = True
                        PlsWaitListBox.Items.Add(("Please Wait .... "))

                        ' The table is wrapped in a new DataSet because the exporter takes a
                        ' DataSet.
                        dss.Tables.Add(dtbExportAxisB)
                        ExportDataToExcel(dss)
                    End If
                Else
                    MsgBox("No data is available for the requested parameters")
                End If
            Catch ex As Exception
                MsgBox("Fill Table Error")
                Exit Function
            End Try

        End If
        ' Skipped on early exits; Button4_Click's Finally resets the cursor in every case.
        Me.Cursor = Cursors.Default
    End Function
    Private Sub ExportDataToExcel(ByVal dss As DataSet)
        Dim ExcelExp As ExcelExportJ.ExcelExport = New ExcelExportJ.ExcelExport
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim tempPath = System.IO.Path.GetTempPath()
            ' Removes a "file:\" prefix so the temp path can be used as a plain file path.
            tempPath = Replace(tempPath, "file:\", "")
            Dim excelPath As String = tempPath & "CorFinExportAxisBtxn.xlsx"

            ' The workbook always has the same name in the temp folder, so an earlier export is
            ' deleted before writing.
            If (System.IO.File.Exists(excelPath)) Then
                System.IO.File.Delete(excelPath)
            End If
            ExcelExp.ExportToExcel(dss, excelPath)
            ' On Unix the file is opened with xdg-open and the path is quoted in case it has
            ' spaces; elsewhere the shell opens it with the associated application.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & excelPath & """") Else Process.Start(excelPath)
            PlsWaitListBox.Visible = False
        Catch ex As Exception
            ' Export or launch errors are shown, but the please-wait list box then stays visible.
            MsgBox("Exc:" & ex.Message.ToString)
        Finally

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        Me.Cursor = Cursors.WaitCursor

        ' Clears the previous run's please-wait entry so only one is shown.
        PlsWaitListBox.Items.Clear()
        Try
            getSqlData()
        Catch ex As Exception
            MsgBox("Fill Table Error")
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Shows the note about CR Date accuracy only while that option is checked.
    ''' </summary>
    Private Sub optCRDate_CheckedChanged(sender As Object, e As EventArgs) Handles optCRDate.CheckedChanged
        If optCRDate.Checked = True Then
            lblNote.Visible = True
        Else
            lblNote.Visible = False
        End If
    End Sub

    Private Sub optFirstProcessDate_CheckedChanged(sender As Object, e As EventArgs) Handles optFirstProcessDate.CheckedChanged
        lblNote.Visible = False
    End Sub

    Private Sub optLastProcessDate_CheckedChanged(sender As Object, e As EventArgs) Handles optLastProcessDate.CheckedChanged
        lblNote.Visible = False
    End Sub
End Class
