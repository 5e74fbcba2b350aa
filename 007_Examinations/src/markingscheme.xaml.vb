' Code-behind for a window that shows and edits the marking scheme of one question paper and can
' start a re-evaluation. On load it fills the centre list from the examinations database. Button1
' loads the scheme rows for an 8-character qpcode into the grid. Each committed row edit is then
' written back at once through the update_marking procedure. Reevaluate calls spreevaluationqp for
' the qpcode in the textbox and one centre, which is either the selected one or the default. This
' qpcode is read again from the textbox, so it can differ from the scheme shown in the grid.
Imports System.Windows

Class Editmarkingscheme

    Dim cstart, cend, istart, iend, rowcnt, icount, pcount
    Dim dtg As DataTable
    Dim dr As DataRow
    Dim keys(1) As DataColumn

    Private Sub datagridView1_CellEditEnding(sender As Object, e As Microsoft.Windows.Controls.DataGridCellEditEndingEventArgs) Handles datagridView1.CellEditEnding

    End Sub

    Private Sub datagridView1_RowEditEnding(sender As Object, e As Microsoft.Windows.Controls.DataGridRowEditEndingEventArgs) Handles datagridView1.RowEditEnding
        Dim CN3 As New SqlClient.SqlConnection(ScienceConnection)
        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "update_marking"
        ' On a cancel the handler returns here, before any connection is opened, so nothing is
        ' written.
        If e.EditAction = Microsoft.Windows.Controls.DataGridEditAction.Cancel Then Exit Sub
        Dim r As DataRowView
        r = e.Row.Item

        Dim par1 = New SqlClient.SqlParameter("@mid", SqlDbType.VarChar)
        cmd.Parameters.Add(par1)
        par1.Value = r.Item(0).ToString

        Dim par2 = New SqlClient.SqlParameter("@qpcode", SqlDbType.VarChar)
        cmd.Parameters.Add(par2)
        par2.Value = r.Item(1).ToString

        Dim par3 = New SqlClient.SqlParameter("@fromqn", SqlDbType.VarChar)
        cmd.Parameters.Add(par3)
        par3.Value = r.Item(2).ToString

        Dim par4 = New SqlClient.SqlParameter("@toqn", SqlDbType.VarChar)
        cmd.Parameters.Add(par4)
        par4.Value = r.Item(3).ToString

        Dim par5 = New SqlClient.SqlParameter("@correctmarks", SqlDbType.VarChar)
        cmd.Parameters.Add(par5)
        par5.Value = r.Item(4).ToString

        Dim par6 = New SqlClient.SqlParameter("@wrongmarks", SqlDbType.VarChar)
        cmd.Parameters.Add(par6)
        par6.Value = r.Item(5).ToString


        Dim par7 = New SqlClient.SqlParameter("@group1", SqlDbType.VarChar)
        cmd.Parameters.Add(par7)
        par7.Value = r.Item(6).ToString

        Dim par8 = New SqlClient.SqlParameter("@marking_edit_flag", SqlDbType.VarChar)
        cmd.Parameters.Add(par8)
        ' Stamps the edit with the current user, a hyphen and a 24-hour timestamp to the minute.
        par8.Value = defaultuser & "-" & Now.ToString("yyyy-MM-dd HH:mm")

        cmd.Connection = CN3
        ' The timeout is in seconds, so 5000 lets a slow procedure run well over an hour.
        cmd.CommandTimeout = 5000
        Try
            CN3.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        Dim i As Integer
        Try
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' After a failed save the grid still shows the edited value, and the connection is
            ' closed below either way.
            MsgBox("Error in sending, Please try again.")
        End Try

        CN3.Close()

    End Sub

    ''' <summary>
    ''' Loads the applicable centres once, when the window opens, and binds them to clcentres for
    ''' the centre choice in Reevaluate_Click.
    ''' </summary>
    Private Sub Editmarkingschme1_Loaded(sender As Object, e As RoutedEventArgs) Handles Editmarkingschme1.Loaded
        Dim CN1 As New SqlClient.SqlConnection(ExaminationsConnection)
        Try
            CN1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        Dim dt1 As New DataTable
        Dim da As New SqlClient.SqlDataAdapter

        ' A value of "*" lists all centres. Any other value is passed as a parameter to the
        ' filtering table-valued function.
        If applicablecentres = "*" Then
            da = New SqlClient.SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", CN1)
        Else
            da = New SqlClient.SqlDataAdapter("SELECT * FROM fn_applicablecentres (@applicablecentres) order by applicablecentre", CN1)
            da.SelectCommand.Parameters.Add("@applicablecentres", SqlDbType.VarChar).Value = applicablecentres
        End If
        da.SelectCommand.CommandType = CommandType.Text
        ' Finally closes the connection even if Fill throws, but the exception still propagates
        ' out of the handler.
        Try
            da.Fill(dt1)
        Finally
            CN1.Close()
        End Try
        ' Items must be empty before ItemsSource is set, otherwise WPF throws.
        clcentres.Items.Clear()
        clcentres.ItemsSource = dt1.DefaultView
    End Sub

    Private Sub Button1_Click(sender As Object, e As RoutedEventArgs) Handles Button1.Click
        ' Only the trimmed length is checked. Any 8 characters pass, whatever the format the
        ' message asks for.
        If Trim(Textbox1.Text).Length <> 8 Then
            MsgBox("The qpcode should be entered in XXyyyy.N format")
            Exit Sub
        End If

        Dim CN3 As New SqlClient.SqlConnection(ScienceConnection)

        Try
            CN3.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try


        Dim dt3 As New DataTable
        Dim da As New SqlClient.SqlDataAdapter

        da = New SqlClient.SqlDataAdapter("SELECT * FROM fn_markingscheme1(@qpcode)", CN3)
        da.SelectCommand.Parameters.Add("@qpcode", SqlDbType.VarChar).Value = Trim(Textbox1.Text)

        da.SelectCommand.CommandType = CommandType.Text
        Try
            da.Fill(dt3)
        Finally
            CN3.Close()
        End Try


        ' Both branches bind the result. With zero rows the grid is cleared of any earlier paper's
        ' rows, and the message is shown as well.
        If dt3.Rows.Count = 0 Then
            MsgBox("Marking scheme not available for this Qpcode.")
            datagridView1.ItemsSource = dt3.DefaultView
            label3.Text = "Displaying " & dt3.Rows.Count & " records."
            datagridView1.CanUserAddRows = False
            ' These indexes assume the function returns at least eight columns. Locking 0 and 1
            ' keeps @mid and @qpcode unchanged for update_marking.
            datagridView1.Columns(0).IsReadOnly = True
            datagridView1.Columns(1).IsReadOnly = True
            datagridView1.Columns(7).IsReadOnly = True
            Exit Sub
        Else
            datagridView1.ItemsSource = dt3.DefaultView
            label3.Text = "Displaying " & dt3.Rows.Count & " records."
            datagridView1.CanUserAddRows = False
            datagridView1.Columns(0).IsReadOnly = True
            datagridView1.Columns(1).IsReadOnly = True
            datagridView1.Columns(7).IsReadOnly = True
        End If
    End Sub

    Private Sub Reevaluate_Click(sender As Object, e As RoutedEventArgs) Handles Reevaluate.Click
        Dim centres As String = ""
        ' With exactly one selected centre, its code is the first two characters of
        ' applicablecentre, and Substring throws if the value is shorter. With no selection,
        ' defaultsccode is used, and more than one selection is refused.
        If clcentres.SelectedItems.Count = 1 Then
            For Each ctry As DataRowView In clcentres.SelectedItems
                centres = centres & ctry("applicablecentre").ToString.Substring(0, 2)
            Next
        ElseIf clcentres.SelectedItems.Count = 0 Then
            centres = defaultsccode
        Else
            MsgBox("Plase select single Centre.")
            Exit Sub
        End If

        Dim qpcodein As String = Trim(Textbox1.Text)
        ' Repeats the 8-character rule from Button1_Click, because this path reads the textbox on
        ' its own.
        If Len(qpcodein) <> 8 Then
            MsgBox("Error in Qpcode.")
            Exit Sub
        End If

        Dim cn3 As SqlClient.SqlConnection = New SqlClient.SqlConnection(ScienceConnection)

        Dim cmd3 As New SqlClient.SqlCommand
        cmd3.CommandType = CommandType.StoredProcedure
        cmd3.CommandText = "spreevaluationqp"

        Dim par8 = New SqlClient.SqlParameter("@qpcodein", SqlDbType.VarChar)
        cmd3.Parameters.Add(par8)
        par8.Value = Trim(Textbox1.Text)

        Dim par9 = New SqlClient.SqlParameter("@centre", SqlDbType.VarChar)
        cmd3.Parameters.Add(par9)
        par9.Value = centres

        Dim par10 = New SqlClient.SqlParameter("@userid", SqlDbType.VarChar)
        cmd3.Parameters.Add(par10)
        par10.Value = defaultuser

        cmd3.Connection = cn3
        cmd3.CommandTimeout = 5000

        Try
            cn3.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        ' The connection is closed in both branches, and "Reevaluation Completed." appears only if
        ' the procedure ran without an exception.
        Try
            Dim i2 As Integer = cmd3.ExecuteNonQuery()
            cn3.Close()
            MsgBox("Reevaluation Completed.")
        Catch ex As Exception
            MsgBox("Error in sending, Please try again.")
            cn3.Close()
        End Try

    End Sub
End Class
