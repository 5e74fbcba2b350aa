' Lets a user load a question paper by its code, step through that paper's sections one at a time,
' and correct the stored answer for each question in a grid. Button2 fills dtg with the paper's
' sections and shows the first one. Button1 and Button3 move the shared index icount back or
' forward and reload the grid for that section's question range. Edits are saved one row at a time
' through a stored procedure. Button2 must run before the section buttons, which read dtg, rowcnt
' and icount. When the window opens it also fills a centre list from a separate database.
Imports Microsoft.Windows.Controls

Partial Public Class Editcorrectanswers
    ''' <summary>
    ''' Holds one row per section of the loaded paper, with its group1 heading and its fromqn and
    ''' toqn question bounds. icount indexes into it and rowcnt holds its row count.
    ''' </summary>
    Dim dtg As DataTable
    ''' <summary>
    ''' cstart and cend hold the current section's first and last question numbers as Val returns
    ''' them, and the queries receive them as strings.
    ''' </summary>
    Dim cstart, cend, istart, iend, rowcnt, icount, pcount As Object
    ''' <summary>
    ''' Holds the current section's answers, bound to the grid and replaced on every section change.
    ''' </summary>
    Dim dte As DataTable
    Dim dae As SqlClient.SqlDataAdapter
    Dim cbse As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder()
    ''' <summary>
    ''' Reset to False when a paper is loaded and set to True once a row edit is committed.
    ''' </summary>
    Dim editnow As Object

    ''' <summary>
    ''' Fills the centre list when the window opens; if the connection fails, a message is shown and
    ''' the list is left untouched.
    ''' </summary>
    Private Sub Window1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Window1.Loaded
        Dim cn1 As SqlClient.SqlConnection = New SqlClient.SqlConnection(ExaminationsConnection)
        Dim da As SqlClient.SqlDataAdapter
        Dim dt As DataTable

        Try
            cn1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        dt = New DataTable
        da = New SqlClient.SqlDataAdapter

        ' checking for applicical centre code all
        If applicablecentres = "*" Then
            ' A value of "*" selects every centre through the function that takes no argument; any
            ' other value is passed as a filter.
            da = New SqlClient.SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", cn1)
        Else
            da = New SqlClient.SqlDataAdapter("SELECT * FROM fn_applicablecentres (@applicablecentres) order by applicablecentre", cn1)
            ' If() turns a Nothing value into an empty string, so the parameter never receives
            ' Nothing.
            da.SelectCommand.Parameters.AddWithValue("@applicablecentres", If(applicablecentres, ""))
        End If

        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(dt)

        ' Items is cleared before ItemsSource is set, because a WPF items control rejects an
        ' ItemsSource while its Items collection holds entries.
        clcentres.Items.Clear()
        clcentres.ItemsSource = dt.DefaultView

        cn1.Close()

    End Sub

    ''' <summary>
    ''' Loads a paper: checks the code, fetches its sections and shows the first section's answers.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button2.Click
        Dim cn As SqlClient.SqlConnection
        editnow = False
        ' Only the trimmed length is checked, so any 8 characters pass, the same count as in the
        ' xxyyyy.z pattern.
        If Not Trim(Textbox1.Text).Length = 8 Then
            MsgBox("Please enter the Question Papercode in xxyyyy.z format.")
            Exit Sub
        End If

        cn = New SqlClient.SqlConnection(ScienceConnection)
        Try
            cn.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try
        Dim dn As SqlClient.SqlDataAdapter

        dn = New SqlClient.SqlDataAdapter


        dtg = New DataTable
        dn = New SqlClient.SqlDataAdapter("SELECT * FROM fn_correctview1(@qpcode)", cn)
        dn.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
        dn.SelectCommand.CommandType = CommandType.Text
        dn.Fill(dtg)
        ' These are set before the row check, so an empty result leaves rowcnt at 0. Button1 then
        ' stops at icount 0, and Button3 fails 0 < -1; each reports a boundary.
        rowcnt = dtg.Rows.Count
        icount = 0


        If dtg.Rows.Count > 0 Then

            Dim dtce As DataTable
            Dim dace As SqlClient.SqlDataAdapter
            Dim sql As String

            dtce = New DataTable
            dace = New SqlClient.SqlDataAdapter

            dace = New SqlClient.SqlDataAdapter("SELECT * FROM correctanswers where qpcode=@qpcode", cn)
            dace.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))

            dace.SelectCommand.CommandType = CommandType.Text
            dace.Fill(dtce)
            ' A paper that has sections but no rows in correctanswers stops here, before any
            ' section is shown, so the grid keeps what it showed before.
            If dtce.Rows.Count = 0 Then
                MsgBox("Correct answers not available.")
                cn.Close()
                Exit Sub
            End If

            icount = 0
            Groupbox1.Header = dtg.Rows(icount).Item("group1").ToString()
            ' Val reads the leading number of the text, so a fromqn of 11 and a toqn of 20 give
            ' the range 11 to 20, sent as the strings "11" and "20".
            cstart = Val(dtg.Rows(icount).Item("fromqn").ToString())
            cend = Val(dtg.Rows(icount).Item("toqn").ToString())
            sql = "SELECT Qpcode,Qno,cans FROM fn_correctview (@qpcode,@cstart,@cend)order by qno"
            dte = New DataTable
            dae = New SqlClient.SqlDataAdapter(sql, cn)
            dae.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
            dae.SelectCommand.Parameters.AddWithValue("@cstart", CStr(cstart))
            dae.SelectCommand.Parameters.AddWithValue("@cend", CStr(cend))
            dae.SelectCommand.CommandType = CommandType.Text
            ' A new command builder is attached to each new adapter, so it follows the current
            ' section's query.
            cbse = New SqlClient.SqlCommandBuilder(dae)


            dae.Fill(dte)

            DatagridView1.CanUserAddRows = False


            DatagridView1.ItemsSource = dte.DefaultView


            ' By the select order, column 0 is Qpcode and column 1 is Qno, so the paper code is
            ' hidden, the question number cannot be edited, and only cans stays editable.
            DatagridView1.Columns(0).Visibility = Windows.Visibility.Hidden
            DatagridView1.Columns(1).IsReadOnly = True
        Else
            MsgBox("Please enter marking scheme first.")
        End If
        cn.Close()
    End Sub

    ''' <summary>
    ''' Moves back one section; at icount 0 it only shows a message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click


        Dim cn As SqlClient.SqlConnection

        If icount > 0 Then

            cn = New SqlClient.SqlConnection(ScienceConnection)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Error in connection.")
                Exit Sub
            End Try



            ' icount changes only after the connection opens, so a failed connection leaves the
            ' index and the shown section in step.
            icount = icount - 1
            Groupbox1.Header = dtg.Rows(icount).Item("group1").ToString()
            cstart = Val(dtg.Rows(icount).Item("fromqn").ToString())
            cend = Val(dtg.Rows(icount).Item("toqn").ToString())
            Dim sql As String
            sql = "SELECT Qpcode,Qno,cans FROM fn_correctview (@qpcode,@cstart,@cend)order by qno"
            dte = New DataTable
            dae = New SqlClient.SqlDataAdapter(sql, cn)
            dae.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
            dae.SelectCommand.Parameters.AddWithValue("@cstart", CStr(cstart))
            dae.SelectCommand.Parameters.AddWithValue("@cend", CStr(cend))
            dae.SelectCommand.CommandType = CommandType.Text
            cbse = New SqlClient.SqlCommandBuilder(dae)

            dae.Fill(dte)

            DatagridView1.CanUserAddRows = False


            DatagridView1.ItemsSource = dte.DefaultView


            DatagridView1.Columns(0).Visibility = Windows.Visibility.Hidden
            DatagridView1.Columns(1).IsReadOnly = True
            cn.Close()
        Else
            MsgBox("Already in first section.")
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button3.Click


        Dim cn As SqlClient.SqlConnection

        ' With 3 sections rowcnt is 3, so from icount 2 the test 2 < 2 fails and no move happens.
        If icount < rowcnt - 1 Then

            cn = New SqlClient.SqlConnection(ScienceConnection)
            Try
                cn.Open()
            Catch ex As Exception
                MsgBox("Error in connection.")
                Exit Sub
            End Try

            ' This repeats the reload from Button2_Click for the new index; the column settings
            ' are applied again because a new ItemsSource regenerates the columns.
            icount = icount + 1
            Groupbox1.Header = dtg.Rows(icount).Item("group1").ToString()
            cstart = Val(dtg.Rows(icount).Item("fromqn").ToString())
            cend = Val(dtg.Rows(icount).Item("toqn").ToString())
            Dim sql As String
            sql = "SELECT Qpcode,Qno,cans FROM fn_correctview (@qpcode,@cstart,@cend)order by qno"
            dte = New DataTable
            dae = New SqlClient.SqlDataAdapter(sql, cn)
            dae.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
            dae.SelectCommand.Parameters.AddWithValue("@cstart", CStr(cstart))
            dae.SelectCommand.Parameters.AddWithValue("@cend", CStr(cend))
            dae.SelectCommand.CommandType = CommandType.Text
            cbse = New SqlClient.SqlCommandBuilder(dae)

            dae.Fill(dte)

            DatagridView1.CanUserAddRows = False


            DatagridView1.ItemsSource = dte.DefaultView


            DatagridView1.Columns(0).Visibility = Windows.Visibility.Hidden
            DatagridView1.Columns(1).IsReadOnly = True
            cn.Close()
        Else
            MsgBox("Already in final section.")
        End If

    End Sub


    Private Sub DatagridView1_CellEditEnding(ByVal sender As System.Object, ByVal e As Microsoft.Windows.Controls.DataGridCellEditEndingEventArgs) Handles DatagridView1.CellEditEnding
    End Sub

    ''' <summary>
    ''' This runs each time a row edit ends. A committed edit saves that single row at once
    ''' through update_correctanswer; a cancelled one saves nothing.
    ''' </summary>
    Private Sub DatagridView1_RowEditEnding(ByVal sender As System.Object, ByVal e As Microsoft.Windows.Controls.DataGridRowEditEndingEventArgs) Handles DatagridView1.RowEditEnding
        If e.EditAction = Microsoft.Windows.Controls.DataGridEditAction.Cancel Then Exit Sub
        editnow = True
        Dim cn As New SqlClient.SqlConnection(ScienceConnection)
        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "update_correctanswer"
        Dim par1 As New SqlClient.SqlParameter("@qpcode", SqlDbType.VarChar)
        ' The edited row is taken from the event. Its Item(0), Item(1) and Item(2) depend on
        ' the order Qpcode, Qno, cans.
        Dim lsv As DataRowView = e.Row.Item
        cmd.Parameters.Add(par1)
        ' The paper code is read from the row, so it matches the loaded paper.
        par1.Value = lsv.Item(0).ToString

        Dim par2 As New SqlClient.SqlParameter("@qno", SqlDbType.Int)
        cmd.Parameters.Add(par2)
        ' The question number is given as text to an Int parameter and is converted when the
        ' command runs, so "12" is sent as 12; text that cannot convert fails inside the save's
        ' Try.
        par2.Value = lsv.Item(1).ToString

        Dim par3 As New SqlClient.SqlParameter("@val", SqlDbType.VarChar)

        cmd.Parameters.Add(par3)
        ' The edited answer is sent in its text form.
        par3.Value = lsv.Item(2).ToString

        cmd.Connection = cn
        ' CommandTimeout counts seconds, so the save may wait up to 5000 seconds before failing.
        cmd.CommandTimeout = 5000
        Try
            ' If the open fails, the method returns before the command runs, and the edit stays in
            ' the grid unsaved.
            cn.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        ' A failed save only shows a message and the grid keeps the edited value; Finally closes
        ' the connection in both cases.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error in saving the answer. Please try again.")
        Finally
            cn.Close()
        End Try
    End Sub


    Private Sub DatagridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles DatagridView1.SelectionChanged

    End Sub
End Class
