''' <summary>
''' Runs a concept search window. On load it fills three list boxes from database functions. A
''' button click turns the selected items plus a free-text box into a parameterized full-text filter
''' on the concepts table, and shows the matches in the grid. Each committed grid edit is written
''' back through a stored procedure. The list loading and the updates use one connection string, and
''' the search uses another.
''' </summary>
Class ConceptCode

    ''' <summary>
    ''' Opens, reads and closes the same connection once per list. If any open fails, the handler
    ''' shows a message and returns, leaving that list and all later ones unfilled.
    ''' </summary>
    Private Sub conceptcode1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles conceptcode1.Loaded

        Dim cn1 As New SqlClient.SqlConnection(ScienceConnection)
        Try
            cn1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter

        ' Classes are sorted numerically, so 10 follows 9 rather than 1. Only the first column of
        ' each row becomes a list item.
        da = New SqlClient.SqlDataAdapter("select * from fn_class() order by convert(int,class)", cn1)
        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(dt)

        clclass.Items.Clear()
        Dim dr As DataRow
        For Each dr In dt.Rows
            clclass.Items.Add(dr(0).ToString)

        Next
        dt.Rows.Clear()
        cn1.Close()


        Try
            cn1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        dt = New DataTable
        da = New SqlClient.SqlDataAdapter("SELECT * FROM fn_levels()", cn1)
        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(dt)

        cllevel.Items.Clear()
        For Each dr In dt.Rows
            cllevel.Items.Add(dr(0).ToString)

        Next
        dt.Rows.Clear()
        cn1.Close()


        Try
            cn1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        dt = New DataTable
        da = New SqlClient.SqlDataAdapter("SELECT * FROM fn_subjects()", cn1)
        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(dt)

        clsubject.Items.Clear()
        For Each dr In dt.Rows
            clsubject.Items.Add(dr(0).ToString)

        Next
        dt.Rows.Clear()
        cn1.Close()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click
        ' classparam gathers the LIKE tests for the class clause, and param builds one list's
        ' search condition. searchValues holds the values bound as @p0, @p1 and so on, in list
        ' order.
        Dim classparam As String = ""
        Dim Fieldval As String
        Dim param As String = ""
        Dim xquery As String = ""
        Dim searchValues As New List(Of String)

        For Each Fieldval In clclass.SelectedItems
            ' One-character classes also match by a LIKE prefix. Their parameters get lower
            ' numbers than the CONTAINS parameter. For a single selected class 5 this gives
            ' "(contains((class),@p1) OR class like @p0)", with @p0 = 5%.
            If (Fieldval.Length = 1) Then
                classparam = classparam & " OR class like @p" & searchValues.Count
                searchValues.Add(Fieldval + "%")
            End If
            ' Each item becomes a prefix term followed by a separator, so selecting A and B yields
            ' A*" OR "B*" OR " before trimming.
            param = param + Fieldval + "*" + """" + " OR " + """"
        Next
        ' The trims strip the trailing quote, space and OR: A*" OR "B*" OR " becomes A*" OR "B*".
        ' The quote added when the value is stored then makes "A*" OR "B*".
        param = param.ToString().TrimEnd(""""c)
        param = param.ToString().TrimEnd(""""c)
        param = param.ToString().TrimEnd(" "c)
        param = param.ToString().TrimEnd("R"c)
        param = param.ToString().TrimEnd("O"c)
        param = param.ToString().TrimEnd(" "c)
        param += ""

        ' The class clause is parenthesised so its OR with the LIKE tests binds before any later
        ' and. It is always written first, so it needs no joining and.
        If param <> "" Then
            xquery = xquery & "(contains((class),@p" & searchValues.Count & ")"
            searchValues.Add(Chr(34) & param)
            xquery = xquery & classparam & ")"
            param = ""
            classparam = ""
        End If


        ' Levels and subjects follow the same pattern without LIKE tests. Each adds one CONTAINS
        ' clause, joined with and only when an earlier clause exists.
        For Each Fieldval In cllevel.SelectedItems
            param = param + Fieldval + "*" + """" + " OR " + """"
        Next
        param = param.ToString().TrimEnd(""""c)
        param = param.ToString().TrimEnd(""""c)
        param = param.ToString().TrimEnd(" "c)
        param = param.ToString().TrimEnd("R"c)
        param = param.ToString().TrimEnd("O"c)
        param = param.ToString().TrimEnd(" "c)
        param += ""

        If param <> "" Then
            If xquery <> "" Then
                xquery = xquery & " and " & "contains((levels),@p" & searchValues.Count & ")"
            Else
                xquery = xquery & "contains((levels),@p" & searchValues.Count & ")"
            End If
            searchValues.Add(Chr(34) & param)
            param = ""
        End If

        For Each Fieldval In clsubject.SelectedItems
            param = param + Fieldval + "*" + """" + " OR " + """"
        Next
        param = param.ToString().TrimEnd(""""c)
        param = param.ToString().TrimEnd(""""c)
        param = param.ToString().TrimEnd(" "c)
        param = param.ToString().TrimEnd("R"c)
        param = param.ToString().TrimEnd("O"c)
        param = param.ToString().TrimEnd(" "c)
        param += ""

        If param <> "" Then
            If xquery <> "" Then
                xquery = xquery & " and " & "contains((subject),@p" & searchValues.Count & ")"
            Else
                xquery = xquery & "contains((subject),@p" & searchValues.Count & ")"
            End If
            searchValues.Add(Chr(34) & param)
            param = ""
        End If

        ' Free text becomes one quoted prefix term searched across all full-text indexed columns.
        ' A blank or all-space box adds no clause.
        If Trim(TextBox1.Text) <> "" Then
            If xquery <> "" Then
                xquery = xquery & " and " & "contains((*),@p" & searchValues.Count & ")"
            Else
                xquery = xquery & "contains((*),@p" & searchValues.Count & ")"
            End If
            searchValues.Add("""" & Trim(TextBox1.Text) & "*""")
        End If

        Dim cn4 As New SqlClient.SqlConnection(AcademicsConnection)
        Try
            cn4.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        Try
            Dim dt As New DataTable
            ' Only placeholders go into the SQL text; the selections and the typed text reach the
            ' server as parameter values.
            Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM concepts where " & xquery, cn4)
            da.SelectCommand.CommandType = CommandType.Text
            ' Binding from @p0 upward matches the numbers used in the clauses, because each number
            ' was the list's count just before its value was appended.
            For n As Integer = 0 To searchValues.Count - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & n, searchValues(n))
            Next
            da.Fill(dt)

            DataGrid1.ItemsSource = dt.DefaultView
            label3.Text = "Displaying " & dt.Rows.Count & " records."
        Catch ex As Exception
            MsgBox("Error in retrieving concepts.")
        End Try
        cn4.Close()

    End Sub

    Private Sub DataGrid1_RowEditEnding(sender As Object, e As Microsoft.Windows.Controls.DataGridRowEditEndingEventArgs) Handles DataGrid1.RowEditEnding
        ' A cancelled edit writes nothing; only committed edits reach the database.
        If e.EditAction = Microsoft.Windows.Controls.DataGridEditAction.Cancel Then Exit Sub
        Dim cn2 As New SqlClient.SqlConnection(ScienceConnection)
        Dim cmd As New SqlClient.SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "update_concept"
        Dim param As New SqlClient.SqlParameter("@qpcode", SqlDbType.VarChar)
        cmd.Parameters.Add(param)
        ' Column positions matter here. The first three columns of the row are sent as strings to
        ' @qpcode, @qno and @val, and a null cell becomes an empty string.
        Dim rowView As DataRowView = e.Row.Item
        param.Value = rowView(0).ToString

        Dim param2 As New SqlClient.SqlParameter("@qno", SqlDbType.VarChar)
        cmd.Parameters.Add(param2)
        param2.Value = rowView(1).ToString

        Dim param3 As New SqlClient.SqlParameter("@val", SqlDbType.VarChar)
        cmd.Parameters.Add(param3)
        param3.Value = rowView(2).ToString

        cmd.Connection = cn2

        ' Any failure while opening or executing shows the connection message and closes the
        ' connection. The affected row count is never checked.
        Try
            cn2.Open()
            Dim i As Integer
            i = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            cn2.Close()
            Exit Sub
        End Try

        cn2.Close()

    End Sub

    Private Sub DataGrid1_SelectionChanged(sender As System.Object, e As System.Windows.Controls.SelectionChangedEventArgs) Handles DataGrid1.SelectionChanged

    End Sub
End Class
