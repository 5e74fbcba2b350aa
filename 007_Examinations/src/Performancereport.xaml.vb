' Lets the user pick centres, batches, a student id and a date range, then shows one of two
' Crystal reports filtered by those choices in the embedded viewer. On load the centre list is
' filled from a database function and the range defaults to the last three months. When focus
' leaves the centre list, the batch list is refilled from the selected centres' codes. Both report
' buttons build the same record selection formula from the current selections, point the report's
' first data source at the shared server settings, and hand the report to the viewer.
Imports System.Data.SqlClient
Imports Xceed.Wpf.Toolkit
Partial Public Class Performancereport
    ''' <summary>
    ''' The report objects are created once per window and reused, so each click overwrites the
    ''' previous selection formula. Performancerpt shows report1 and Previewrpt shows report2.
    ''' </summary>
    Dim report1 As New Report9
    Dim report2 As New Report10
    Private Sub performancereport1_Loaded(sender As Object, e As RoutedEventArgs) Handles performancereport1.Loaded
        Dim newcon1 As New SqlConnection(ExaminationsConnection)
        Try
            newcon1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            ' Jumping to finish skips filling the centre list and setting default dates, so after
            ' a failed connection the date pickers keep their markup values.
            GoTo finish
        End Try
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter
        ' "*" selects the all-centres function; any other value is passed as the parameter, and a
        ' Nothing value is sent as an empty string.
        If applicablecentres = "*" Then
            da = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", newcon1)
        Else
            da = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres) order by applicablecentre", newcon1)
            da.SelectCommand.Parameters.AddWithValue("@centres", If(applicablecentres, ""))
        End If
        
        da.SelectCommand.CommandType = CommandType.Text
        ' Fill leaves an already open connection open, which is why the connection is closed
        ' explicitly afterwards.
        da.Fill(dt)
        newcon1.Close()
        clcentres.Items.Clear()
        For Each row As DataRow In dt.Rows
            ' Only the first column is shown, and later code takes its first two characters as the
            ' centre code, so each returned value must begin with that code.
            clcentres.Items.Add(row(0).ToString())
        Next

        enddate.Value = Today()
        ' The range runs from three calendar months before today up to today.
        startdate.Value = DateAdd("m", -3, Today())
