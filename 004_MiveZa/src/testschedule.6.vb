' Builds a test schedule report and opens it in Excel. The button handler turns the chosen date
' into yyyy-MM-dd text and passes it, with the test centre code, DEFAULTRCCODE and DEFAULTUSER, to
' enrcheck running "sp_xpschedule". If the returned table's first cell holds no "Error", it waits
' for CloseAllResidentExcels to succeed, copies the table into a new workbook under the temp
' folder and opens the file. Changing the test name clears the status grid and the test list.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization
Imports Microsoft.Office.Interop
Partial Public Class testschedule
    Inherits System.Windows.Forms.Form

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim convtdate As Date
        ' cmbtdate must hold dd-MM-yyyy text, which becomes yyyy-MM-dd; any other text, including
        ' empty, makes the handler return without doing anything.
        If Not Date.TryParseExact(cmbtdate.Text.ToString, "dd-MM-yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, convtdate) Then Exit Sub
        Dim dtConDate As String = convtdate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        ' The date text is already known to parse by here, so in practice only an empty cmbtest
        ' stops the report.
        If cmbtdate.Text <> "" And cmbtest.Text <> "" Then
                Dim dt As DataTable = New DataTable
                Dim prmAr(3) As SqlParameter
                prmAr(0) = New SqlParameter("@testdate", SqlDbType.NVarChar, 10)
                prmAr(0).Direction = ParameterDirection.Input
                prmAr(0).Value = dtConDate
            ' For these two centre codes the same yyyy-MM-dd text is rebuilt by slicing the
            ' validated input: "05-03-2024" gives "2024" & "-" & "03" & "-" & "05".
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                prmAr(0).Value = cmbtdate.Text.Substring(6, 4).ToString & "-" & cmbtdate.Text.Substring(3, 2).ToString & "-" & cmbtdate.Text.Substring(0, 2).ToString
            Else
                prmAr(0).Value = dtConDate
            End If

            prmAr(1) = New SqlParameter("@testcentre", SqlDbType.NVarChar, 10)
                prmAr(1).Direction = ParameterDirection.Input
                ' Sends the text before the first colon, so "T01:Main Hall" gives "T01"; with no
                ' colon IndexOf returns -1 and Substring throws.
                prmAr(1).Value = cmbtest.Text.ToString.Substring(0, cmbtest.Text.IndexOf(":"))
                prmAr(2) = New SqlParameter("@centre", SqlDbType.NVarChar, 10)
                prmAr(2).Direction = ParameterDirection.Input
                prmAr(2).Value = DEFAULTRCCODE


                prmAr(3) = New SqlParameter("@by", SqlDbType.NVarChar, 50)
                prmAr(3).Direction = ParameterDirection.Input
                prmAr(3).Value = DEFAULTUSER


                Me.Cursor = Cursors.WaitCursor
                Dim dtnew As New DataTable
                dtnew = enrcheck("sp_xpschedule", prmAr)
                ' InStr returns a 1-based position, or 0 when "Error" is absent; Rows(0) needs the
                ' procedure to return at least one row.
                Dim errorPos = InStr(dtnew.Rows(0)(0).ToString, "Error")
                If errorPos > 0 Then
                    MsgBox("Error in creating Report, Please try again.")
                    Exit Sub
                Else
                    ' Repeats until CloseAllResidentExcels returns True; the loop has no other
                    ' exit.
                    While True
                        If CloseAllResidentExcels() = True Then
                            Exit While
                        End If
                    End While
                End If

                Dim ex As Microsoft.Office.Interop.Excel.Application
                Dim wb As Microsoft.Office.Interop.Excel.Workbook
                Dim xSht As Microsoft.Office.Interop.Excel.Worksheet
                Dim strPath As String
                Dim strTempFile As String
                Dim x As Integer
                Dim y As Integer
                ex = New Microsoft.Office.Interop.Excel.Application()
                With ex
                    .SheetsInNewWorkbook = 1
                    wb = .Workbooks.Add()
                    .Worksheets(1).Select()
                    Dim idx As Integer
                    x = 1
                    ' Row 1 holds the column names in bold, one per worksheet column.
                    For idx = 0 To dtnew.Columns.Count - 1
                        .Cells(1, x).value = dtnew.Columns(idx).ColumnName
                        .Cells(1, x).EntireRow.Font.Bold = True
                        x = x + 1
                    Next
                    x = 2
                    y = 1
                    ' Fills the sheet column by column from row 2: with 2 columns and 3 rows,
                    ' cells (2,1),(3,1),(4,1) come first, then (2,2),(3,2),(4,2).
                    For idx = 0 To dtnew.Columns.Count - 1
                        x = 2
                        For idy = 0 To dtnew.Rows.Count - 1
                            .Cells(x, y).Value = dtnew.Rows(idy).ItemArray(idx)
                            x = x + 1
                        Next
                        y = y + 1
                    Next
                    strTempFile = IO.Path.GetTempPath
                    ' Removes a "file:\" prefix if the temp path carries one, so it can be used as
                    ' a plain file path.
                    strTempFile = Replace(strTempFile, "file:\", "")
                    strPath = strTempFile & "ExportRegDataSeatindPlan.xlsx"
                    ' Deleting any earlier export lets SaveAs write a fresh file under the same
                    ' fixed name on each run.
                    If IO.File.Exists(strPath) Then
                        IO.File.Delete(strPath)
                    End If
                    wb.SaveAs(strPath)
                    wb.Close()
                    ex.Quit()
                    Try
                        ' On Unix the file is handed to xdg-open with the path quoted; elsewhere
                        ' Process.Start opens it with its associated application.
                        If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & strPath & """") Else System.Diagnostics.Process.Start(strPath)
                    Catch ex1 As Exception
                        ' Shows the full exception text; the workbook is already saved and Excel
                        ' has quit.
                        MsgBox(ex1.ToString)
                        Exit Try
                    Finally
                        wb = Nothing
                        wb = Nothing
                        ex = Nothing
                    End Try
                End With

            End If
    End Sub
    ''' <summary>
    ''' A new test name voids the earlier test list and results, so the user must pick a test again
    ''' before Button15 can run.
    ''' </summary>
    Private Sub cmbTestName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTestName.SelectedIndexChanged
        dgstatus.DataSource = Nothing
        cmbtest.Items.Clear()
        cmbtest.Text = ""
    End Sub
End Class
