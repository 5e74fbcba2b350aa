' Lets a user search response rows through a SQL table function, edit them in a grid with each
' committed change sent to a stored procedure, and then run a re-pass check. searcher binds the
' grid to the search result and clears editnow. The cell-edit handler writes each change through
' update_response and sets editnow. Button1_Click acts only while editnow is set: it runs
' exam_repasslogic, reads fn_repasslogicresult, and then either runs spevaluationuser when no rows
' come back or shows the returned rows in the grid.
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Windows.Controls

Partial Public Class Editresponse

    ''' <summary>
    ''' Shared by searcher and by the re-pass result read in Button1_Click.
    ''' </summary>
    Private searchConnection As New SqlConnection(ScienceConnection)
    Dim dt As DataTable
    Dim da As SqlDataAdapter
    Dim cbs As New SqlCommandBuilder
    ''' <summary>
    ''' Untyped flag: set by a committed cell edit and cleared by searcher and by Button1_Click, so
    ''' the button only acts after an edit made since the last search or run.
    ''' </summary>
    Dim editnow
    Private Sub Editresponse1_Loaded(sender As Object, e As RoutedEventArgs) Handles Editresponse1.Loaded

    End Sub



    Public Sub searcher()
        editnow = False
        Dim sql As String
        sql = "SELECT * FROM fn_response (@search, @userid)"
        ' An already open connection is closed first, because calling Open on an open
        ' SqlConnection throws.
        If searchConnection.State = ConnectionState.Open Then searchConnection.Close()
        Try
            searchConnection.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try


        dt = New DataTable
        da = New SqlDataAdapter(sql, searchConnection)
        da.SelectCommand.CommandType = CommandType.Text
        ' The search text is trimmed, and a Nothing defaultuser is sent as an empty string rather
        ' than a null parameter.
        da.SelectCommand.Parameters.Add("@search", SqlDbType.VarChar).Value = Trim(textbox1.Text)
        da.SelectCommand.Parameters.Add("@userid", SqlDbType.VarChar).Value = If(defaultuser, "")
        cbs = New SqlCommandBuilder(da)
        Try
            da.Fill(dt)
        Catch ex As Exception
            MsgBox("Error in accessing server/Table.")
            Exit Sub
        End Try

        ' These fixed indexes assume the result produces at least 245 grid columns. Column 244
        ' holds the row key that both edit handlers send as @slno, so it is made read-only.
        datagridview1.ItemsSource = dt.DefaultView
        datagridview1.Columns(11).IsReadOnly = True

        datagridview1.Columns(237).IsReadOnly = True

        datagridview1.Columns(238).IsReadOnly = True

        datagridview1.Columns(239).IsReadOnly = True


        datagridview1.Columns(240).IsReadOnly = True


        datagridview1.Columns(241).IsReadOnly = True

        datagridview1.Columns(242).IsReadOnly = True


        'For slno
        datagridview1.Columns(244).IsReadOnly = True


        label3.Text = "Displaying " & dt.Rows.Count & " records."

    End Sub

    Private Sub Stud_button_Click(sender As Object, e As RoutedEventArgs) Handles Stud_button.Click
        searcher()

    End Sub

    Private Sub Button1_Click(sender As Object, e As RoutedEventArgs) Handles Button1.Click
        If editnow = True Then
            ' The flag is cleared before any work starts, so a failed run still needs a fresh edit
            ' before the button acts again.
            editnow = False
            Dim sqlconn As New SqlConnection(ScienceConnection)
            Dim cmd As New SqlCommand()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "exam_repasslogic"

            Dim pm2 As New SqlParameter("@userid", SqlDbType.VarChar)
            cmd.Parameters.Add(pm2)
            pm2.Value = defaultuser

            Try
                cmd.Connection = sqlconn
                sqlconn.Open()
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.ToString)
                Exit Sub
            End Try
            ' Closing here lets the same connection object be opened again for spevaluationuser.
            sqlconn.Close()
            Dim sql0 As String

            sql0 = "SELECT * FROM fn_repasslogicresult(@userid)"

            Dim conn0 As New SqlConnection(ScienceConnection)
            conn0.Open()
            Dim dt0 As New DataTable
            Dim da0 As New SqlDataAdapter(sql0, searchConnection)
            da0.SelectCommand.CommandType = CommandType.Text
            da0.SelectCommand.Parameters.Add("@userid", SqlDbType.VarChar).Value = If(defaultuser, "")
            da0.Fill(dt0)

            ' An empty result starts the evaluation. Otherwise the returned rows replace the
            ' search results in the grid.
            If dt0.Rows.Count = 0 Then
                label3.Text = "Evaluating the Passed records. Please wait ...."
                ' The command object is reused, so its parameters are cleared first to keep
                ' @userid from being added twice.
                cmd.Parameters.Clear()
                cmd.CommandText = "spevaluationuser"


                Dim pm3 As New SqlParameter("@userid", SqlDbType.VarChar)
                cmd.Parameters.Add(pm3)
                pm3.Value = defaultuser

                Try
                    cmd.Connection = sqlconn
                    ' CommandTimeout is in seconds, so 50000 allows about 13.9 hours.
                    cmd.CommandTimeout = 50000
                    sqlconn.Open()
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                    Exit Sub
                End Try
                sqlconn.Close()
                label3.Text = "Completed evaluation.."
            Else
                datagridview1.ItemsSource = dt0.DefaultView
            End If

        End If

    End Sub

    ''' <summary>
    ''' Every committed cell edit is written straight to the database: the edited row's key, the
    ''' column header as the column name, and the value typed in the cell's editor.
    ''' </summary>
    Private Sub datagridview1_CellEditEnding(sender As Object, e As Microsoft.Windows.Controls.DataGridCellEditEndingEventArgs) Handles datagridview1.CellEditEnding
        ' Cancelled edits write nothing and leave editnow unchanged.
        If e.EditAction = Microsoft.Windows.Controls.DataGridEditAction.Cancel Then Exit Sub
        editnow = True

        Dim sqlconn As New SqlConnection(ScienceConnection)
        Dim cmd As New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "update_response"


        Dim pm1 As New SqlParameter("@slno", SqlDbType.VarChar)
        Dim drv As DataRowView = e.Row.Item
        cmd.Parameters.Add(pm1)
        ' The key is read from column 244 of the bound row as text.
        pm1.Value = drv.Item(244).ToString

        Dim pm2a As New SqlParameter("@co", SqlDbType.NVarChar)
        cmd.Parameters.Add(pm2a)
        pm2a.Value = e.Column.Header

        Dim pm2 As New SqlParameter("@val", SqlDbType.VarChar)
        cmd.Parameters.Add(pm2)
        ' The editor's text is read because the bound row does not yet hold the new value at this
        ' point. The cast assumes a TextBox editor; any other editor throws InvalidCastException.
        pm2.Value = CType(e.EditingElement, TextBox).Text
        cmd.Connection = sqlconn
        ' 5000 seconds, about 83 minutes.
        cmd.CommandTimeout = 5000
        Try
            sqlconn.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        cmd.ExecuteNonQuery()
        sqlconn.Close()

    End Sub

    ''' <summary>
    ''' The same update runs for the edited row when a row edit ends uncancelled, but only while
    ''' the current cell is valid.
    ''' </summary>
    Private Sub datagridview1_RowEditEnding(sender As Object, e As Microsoft.Windows.Controls.DataGridRowEditEndingEventArgs) Handles datagridview1.RowEditEnding
        If e.EditAction = Microsoft.Windows.Controls.DataGridEditAction.Cancel Then Exit Sub
        ' The write runs only when the grid's current cell is valid, and the current column picks
        ' the field to write.
        If datagridview1.CurrentCell.IsValid = True Then
            Dim sqlconn As New SqlConnection(ScienceConnection)
            Dim cmd As New SqlCommand()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "update_response"


            Dim pm1 As New SqlParameter("@slno", SqlDbType.VarChar)
            Dim drv As DataRowView = e.Row.Item
            cmd.Parameters.Add(pm1)
            pm1.Value = drv.Item(244).ToString

            Dim pm2a As New SqlParameter("@co", SqlDbType.NVarChar)
            cmd.Parameters.Add(pm2a)
            pm2a.Value = datagridview1.CurrentColumn.Header

            Dim pm2 As New SqlParameter("@val", SqlDbType.VarChar)
            cmd.Parameters.Add(pm2)
            ' Unlike the cell handler, this reads the value from the row view by header name and
            ' does not set editnow.
            pm2.Value = drv.Item(datagridview1.CurrentColumn.Header)
            cmd.Connection = sqlconn
            cmd.CommandTimeout = 5000
            Try
                sqlconn.Open()
            Catch ex As Exception
                MsgBox("Error in connection. Please check the network connection or try again.")
                Exit Sub
            End Try
            cmd.ExecuteNonQuery()
            sqlconn.Close()
        End If

    End Sub

    Private Sub datagridview1_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles datagridview1.SelectionChanged
    End Sub
End Class
