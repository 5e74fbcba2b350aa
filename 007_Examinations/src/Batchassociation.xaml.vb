' Code-behind for a window that searches batch associations by centre and batch code. On load it
' fills the centre list from the examinations database. Leaving the centre list reloads the
' batch-code list from the science database for the chosen centres. The search button then
' combines one centre's study code with either the selected batch codes or typed text into a
' full-text query, and binds the rows to the grid.
Imports System.Windows
Imports Microsoft.Win32
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Data.SqlClient
Imports Microsoft.Windows.Controls
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Data.SqlTypes
Partial Public Class Batchassociation

    Private Sub Window1_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Window1.Loaded
        Dim connection As SqlConnection = New SqlConnection(ExaminationsConnection)
        Try
            connection.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        Dim centresTable As New DataTable
        Dim adr As SqlDataAdapter = New SqlDataAdapter
        ' A value of "*" selects every centre through the parameterless function; any other value
        ' is passed to the filtering function as one parameter.
        If applicablecentres = "*" Then
            adr = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", connection)
        Else
            adr = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres) order by applicablecentre", connection)
            adr.SelectCommand.Parameters.AddWithValue("@centres", applicablecentres)
        End If
        adr.SelectCommand.CommandType = CommandType.Text
        adr.Fill(centresTable)
        clcentres.Items.Clear()
        For Each row As DataRow In centresTable.Rows
            ' Only the first column of each result row is shown as a centre entry.
            clcentres.Items.Add(row.Item(0).ToString)
        Next
    End Sub

    Private Sub batch_button_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles batch_button.Click
        Dim studycode As String = ""
        Dim code As String = ""
        ' No centre falls back to the default study code, one centre supplies it, and more than
        ' one centre stops the search.
        If clcentres.SelectedItems.Count = 0 Then
            studycode = defaultsccode
        ElseIf clcentres.SelectedItems.Count = 1 Then
            For Each item As String In clcentres.SelectedItems
                ' The study code is the first two characters of the centre text, so a centre entry
                ' must be at least two characters long.
                studycode += item.Substring(0, 2)
            Next
        Else
            MsgBox("Please select only one centre.")
            Exit Sub
        End If

        If Trim(textbox1.Text) <> "" Then
            If clbatch.SelectedItems.Count = 0 Then
                ' Typed text becomes a quoted prefix term for CONTAINS; for example, PHY becomes
                ' "PHY*". It is used only when no batch code is selected.
                code = """" & Trim(textbox1.Text) & "*"""
            End If
        End If
        ' Selected batch codes replace any typed text, because code is reset before they are
        ' joined.
        If clbatch.SelectedItems.Count > 0 Then
            code = ""
            For Each item As String In clbatch.SelectedItems
                code += item + " OR "

            Next
            ' The trims remove the trailing separator; for example, AB1 and CD2 give "AB1 OR CD2
            ' OR ", which becomes "AB1 OR CD2".
            code = code.ToString.TrimEnd(" "c)
            code = code.ToString.TrimEnd("R"c)
            code = code.ToString.TrimEnd("O"c)
            code = code.ToString.TrimEnd(" "c)
            code += ""

        ElseIf clbatch.SelectedItems.Count = 0 And Trim(textbox1.Text) = "" Then
            MsgBox("Insufficient input.")
            Exit Sub
        End If

        Dim connection As SqlConnection = New SqlConnection(ScienceConnection)
        Try
            connection.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        Dim batches As DataTable = New DataTable
        ' CONTAINS over (*) searches every full-text indexed column of the table, so the table
        ' needs a full-text index.
        Dim query As String = "SELECT * FROM batchassociation WHERE  CONTAINS((*), @code)  and cstudy=@purpose"
        Dim adapter As SqlDataAdapter = New SqlDataAdapter(query, connection)
        adapter.SelectCommand.CommandType = CommandType.Text
        adapter.SelectCommand.Parameters.AddWithValue("@code", code)
        adapter.SelectCommand.Parameters.AddWithValue("@purpose", studycode)
        Try
            ' Query failures, such as invalid full-text syntax from typed text, are shown to the
            ' user and the search stops.
            adapter.Fill(batches)
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try

        datagrid1.ItemsSource = batches.DefaultView
        label3.Text = "Displaying " & batches.Rows.Count & " records."

        connection.Close()
    End Sub


    ''' <summary>
    ''' Leaving the centre list rebuilds the batch-code choices that the search button reads.
    ''' Two-character prefixes of all selected centres are joined, so AB… and CD… give ABCD.
    ''' </summary>
    Private Sub clcentres_LostFocus(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles clcentres.LostFocus
        Dim studycode As String = ""
        For Each item As String In clcentres.SelectedItems
            studycode += item.Substring(0, 2)
        Next

        Dim connection As SqlConnection = New SqlConnection(ScienceConnection)
        Try
            connection.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try
        Dim batchCodesTable As New DataTable
        Dim adr As SqlDataAdapter = New SqlDataAdapter
        adr = New SqlDataAdapter("SELECT * FROM fn_bcodes (@studycode)", connection)
        adr.SelectCommand.Parameters.AddWithValue("@studycode", studycode)
        adr.SelectCommand.CommandType = CommandType.Text
        adr.Fill(batchCodesTable)
        clbatch.Items.Clear()
        For Each row As DataRow In batchCodesTable.Rows
            clbatch.Items.Add(row.Item(0).ToString)
        Next
        connection.Close()

    End Sub

    Private Sub clcentres_SelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.SelectionChangedEventArgs) Handles clcentres.SelectionChanged

    End Sub
End Class