finish:
    End Sub

    Private Sub clcentres_LostFocus(sender As Object, e As RoutedEventArgs) Handles clcentres.LostFocus
        ' Codes are joined with no separator, so items "AB ..." and "CD ..." send "ABCD" to
        ' fn_bcodes. An item shorter than two characters makes Substring throw.
        Dim centreCodes As String = ""
        For Each t As String In clcentres.SelectedItems
            centreCodes = centreCodes & t.Substring(0, 2)
        Next
        ' Batch codes come from ScienceConnection, not the ExaminationsConnection used for the
        ' centre list.
        Dim newcon1 As New SqlConnection(ScienceConnection)
        Try
            newcon1.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub

        End Try
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter

        ' "batchcode" after the function call is a table alias, not an ORDER BY, so rows keep the
        ' order the function returns.
        da = New SqlDataAdapter("SELECT * FROM fn_bcodes (@centres) batchcode", newcon1)
        da.SelectCommand.Parameters.AddWithValue("@centres", centreCodes)

        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(dt)
        newcon1.Close()
        ' The batch list is rebuilt each time focus leaves the centre list, so any earlier batch
        ' selection is lost.
        clbatch.Items.Clear()
        For Each row As DataRow In dt.Rows
            clbatch.Items.Add(row(0).ToString())
        Next
    End Sub

    Private Sub Previewrpt_Click(sender As Object, e As RoutedEventArgs) Handles Previewrpt.Click

        Dim centreFilter As String = ""
        Dim batchFilter As String = ""
        Dim studentFilter As String = ""
        ' With no centre selected, the report is limited to the single centre in defaultsccode.
        If clcentres.SelectedItems.Count = 0 Then
            centreFilter = "{performancetab61.centre} ='" & defaultsccode & "'"
        Else
            ' For items "AB ..." and "CD ..." the loop yields in ["AB","CD"," and the two TrimEnd
            ' calls strip the trailing quote and then the comma, giving in ["AB","CD"].
            centreFilter = "{performancetab61.centre} in [" & Chr(34)
            For Each t As String In clcentres.SelectedItems
                centreFilter = centreFilter & t.Substring(0, 2) & Chr(34) & "," & Chr(34)
            Next
            centreFilter = centreFilter.ToString().TrimEnd(Chr(34))
            centreFilter = centreFilter.ToString().TrimEnd(",")
            centreFilter = centreFilter & "]"
        End If
        If clbatch.SelectedItems.Count = 0 Then
            batchFilter = ""
        Else
            Dim bcode As String
            ' Batch items are used whole, unlike centre items, which are cut to two characters.
            batchFilter = "{performancetab61.batchlot} in [" & Chr(34)
            For Each bcode In clbatch.SelectedItems
                batchFilter = batchFilter & bcode & Chr(34) & "," & Chr(34)
            Next
            batchFilter = batchFilter.ToString().TrimEnd(Chr(34))
            batchFilter = batchFilter.ToString().TrimEnd(",")
            batchFilter = batchFilter & "]"
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        report2.Refresh()
        ' The first data source connection is re-pointed at the shared server, database and user
        ' settings on every click.
        report2.DataSourceConnections.Item(0).SetConnection(ServerAddress, DatabaseName, UserName, sec)
        ' The four branches cover every combination of an empty batch filter and an empty student
        ' id. Each branch includes the centre filter and an inclusive testdate range written as
        ' date(yyyy,MM,dd).
        If batchFilter = "" And Trim(textbox1.Text) = "" Then
            report2.RecordSelectionFormula = centreFilter & " and  ( {performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        Else If Trim(textbox1.Text) = "" Then
            report2.RecordSelectionFormula = centreFilter & " and " & batchFilter & " and   ({performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        Else If batchFilter = "" Then
            ' The student id is the only user-typed value, and it is passed through FormulaText so
            ' that it becomes a quoted formula string.
            report2.RecordSelectionFormula = centreFilter & " and  {performancetab61.studentid} =" & FormulaText(Trim(textbox1.Text)) & " and  ( {performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        Else
            report2.RecordSelectionFormula = centreFilter & " and  {performancetab61.studentid} =" & FormulaText(Trim(textbox1.Text)) & "  and " & batchFilter & " and  ( {performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        End If
        


        CrystalReportViewer1.ReportSource = report2
        CrystalReportViewer1.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        CrystalReportViewer1.Show()

    End Sub

    ''' <summary>
    ''' Builds the same filters as Previewrpt_Click but applies them to report1 and also sets the
    ''' report's "default" formula field.
    ''' </summary>
    Private Sub Performancerpt_Click(sender As Object, e As RoutedEventArgs) Handles Performancerpt.Click

        Dim centreFilter As String = ""
        Dim batchFilter As String = ""
        Dim studentFilter As String = ""
        If clcentres.SelectedItems.Count = 0 Then
            centreFilter = "{performancetab61.centre} ='" & defaultsccode & "'"
        Else
            centreFilter = "{performancetab61.centre} in [" & Chr(34)
            For Each t As String In clcentres.SelectedItems
                centreFilter = centreFilter & t.Substring(0, 2) & Chr(34) & "," & Chr(34)
            Next
            centreFilter = centreFilter.ToString().TrimEnd(Chr(34))
            centreFilter = centreFilter.ToString().TrimEnd(",")
            centreFilter = centreFilter & "]"
        End If
        If clbatch.SelectedItems.Count = 0 Then
            batchFilter = ""
        Else
            Dim bcode As String
            batchFilter = "{performancetab61.batchlot} in [" & Chr(34)
            For Each bcode In clbatch.SelectedItems
                batchFilter = batchFilter & bcode & Chr(34) & "," & Chr(34)
            Next
            batchFilter = batchFilter.ToString().TrimEnd(Chr(34))
            batchFilter = batchFilter.ToString().TrimEnd(",")
            batchFilter = batchFilter & "]"
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        report1.Refresh()
        report1.DataSourceConnections.Item(0).SetConnection(ServerAddress, DatabaseName, UserName, sec)
        If batchFilter = "" And Trim(textbox1.Text) = "" Then
            report1.RecordSelectionFormula = centreFilter & " and  ( {performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        Else If Trim(textbox1.Text) = "" Then
            report1.RecordSelectionFormula = centreFilter & " and " & batchFilter & " and   ({performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        Else If batchFilter = "" Then
            report1.RecordSelectionFormula = centreFilter & " and  {performancetab61.studentid} =" & FormulaText(Trim(textbox1.Text)) & " and  ( {performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        Else
            report1.RecordSelectionFormula = centreFilter & " and  {performancetab61.studentid} =" & FormulaText(Trim(textbox1.Text)) & "  and " & batchFilter & " and  ( {performancetab61.testdate}>= date(" & Convert.ToDateTime(startdate.Value).ToString("yyyy,MM,dd") & ") and  {performancetab61.testdate}<= date(" & Convert.ToDateTime(enddate.Value).ToString("yyyy,MM,dd") & "))"
        End If
        ' The formula field is given defaultsccode as a single-quoted string literal, and it is
        ' set before the report is attached to the viewer.
        report1.DataDefinition.FormulaFields().Item("default").Text = "'" & defaultsccode & "'"

        CrystalReportViewer1.ReportSource = report1
        CrystalReportViewer1.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        CrystalReportViewer1.Show()
    End Sub

    ''' <summary>
    ''' Wraps the value in single quotes and doubles any embedded ones, so O'Neil becomes 'O''Neil'.
    ''' </summary>
    Private Shared Function FormulaText(value As String) As String
        Return "'" & value.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' The batch list is refreshed in the LostFocus handler, not here, so selection changes alone
    ''' do not reload batches.
    ''' </summary>
    Private Sub clcentres_SelectionChanged(sender As Object, e As Controls.SelectionChangedEventArgs) Handles clcentres.SelectionChanged

    End Sub
End Class
