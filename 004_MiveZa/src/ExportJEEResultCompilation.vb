' A form that exports a result compilation to Excel for the centre codes typed into txtCC. A click
' on B_proceed checks that the box holds real input, then times a fetch through global1.ExportData
' with the stored procedure name. If rows come back, they are written to a fixed xlsx file in the
' temp folder, which is then opened. The focus handlers show and clear a placeholder prompt in
' txtCC.
Imports ExcelExportJ
Imports System.IO

Public Class ExportJEEResultCompilation
    ''' <summary>
    ''' Shared by the proceed click, which resets and starts it before the export and reports the
    ''' elapsed time in the list box.
    ''' </summary>
    Private stopwatch As New Stopwatch

    Private Sub ExportJEEResultCompilation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PlsWaitListBox.Visible = False
        PlsWaitListBox.Items.Clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    Private Sub B_proceed_Click(sender As Object, e As EventArgs) Handles B_proceed.Click
        PlsWaitListBox.Items.Clear()
        Try

            ' The placeholder prompt counts as empty input. The same literal appears in the focus
            ' handlers, so all copies must match exactly.
            If txtCC.Text.ToString <> "" And txtCC.Text.ToString <> "Type a comma separated Centrecode(s)" Then
                PlsWaitListBox.Visible = True
                PlsWaitListBox.Items.Add("Please Wait .... ")
                stopwatch.Reset()
                stopwatch.Start()
                getJEEResultCompilation()
                PlsWaitListBox.Items.Add("Export is Over " + stopwatch.Elapsed.ToString)
                stopwatch.Reset()

            Else
                txtCC.Text = "Type a comma separated Centrecode(s)"
            End If
        Catch ex As Exception
            MsgBox("Fill Table Error")
        End Try

    End Sub


    Private Function getJEEResultCompilation()
        Dim ds As New DataSet
        Try
            Dim dt As New DataTable
            dt = global1.ExportData(txtCC.Text.ToString, "sp_Get_SOV_JEEResultCompilation")

            If dt.Rows.Count > 0 Then
                ' If the first cell contains "Error", the table is taken as an error report rather
                ' than data.
                If dt.Rows(0)(0).ToString.Contains("Error") = True Then
                    MsgBox("Server Error")
                Else
                    ds.Tables.Add(dt)
                    ExportDataToExcel(ds)
                End If

            Else
                MsgBox("No data is available for the requested parameters")
            End If
        Catch ex As Exception
            MsgBox("Fill Table Error")
        End Try
    End Function

    Private Sub ExportDataToExcel(ByVal dss As DataSet)
        Dim bk As New ExcelExport
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim path As String
            Dim localtemppath As String = System.IO.Path.GetTempPath
            ' Strips a "file:\" prefix so the result is a plain directory path.
            localtemppath = Replace(localtemppath, "file:\", "")
            path = localtemppath & "ExportResult.xlsx"
            ' The name is fixed, so each export overwrites the last. If that file is still open
            ' elsewhere, Delete throws and the catch below reports it.
            If File.Exists(path) Then
                File.Delete(path)
            End If

            bk.ExportToExcel(dss, path)
            ' On Unix, xdg-open gets the quoted path. Elsewhere the file opens through its default
            ' association.
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & path & """") Else Process.Start(path)

            PlsWaitListBox.Visible = False

        Catch ex As Exception
            MsgBox("Exc:" & ex.Message.ToString)

        Finally

        End Try
        ' Sits after the Try block, so the cursor is restored even after a caught exception.
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub txtCC_GotFocus(sender As Object, e As EventArgs) Handles txtCC.GotFocus
        If txtCC.Text = "Type a comma separated Centrecode(s)" Then
            txtCC.Text = ""
        End If
    End Sub

    Private Sub txtCC_LostFocus(sender As Object, e As EventArgs) Handles txtCC.LostFocus
        ' Restores the prompt when the box is left empty, which the proceed check then treats as
        ' no input.
        If txtCC.Text = "" Then
            txtCC.Text = "Type a comma separated Centrecode(s)"
        End If
    End Sub

    Private Sub txtCC_TextChanged(sender As Object, e As EventArgs) Handles txtCC.TextChanged

    End Sub
End Class
