' Fills a centre list when the window loads. When that list loses focus, it reloads the batch-lot
' and question-paper lists for the chosen centres. On the button click it turns all three
' selections into a Crystal record selection formula for the horizontalmark report shown in the
' viewer. Each centre is identified by the first two characters of its list item, and
' defaultsccode is used when no centre is selected. The batch and paper lists only reflect the
' current centres after the centre list has lost focus.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows
Partial Public Class Horizontal
    ''' <summary>
    ''' One report instance lasts as long as the window, and each click resets its connection and
    ''' formula.
    ''' </summary>
    Dim Report1 As New horizontalmark
    Private Sub horizontal1_Loaded(sender As Object, e As RoutedEventArgs) Handles horizontal1.Loaded
        Dim connection1 As New SqlConnection(ExaminationsConnection)
        Try
            connection1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        Dim chktbl As New DataTable
        Dim adapter As New SqlDataAdapter
        ' An applicablecentres value of "*" requests every centre; any other value, with Nothing
        ' sent as empty, goes to the filtered function.
        If applicablecentres = "*" Then
            adapter = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", connection1)
        Else
            adapter = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres) order by applicablecentre", connection1)
            adapter.SelectCommand.Parameters.AddWithValue("@centres", If(applicablecentres, ""))
        End If

        adapter.SelectCommand.CommandType = CommandType.Text
        adapter.Fill(chktbl)
        connection1.Close()
        clcentres.Items.Clear()
        For Each dr As DataRow In chktbl.Rows
            ' Only the first column of each row is listed, and the later handlers read its leading
            ' two characters as the centre code.
            clcentres.Items.Add(dr.Item(0).ToString())
        Next
    End Sub

    Private Sub clcentres_LostFocus(sender As Object, e As RoutedEventArgs) Handles clcentres.LostFocus
        ' Codes are joined with no separator, so selecting "AB North" and "CD South" sends "ABCD"
        ' as the parameter.
        Dim sc As String = ""
        If clcentres.SelectedItems.Count = 0 Then
            sc = defaultsccode
        End If
        For Each i In clcentres.SelectedItems
            Dim s As String = CType(i, String)
            sc = sc + s.Substring(0, 2)
        Next
        Dim conn As New SqlConnection(ScienceConnection)
        Try
            conn.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try
        'batchlots compn
        Dim chktbl As New DataTable
        Dim adap As New SqlDataAdapter
        ' Both lookups share one open connection, which is closed only after the second fill.
        adap = New SqlDataAdapter("SELECT * FROM fn_bcodes (@centres)", conn)
        adap.SelectCommand.Parameters.AddWithValue("@centres", If(sc, ""))
        adap.SelectCommand.CommandType = CommandType.Text
        adap.Fill(chktbl)
        clbatch.Items.Clear()
        For Each dr As DataRow In chktbl.Rows
            clbatch.Items.Add(dr.Item(0).ToString())
        Next
        'qpcodes
        chktbl = New DataTable
        adap = New SqlDataAdapter
        adap = New SqlDataAdapter("SELECT * FROM fn_qpcodes (@centres)", conn)
        adap.SelectCommand.Parameters.AddWithValue("@centres", If(sc, ""))
        adap.SelectCommand.CommandType = CommandType.Text
        adap.Fill(chktbl)
        conn.Close()
        lqp.Items.Clear()
        For Each dr As DataRow In chktbl.Rows
            lqp.Items.Add(dr.Item(0).ToString())
        Next
    End Sub

    Private Sub horizontal_Click(sender As Object, e As RoutedEventArgs) Handles horizontal.Click
        Dim s As String = ""
        Dim s1 As String = ""
        Dim s2 As String = ""
        If clcentres.SelectedItems.Count = 0 Then
            s = "{pq1.centre} ='" + defaultsccode + "'"
        Else
            ' Each item appends its code followed by ",", so two centres give ["AB","CD"," at
            ' first. Trimming the trailing quote and then the trailing comma leaves ["AB","CD",
            ' and the bracket closes the list.
            s = "{pq1.centre} in ["""
            For Each i In clcentres.SelectedItems
                Dim st As String = CType(i, String)
                s = s + st.Substring(0, 2) + ""","""
            Next
            s = s.ToString.TrimEnd(Chr(34))
            s = s.ToString.TrimEnd(Chr(44))
            s = s + "]"
        End If
        ' An empty batch or paper selection adds no condition, so the report is then limited by
        ' centre alone.
        If clbatch.SelectedItems.Count = 0 Then
            s1 = ""
        Else
            s1 = "{pq1.batchlot} in ["""
            For Each j In clbatch.SelectedItems
                Dim bc As String = CType(j, String)
                s1 = s1 + bc + ""","""
            Next
            s1 = s1.ToString.TrimEnd(Chr(34))
            s1 = s1.ToString.TrimEnd(Chr(44))
            s1 = s1 + "]"
        End If
        If lqp.SelectedItems.Count = 0 Then
            s2 = ""
        Else
            s2 = "{pq1.qpcode} in ["""
            For Each j In lqp.SelectedItems
                Dim qp As String = CType(j, String)
                s2 = s2 + qp + ""","""
            Next
            s2 = s2.ToString.TrimEnd(Chr(34))
            s2 = s2.ToString.TrimEnd(Chr(44))
            s2 = s2 + "]"
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Report1.Refresh()
        ' Shared server and login settings are applied to the report's first data source before
        ' the formula is set.
        Report1.DataSourceConnections.Item(0).SetConnection(ServerAddress, DatabaseName, UserName, sec)
        ' Conditions are joined with "and" in the order centre, paper, batch.
        If s1 = "" And s2 = "" Then
            Report1.RecordSelectionFormula = s
        ElseIf s2 = "" Then
            Report1.RecordSelectionFormula = s + " and " + s1
        ElseIf s1 = "" Then
            Report1.RecordSelectionFormula = s + " and " + s2
        Else
            Report1.RecordSelectionFormula = s + " and " + s2 + " and " + s1
        End If
        CrystalReportViewer1.ReportSource = Report1
        CrystalReportViewer1.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        CrystalReportViewer1.Show()
    End Sub

    Private Sub clbatch_LostFocus(sender As Object, e As RoutedEventArgs) Handles clbatch.LostFocus

    End Sub

    Private Sub clbatch_SelectionChanged(sender As Object, e As Controls.SelectionChangedEventArgs) Handles clbatch.SelectionChanged

    End Sub

End Class
