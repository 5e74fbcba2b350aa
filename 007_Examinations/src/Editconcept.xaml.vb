' Lets a user edit the concept code given to each question of a question paper, one section at a
' time. On load it fills the centre list from the Examinations database. Button2 loads the paper's
' sections into dtg and shows the first section's questions in the grid. Button1 and Button3 then
' step back and forward through the sections using the shared index icount, so Button2 must run
' first. Each committed row edit is checked against the section header and fn_concepts, then
' written through the stored procedure update_concept on a connection opened just for that step.
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Partial Class Editconcept
    ''' <summary>
    ''' Sections of the current paper, one row per section, read through the group1, fromqn and toqn
    ''' columns; icount indexes into it.
    ''' </summary>
    Dim dtg As DataTable
    ''' <summary>
    ''' Late-bound Objects: icount is the current section index, rowcnt the section count, cstart
    ''' and cend the question range of the shown section.
    ''' </summary>
    Dim cstart, cend, istart, iend, rowcnt, icount, pcount As Object
    ''' <summary>
    ''' Table behind the grid for the current section, replaced every time a section is loaded.
    ''' </summary>
    Dim dte As DataTable
    Dim dae As SqlDataAdapter
    Dim cbse As New SqlCommandBuilder
    ''' <summary>
    ''' "*" in applicablecentres selects every centre; any other value, with Nothing sent as "", is
    ''' passed to fn_applicablecentres as a filter.
    ''' </summary>
    Private Sub Window1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Window1.Loaded
        Dim CN1 As New SqlConnection(ExaminationsConnection)

        Try
            CN1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter

        If applicablecentres = "*" Then
            DA = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", CN1)

        Else
            DA = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres) order by applicablecentre", CN1)
            DA.SelectCommand.Parameters.AddWithValue("@centres", If(applicablecentres, ""))
        End If
        DA.SelectCommand.CommandType = CommandType.Text
        DA.Fill(DT)

        clcentres.Items.Clear()
        clcentres.ItemsSource = DT.DefaultView
        CN1.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button2.Click
        ' Only the trimmed length is checked, so any 8-character entry passes, e.g. "ab1234.5".
        If Not Trim(Textbox1.Text).Length = 8 Then
            MsgBox("Please enter the Question Papercode in xxyyyy.z format.")
            Exit Sub
        End If
        Dim CN3 As New SqlConnection(ScienceConnection)
        Try
            CN3.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try

        Dim Da1 As New SqlDataAdapter
        dtg = New DataTable
        Da1 = New SqlDataAdapter("SELECT * FROM fn_correctview1(@qpcode)", CN3)
        Da1.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
        Da1.SelectCommand.CommandType = CommandType.Text
        Da1.Fill(dtg)
        ' rowcnt and icount are set before the row check, so a paper with no sections leaves
        ' rowcnt at 0 and both navigation buttons report the first or final section.
        rowcnt = dtg.Rows.Count
        icount = 0
        If dtg.Rows.Count > 0 Then
            Dim dtu As New DataTable
            Dim dau As New SqlDataAdapter

            dau = New SqlDataAdapter("SELECT * FROM conceptcodes where qpcode=@qpcode", CN3)
            dau.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))

            dau.SelectCommand.CommandType = CommandType.Text
            dau.Fill(dtu)
            ' The sections are kept in dtg even when no concept codes exist, but no section is
            ' shown in that case.
            If dtu.Rows.Count = 0 Then
                MsgBox("Concept code for this test not available.")
                CN3.Close()
                Exit Sub
            End If

            icount = 0
            Groupbox1.Header = dtg.Rows(icount).Item("group1").ToString

            ' Val turns the bounds into Doubles, 0 for non-numeric text, and CStr sends them back
            ' as strings, e.g. "12" becomes 12 and then "12".
            cstart = Val(dtg.Rows(icount).Item("fromqn").ToString)
            cend = Val(dtg.Rows(icount).Item("toqn").ToString)
            Dim sql = "SELECT Qpcode,Qno,cons FROM fn_conceptview (@qpcode,@cstart,@cend)order by qno"
            dte = New DataTable
            dae = New SqlDataAdapter(sql, CN3)
            dae.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
            dae.SelectCommand.Parameters.AddWithValue("@cstart", CStr(cstart))
            dae.SelectCommand.Parameters.AddWithValue("@cend", CStr(cend))
            dae.SelectCommand.CommandType = CommandType.Text
            cbse = New SqlCommandBuilder(dae)
            dae.Fill(dte)
            DatagridView1.CanUserAddRows = False

            DatagridView1.ItemsSource = dte.DefaultView
            ' Column 0 is Qpcode and column 1 is Qno, by the SELECT order; only cons stays
            ' editable.
            DatagridView1.Columns(0).Visibility = System.Windows.Visibility.Hidden
            DatagridView1.Columns(1).IsReadOnly = True
        Else
            MsgBox("Please enter marking scheme first.")
        End If
        CN3.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click
        ' Before Button2 has run, icount is Nothing, which late binding treats as 0, so this
        ' branch shows "Already in first section."
        If icount > 0 Then

            Dim CN3 As New SqlConnection(ScienceConnection)
            Try
                CN3.Open()
            Catch ex As Exception
                MsgBox("Error in connection.")
                Exit Sub
            End Try
            ' Step back one section and reload the grid with that section's question range,
            ' repeating the loading steps of Button2.
            icount = icount - 1
            Groupbox1.Header = dtg.Rows(icount).Item("group1").ToString

            cstart = Val(dtg.Rows(icount).Item("fromqn").ToString)
            cend = Val(dtg.Rows(icount).Item("toqn").ToString)
            Dim sql = "SELECT Qpcode,Qno,cons FROM fn_conceptview (@qpcode,@cstart,@cend)order by qno"
            dte = New DataTable
            dae = New SqlDataAdapter(sql, CN3)
            dae.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
            dae.SelectCommand.Parameters.AddWithValue("@cstart", CStr(cstart))
            dae.SelectCommand.Parameters.AddWithValue("@cend", CStr(cend))
            dae.SelectCommand.CommandType = CommandType.Text
            cbse = New SqlCommandBuilder(dae)
            dae.Fill(dte)
            DatagridView1.CanUserAddRows = False
            DatagridView1.ItemsSource = dte.DefaultView
            DatagridView1.Columns(0).Visibility = System.Windows.Visibility.Hidden
            DatagridView1.Columns(1).IsReadOnly = True
            CN3.Close()
        Else
            MsgBox("Already in first section.")
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button3.Click
        ' Last valid index is rowcnt - 1; with 3 sections icount moves 0, 1, 2, and at 2 the test
        ' 2 < 2 fails.
        If icount < rowcnt - 1 Then
            Dim CN3 As New SqlConnection(ScienceConnection)
            Try
                CN3.Open()
            Catch ex As Exception
                MsgBox("Error in connection.")
                Exit Sub
            End Try
            icount = icount + 1
            Groupbox1.Header = dtg.Rows(icount).Item("group1").ToString

            cstart = Val(dtg.Rows(icount).Item("fromqn").ToString)
            cend = Val(dtg.Rows(icount).Item("toqn").ToString)
            Dim sql = "SELECT Qpcode,Qno,cons FROM fn_conceptview (@qpcode,@cstart,@cend)order by qno"
            dte = New DataTable
            dae = New SqlDataAdapter(sql, CN3)
            dae.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
            dae.SelectCommand.Parameters.AddWithValue("@cstart", CStr(cstart))
            dae.SelectCommand.Parameters.AddWithValue("@cend", CStr(cend))
            dae.SelectCommand.CommandType = CommandType.Text
            cbse = New SqlCommandBuilder(dae)
            dae.Fill(dte)
            DatagridView1.CanUserAddRows = False
            DatagridView1.ItemsSource = dte.DefaultView
            DatagridView1.Columns(0).Visibility = System.Windows.Visibility.Hidden
            DatagridView1.Columns(1).IsReadOnly = True
            CN3.Close()
        Else
            MsgBox("Already in final section.")
        End If
    End Sub

    ''' <summary>
    ''' Handler with no body; cell edits are saved only when the whole row edit ends.
    ''' </summary>
    Private Sub DatagridView1_CellEditEnding(ByVal sender As Object, ByVal e As Microsoft.Windows.Controls.DataGridCellEditEndingEventArgs) Handles DatagridView1.CellEditEnding

    End Sub

    Private Sub DatagridView1_RowEditEnding(ByVal sender As Object, ByVal e As Microsoft.Windows.Controls.DataGridRowEditEndingEventArgs) Handles DatagridView1.RowEditEnding
        ' A cancelled row edit sends nothing to the database.
        If e.EditAction = Microsoft.Windows.Controls.DataGridEditAction.Cancel Then
            Exit Sub
        End If
        Dim l As Integer
        Dim CN3 As New SqlConnection(ScienceConnection)
        Dim cmd As New SqlCommand

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "update_concept"

        ' The edited row is read by position: 0 is Qpcode, 1 is Qno and 2 is cons, following the
        ' column order of the section query.
        Dim drv As DataRowView = CType(e.Row.Item, DataRowView)


        ' The first letter of the new concept code must match the first letter of the section
        ' header, ignoring case, e.g. header "A Physics" accepts "a14" but rejects "B02". An empty
        ' header and an empty code both give "" and so match.
        If UCase(Microsoft.VisualBasic.Left(Trim(Groupbox1.Header.ToString), 1)) = UCase(Microsoft.VisualBasic.Left(Trim(drv(2).ToString), 1)) Then

            Dim CN31 As New SqlConnection(ScienceConnection)
            Try
                CN31.Open()
            Catch ex As Exception
                MsgBox("Error in connection.")
                Exit Sub
            End Try
            ' dte and dae are reused for this lookup, so after it they no longer refer to the
            ' grid's table, while the grid keeps the view bound earlier.
            Dim sql As String = "SELECT * FROM fn_concepts (@cons)"
            dte = New DataTable
            dae = New SqlDataAdapter(sql, CN31)
            dae.SelectCommand.Parameters.AddWithValue("@cons", drv(2).ToString)
            dae.SelectCommand.CommandType = CommandType.Text
            dae.Fill(dte)
            CN31.Close()
            ' The first column of the first row must equal 1 for the code to count as known; any
            ' other value stops the save with a message.
            If dte.Rows(0).Item(0) = 1 Then
            Else
                MsgBox("Concept code not found.")
                Exit Sub
            End If

            ' All three values go to update_concept as VarChar strings taken from the edited row.
            Dim pqpcode As New SqlParameter("@qpcode", SqlDbType.VarChar)
            cmd.Parameters.Add(pqpcode)
            pqpcode.Value = drv(0).ToString
            Dim pqno As New SqlParameter("@qno", SqlDbType.VarChar)
            cmd.Parameters.Add(pqno)
            pqno.Value = drv(1).ToString
            Dim pval As New SqlParameter("@val", SqlDbType.VarChar)
            cmd.Parameters.Add(pval)
            pval.Value = drv(2).ToString

            cmd.Connection = CN3
            ' CommandTimeout is in seconds, so the procedure may run up to 5000 seconds before
            ' timing out.
            cmd.CommandTimeout = 5000
            Try
                CN3.Open()
            Catch ex As Exception
                MsgBox("Error in connection. Please check the network connection or try again.")
                Exit Sub
            End Try
            ' l receives the affected row count, which is not checked afterwards.
            l = cmd.ExecuteNonQuery
            CN3.Close()
        Else
            ' The edited value stays in the grid but is not written to the database.
            MsgBox("Concept Code Mismatch.")
        End If

    End Sub


    ''' <summary>
    ''' Handler with no body; changing the selection does nothing.
    ''' </summary>
    Private Sub DatagridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles DatagridView1.SelectionChanged

    End Sub

End Class
