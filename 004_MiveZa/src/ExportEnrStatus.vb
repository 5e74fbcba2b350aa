' A Windows form that fetches enrollment-status rows through ExportDataEnr with the stored
' procedure sp_Sov_EnrFormPendingstatus and a mode string, then writes them to an Excel workbook
' in the temp folder and opens it. On load, mode "0" fills the caption of the first option button.
' Button2 maps the checked option to mode "1", "2" or "3", wraps the returned table in a fresh
' DataSet and hands it to ExportToExcel. ExportToExcel drives Excel through COM interop, one sheet
' per table, then saves, quits and launches the file.
Imports System.Data.SqlClient
Imports System.IO
Imports ExcelExportJ

Public Class ExportEnrStatus
    Private dt As New DataTable
    Private ds As New DataSet

    Private Sub ExportEnrStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Export Enrollment Status"


        ' Mode "0" is used here only for the caption text, read from the first cell of the first
        ' row.
        dt = ExportDataEnr("0", "sp_Sov_EnrFormPendingstatus")

        If dt.Rows.Count > 0 Then

            ' A first cell containing "Error" is read as a failure signal, so the caption falls
            ' back to fixed text instead of showing that message.
            If dt.Rows(0).Item(0).ToString.Contains("Error") = True Then

                MsgBox("Error: unable to get data for your request parameters", MsgBoxStyle.Information)
                optEnrStatus.Text = "The enrollment status of All Centre"
                Return
            Else
                optEnrStatus.Text = dt.Rows(0).Item(0).ToString
            End If
        Else
            MsgBox("No data is available for your request parameters", MsgBoxStyle.Information)
            Return
        End If
    End Sub

    ''' <summary>
    ''' Writes to the fixed name RegData.xlsx in the temp folder, deleting any earlier copy first so
    ''' each export replaces the last one.
    ''' </summary>
    Private Sub ExportDataToExcel(ByVal dss As DataSet)
        Dim sCurTime = Date.Now.ToString("ddMMyyyyHHmmss")
        Dim eXp As New ExcelExport

        Me.UseWaitCursor = True
        Cursor = Cursors.WaitCursor

        Try


            Dim sTempFldr As String

            sTempFldr = Path.GetTempPath

            ' Strips a "file:\" prefix if the temp path carries one, leaving a plain file-system
            ' path.
            sTempFldr = Replace(sTempFldr, "file:\", "")

            Dim sFileName As String
            sFileName = sTempFldr & "RegData.xlsx"
            If File.Exists(sFileName) Then
                File.Delete(sFileName)
            End If

            'FOR multiple TABLES
            eXp.ExportToExcel(dss, sFileName)

            ' On Unix the file is opened through xdg-open, with the path wrapped in quotes so
            ' spaces survive; elsewhere the shell opens it by its extension.
            If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & sFileName & """") Else System.Diagnostics.Process.Start(sFileName)

        Catch ex As Exception
            MsgBox("Exc:" & ex.Message.ToString)
        Finally
            UseWaitCursor = False
        End Try

        ' Reached on both paths because the Catch handles every exception, so the cursor is always
        ' restored.
        Cursor = Cursors.Default

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A new table and DataSet are needed on each click, because a DataTable can belong to only
        ' one DataSet and adding it again would throw.
        dt = New DataTable
        ds = New DataSet
        Me.UseWaitCursor = True
        Cursor = Cursors.WaitCursor
        ' FileName becomes the worksheet name; if no option is checked, dt stays the empty table
        ' above and the no-data branch runs.
        Dim FileName As String = Nothing
        If optEnrStatus.Checked = True Then
            dt = ExportDataEnr("1", "sp_Sov_EnrFormPendingstatus")
            FileName = "Enr_status_of_All_Centres"

        ElseIf optFormEntry.Checked = True Then
            dt = ExportDataEnr("2", "sp_Sov_EnrFormPendingstatus")
            FileName = "FormEntryMade_Enr_Not_Completed"

        ElseIf optNEFT.Checked = True Then
            dt = ExportDataEnr("3", "sp_Sov_EnrFormPendingstatus")
            FileName = "NEFT_Made_No_FormEntry_No_Enr"

        End If

        If dt.Rows.Count > 0 Then

            If dt.Rows(0).Item(0).ToString.Contains("Error") = True Then
                MsgBox("Error: unable to get data for your request parameters", MsgBoxStyle.Information)
            End If
            ds.Tables.Add(dt)

            Dim sCurTime As Date = Date.Now
            ' The timestamp has day, month, year, hour, minute and second with no separators, so
            ' exports made in different seconds get different file names.
            Dim sFileID As String = sCurTime.ToString("ddMMyyyyHHmmss")
            Dim sTempFldr As String = Path.GetTempPath()
            sTempFldr = Replace(sTempFldr, "file:\", "")

            Dim outputPath As String = sTempFldr & "Data_" + sFileID + ".xlsx"
            ExportToExcel(ds, outputPath, FileName)
            Cursor = Cursors.Arrow
            Me.UseWaitCursor = False

        Else
            Cursor = Cursors.Arrow
            Me.UseWaitCursor = False
            MsgBox("No data is available for your request parameters", MsgBoxStyle.Information)
            Return
        End If

    End Sub

    Public Sub ExportToExcel(dataSet As DataSet, outputPath As String, ByVal FileName As String)
        Dim excelApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            ' Create the Excel Application object
            excelApp = New Microsoft.Office.Interop.Excel.Application

            ' Add a new Excel Workbook 
            Dim excelWorkBook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add()
            Dim excelWorksheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim Sheet As Integer = 0
            Dim i As Int32
            ' Loop through each DataTable in the DataSet
            ' and fill it in a separate Excel Worksheet
            For Each table As DataTable In dataSet.Tables
                Sheet += 1
                ' Add sheet
                Dim data As Object(,) = New Object(table.Rows.Count, table.Columns.Count - 1) {}


                ' Create DataTable Column heading in the Excel Worksheets

                For i = 0 To table.Columns.Count - 1
                    data(0, i) = table.Columns(i).ColumnName
                Next

                For c = 0 To table.Columns.Count - 1
                    For r = 0 To table.Rows.Count - 1
                        data(r + 1, c) = table.Rows(r).ItemArray(c)
                    Next

                Next

                ' Turns the column count into the last Excel column letter, up to two letters: 4
                ' columns gives 3 Mod 26 = 3, "D"; 30 columns gives 29 \ 26 - 1 = 0, "A", then 29
                ' Mod 26 = 3, "D", so "AD".
                Dim ExcelCol As String = String.Empty
                Dim baseCols As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
                Dim bLen As Integer = baseCols.Length
                If table.Columns.Count > bLen Then
                    ExcelCol = baseCols.Substring((table.Columns.Count - 1) \ bLen - 1, 1)
                End If
                ExcelCol += baseCols.Substring((table.Columns.Count - 1) Mod bLen, 1)


                ' Sheet counts tables from 1, so each new sheet goes in ahead of the sheet at that
                ' 1-based position in the workbook.
                excelWorksheet = CType(excelWorkBook.Sheets.Add(Before:=excelWorkBook.Sheets(Sheet), Count:=1, Type:=Microsoft.Office.Interop.Excel.XlSheetType.xlWorksheet), Microsoft.Office.Interop.Excel.Worksheet)

                ' Rename the Worksheet as the table Name
                excelWorksheet.Name = FileName
                ' The range matches the array exactly, for example A1:D4 for 3 rows and 4 columns,
                ' so one Value2 assignment writes the whole table in a single COM call.
                Dim range As String = String.Format(("A1:{0}{1}"), ExcelCol, table.Rows.Count + 1)
                excelWorksheet.Range(range).Value2 = data


                ' Make the headers bold
                CType(excelWorksheet.Rows(1), Microsoft.Office.Interop.Excel.Range).Font.Bold = True

                ' References are cleared and the garbage collector is forced to run finalizers so
                ' the COM wrappers release Excel and its process can exit.
                excelWorksheet = Nothing
            Next

            ' Save the Excel Workbook and Quit the Excel Application
            excelWorkBook.SaveAs(Filename:=outputPath, FileFormat:=Microsoft.Office.Interop.Excel.XlFileFormat.xlOpenXMLWorkbook, AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlExclusive)
            excelWorkBook.Close(True)
            excelWorkBook = Nothing
            excelApp.Quit()
            excelApp = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()

            If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & outputPath & """") Else System.Diagnostics.Process.Start(outputPath)
            Me.UseWaitCursor = False

        Catch ex As Exception
            MsgBox("Exc:" & ex.Message.ToString)
        Finally
            ' Only reached with a live instance if something failed before Quit; alerts are turned
            ' off so Excel does not prompt to save, and any error here is swallowed.
            If excelApp IsNot Nothing Then
                Try
                    excelApp.DisplayAlerts = False
                    excelApp.Quit()
                Catch
                End Try
                excelApp = Nothing
                GC.Collect()
                GC.WaitForPendingFinalizers()
            End If
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub t_date1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_date1.GotFocus
        ' The text "ddMMyyyy" acts as a placeholder: it is cleared on focus and put back on
        ' leaving if the box is blank.
        If Trim(t_date1.Text) = "ddMMyyyy" Then

            t_date1.Text = ""
        End If
    End Sub

    Private Sub t_date1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_date1.LostFocus
        If Trim(t_date1.Text) = "" Then
            t_date1.Text = "ddMMyyyy"
        End If
    End Sub

    Private Sub t_date1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_date1.TextChanged

    End Sub

    ''' <summary>
    ''' Same placeholder handling for the second date box.
    ''' </summary>
    Private Sub t_date2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_date2.GotFocus
        If Trim(t_date2.Text) = "ddMMyyyy" Then

            t_date2.Text = ""
        End If
    End Sub

    Private Sub t_date2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles t_date2.LostFocus
        If Trim(t_date2.Text) = "" Then
            t_date2.Text = "ddMMyyyy"
        End If
    End Sub


End Class
