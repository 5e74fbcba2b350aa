' Publishes results for a question-paper code and a set of batches by calling a stored procedure.
' Loading fills the centre list, and losing focus on it reloads the batch list from the selected
' centres. The publish button reads the batch selection and the code box and sends both to the
' procedure. The batch list is refreshed only by that focus loss, so batch choices reflect the
' centres selected last.
Imports System.Data.SqlClient


Partial Public Class PublishWindow

    Private Sub publish1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles publish1.Loaded


        Dim cn1 As New SqlConnection(ExaminationsConnection)
        Try
            cn1.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        '.........................finding list of available centres which attack at least one subject...................

        Dim dttable1 As New DataTable
        Dim da1 As New SqlDataAdapter
        ' A value of "*" lists every centre; otherwise the configured list is passed, with Nothing
        ' becoming an empty string.
        If applicablecentres = "*" Then
            da1 = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", cn1)
        Else
            da1 = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres) order by applicablecentre", cn1)
            da1.SelectCommand.Parameters.AddWithValue("@centres", If(applicablecentres, ""))
        End If

        da1.SelectCommand.CommandType = Data.CommandType.Text
        da1.Fill(dttable1)
        Dim drow1 As DataRow
        clcentres.Items.Clear()
        For Each drow1 In dttable1.Rows
            clcentres.Items.Add(drow1(0).ToString)
        Next
        cn1.Close()

    End Sub


    ''''' fetch batchcode after selecting centre'''''''''''''''''''


    Private Sub clcentres_LostFocus(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles clcentres.LostFocus

        ' Joins the first two characters of each selected centre, so "AB North" and "CD South"
        ' give "ABCD"; no selection sends an empty string.
        Dim centres As String = ""
        For Each item As String In clcentres.SelectedItems()
            centres = centres & item.Substring(0, 2)
        Next

        Dim cn1 As New SqlConnection(ScienceConnection)
        Try
            cn1.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try

        Dim dttable1 As New DataTable
        Dim da1 As New SqlDataAdapter
        da1 = New SqlDataAdapter("SELECT * FROM fn_bcodes (@centres) batchcode", cn1)
        da1.SelectCommand.Parameters.AddWithValue("@centres", centres)
        da1.SelectCommand.CommandType = Data.CommandType.Text
        da1.Fill(dttable1)
        Dim drow1 As DataRow
        ' The first column of each returned row becomes a batch entry, replacing the previous
        ' list.
        clbatch.Items.Clear()
        For Each drow1 In dttable1.Rows
            clbatch.Items.Add(drow1(0).ToString)
        Next
        cn1.Close()

    End Sub

    Private Sub Publish_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Publish.Click

        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim qpcode1 As String = ""

        ' No centre or exactly one centre lets publishing continue; two or more show a message and
        ' stop before the procedure runs.
        If clcentres.SelectedItems.Count = 0 Then
            str1 = " centrecode ='" & defaultsccode & "'"
        ElseIf clcentres.SelectedItems.Count = 1 Then
            str1 = " Centres in ("
            For Each item As String In clcentres.SelectedItems()
                str1 = str1 & item.Substring(0, 2) & "','"
            Next
            str1 = str1.ToString.TrimEnd(CChar("'"))
            str1 = str1.ToString.TrimEnd(CChar(","))
            str1 = str1 + ")"
        Else
            MsgBox("Please select only one centre at a time.")
            Exit Sub
        End If

        ' Selected batches become a quoted comma list, e.g. B1 and B2 give 'B1','B2' once the
        ' trailing comma is trimmed; no selection passes an empty string.
        If clbatch.SelectedItems.Count = 0 Then
            str2 = ""
        Else
            For Each item As String In clbatch.SelectedItems()
                str2 = str2 & "'" & item & "',"
            Next
            str2 = str2.TrimEnd(CChar(","))
        End If

        ' An eight-character entry keeps its first six characters and a six-character entry is
        ' used as is. Any other length, or an empty box, leaves the code empty, and the procedure
        ' still runs.
        If Trim(textbox1.Text) <> "" Then
            If Trim(textbox1.Text).Length = 8 Then
                qpcode1 = Trim(textbox1.Text).Substring(0, 6)
            ElseIf Trim(textbox1.Text).Length = 6 Then
                qpcode1 = Trim(textbox1.Text)
            Else

            End If
        End If

        Dim cn As New SqlConnection(ScienceConnection)
        Dim cmd As New SqlCommand

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "spexam_publish1"

        Dim param1 As New SqlParameter("@bcodes", SqlDbType.NVarChar)
        cmd.Parameters.Add(param1)
        param1.Value = str2

        Dim param2 As New SqlParameter("@qpcodes", SqlDbType.NVarChar)
        cmd.Parameters.Add(param2)
        param2.Value = qpcode1

        cmd.Connection = cn
        Try
            cn.Open()
            ' CommandTimeout is in seconds, so the procedure may run for over an hour before
            ' timing out.
            cmd.CommandTimeout = 5000
            cmd.ExecuteNonQuery()
            MsgBox("Selected Qpcode Published.")
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            cn.Close()
            Exit Sub
        End Try
        cn.Close()

    End Sub

End Class
