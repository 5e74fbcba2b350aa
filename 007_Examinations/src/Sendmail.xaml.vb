' Lets a user choose a centre, batches, question-paper codes or a student id, record a mail
' request, and view earlier requests for a centre. When the window loads, the centre list is
' filled from the Examinations database. When the centre list loses focus, the batch and
' question-paper lists are rebuilt from the Science database using the selected centres.
' Sendmail_Click reads the current selections from these lists, turns them into strings and
' inserts a Pending request through a stored procedure. Only after that insert succeeds does it
' call insertmails. The connection strings and the values applicablecentres, defaultsccode and
' defaultuser come from outside this class.
Imports System.Data.Sql
Imports System.Data.SqlClient
Partial Public Class SendMailWindow
    Private Sub Sendmail1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Sendmail1.Loaded

        ' Fills the centre list when the window loads. If the connection cannot be opened, the
        ' list stays empty and the handler stops.
        Dim conn3 As New SqlConnection(ExaminationsConnection)
        Dim adp As SqlDataAdapter
        Dim dta As DataTable
        Dim rw As DataRow
        Try
            conn3.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        dta = New DataTable
        adp = New SqlDataAdapter
        ' A value of "*" picks the function that returns every centre. Any other value is passed
        ' as the @centres filter, with Nothing sent as an empty string.
        If applicablecentres = "*" Then
            adp = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", conn3)
        Else
            adp = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres) order by applicablecentre", conn3)
            adp.SelectCommand.Parameters.AddWithValue("@centres", If(applicablecentres, ""))
        End If


        adp.SelectCommand.CommandType = CommandType.Text
        adp.Fill(dta)

        clcentres.Items.Clear()
        ' Only the first column of each row is listed. Later handlers cut the first two characters
        ' from each item, so that column must begin with the code they need.
        For Each rw In dta.Rows
            clcentres.Items.Add(rw(0).ToString)
        Next
        conn3.Close()
    End Sub

    Private Sub clcentres_LostFocus(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles clcentres.LostFocus
        Dim str As String = ""

        ' Takes the first two characters of each selected centre and joins them with no separator,
        ' e.g. "AB Main" and "CD East" give "ABCD". With nothing selected, an empty string is
        ' sent. Each item must be at least two characters long or Substring throws.
        For Each selitem As String In clcentres.SelectedItems
            str += selitem.Substring(0, 2)
        Next
        Dim conn3 As New SqlConnection(ScienceConnection)
        Dim adp As SqlDataAdapter
        Dim dta As DataTable
        Dim rw As DataRow
        Try
            conn3.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try
        dta = New DataTable
        adp = New SqlDataAdapter
        ' The batch list and the question-paper list are both rebuilt from the same code string on
        ' one open connection. This replaces any earlier items and selections in both lists.
        adp = New SqlDataAdapter("SELECT * FROM fn_bcodes (@centres) batchcode", conn3)
        adp.SelectCommand.Parameters.AddWithValue("@centres", str)

        adp.SelectCommand.CommandType = CommandType.Text
        adp.Fill(dta)

        clbatch.Items.Clear()
        For Each rw In dta.Rows
            clbatch.Items.Add(rw(0).ToString)
        Next

        dta = New DataTable
        adp = New SqlDataAdapter
        adp = New SqlDataAdapter("SELECT * FROM fn_qpcodes (@centres)", conn3)
        adp.SelectCommand.Parameters.AddWithValue("@centres", str)

        adp.SelectCommand.CommandType = CommandType.Text
        adp.Fill(dta)

        lqp.Items.Clear()
        For Each rw In dta.Rows
            lqp.Items.Add(rw(0).ToString)
        Next
        conn3.Close()
    End Sub

    Private Sub Sendmail_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Sendmail.Click
        Dim centres As String = ""
        Dim usercent As String = ""
        Dim bcodes As String = ""
        Dim qpcodes As String = ""
        Dim studid As String = ""
        ' No selected centre falls back to defaultsccode, one is accepted, and more are refused.
        ' In the accepted cases centres ends up wrapped in single quotes, e.g. "AB Main" gives
        ' "'AB'".
        If clcentres.SelectedItems.Count = 0 Then
            centres = "'" + defaultsccode + "'"
        ElseIf clcentres.SelectedItems.Count = 1 Then
            centres = "'"
            For Each str As String In clcentres.SelectedItems
                centres += str.Substring(0, 2) + "'"
            Next
        Else
            MsgBox("Please select single centre at a time.")
            Exit Sub
        End If

        If clbatch.SelectedItems.Count = 0 Then
            bcodes = ""
        Else
            ' Builds a quoted comma list: "B1" and "B2" give "'B1','B2','", and trimming the
            ' trailing quote and then the comma leaves "'B1','B2'". With no batch selected the
            ' value stays empty.
            bcodes = "'"
            For Each str As String In clbatch.SelectedItems
                bcodes += str + "','"
            Next
            bcodes = bcodes.ToString.TrimEnd("'"c)
            bcodes = bcodes.ToString.TrimEnd(","c)
        End If

        If lqp.SelectedItems.Count = 0 Then
            qpcodes = ""
        Else
            qpcodes = ""
            ' Question-paper codes are joined without quotes, e.g. "Q1,Q2," trimmed to "Q1,Q2".
            For Each str As String In lqp.SelectedItems
                qpcodes += str + ","
            Next
            qpcodes = qpcodes.ToString.TrimEnd(","c)
        End If


        If Trim(textbox1.Text) <> "" Then
            studid = Trim(textbox1.Text)
        End If

        ' A centre alone is not enough; at least one of student id, batch or question-paper code
        ' must be given before anything is inserted.
        If studid <> "" Or bcodes <> "" Or qpcodes <> "" Then

            'here mail part should be sent.we need to insert values in sendmailrequesttable and the proceed......#
            Dim connection3 As New Data.SqlClient.SqlConnection(ScienceConnection)
            Dim cmd As New Data.SqlClient.SqlCommand
            Dim param As Data.SqlClient.SqlParameter
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "insert_sendmailrequest"

            param = New Data.SqlClient.SqlParameter("@centrecode", Data.SqlDbType.VarChar)
            cmd.Parameters.Add(param)
            ' The centre value keeps its surrounding quotes here, unlike the lookup in
            ' Button1_Click.
            param.Value = centres

            param = New Data.SqlClient.SqlParameter("@userid", Data.SqlDbType.VarChar)
            cmd.Parameters.Add(param)
            param.Value = defaultuser

            param = New Data.SqlClient.SqlParameter("@batchcode", Data.SqlDbType.VarChar)
            cmd.Parameters.Add(param)
            param.Value = bcodes

            param = New Data.SqlClient.SqlParameter("@qpcode", Data.SqlDbType.VarChar)
            cmd.Parameters.Add(param)
            param.Value = qpcodes


            param = New Data.SqlClient.SqlParameter("@studentid", Data.SqlDbType.VarChar)
            cmd.Parameters.Add(param)
            param.Value = studid

            param = New Data.SqlClient.SqlParameter("@pstatus", Data.SqlDbType.VarChar)
            cmd.Parameters.Add(param)
            ' Every new request is stored with the status Pending.
            param.Value = "Pending"

            Try
                cmd.Connection = connection3
                connection3.Open()
                ' insertmails runs only after the request row is inserted. If the insert throws,
                ' the exception text is shown and insertmails is not called.
                cmd.ExecuteNonQuery()
                MsgBox("Mails will be send to the students/parents at lean hours. Kindly check the status accordingly.")
                'now it needs to call sp which will insert data in performancemails
                insertmails(studid, qpcodes)
            Catch ex As Exception
                MsgBox(ex.ToString)
                connection3.Close()
                Exit Sub
            End Try
            connection3.Close()

        Else
            MsgBox("Please give studentid/batchcode/Qpcode.")
            Exit Sub
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click
        Dim centres As String = ""

        ' Applies the same single-centre rule as Sendmail_Click, so the two handlers work on the
        ' same centre value.
        If clcentres.SelectedItems.Count = 0 Then
            centres = "'" + defaultsccode + "'"
        ElseIf clcentres.SelectedItems.Count = 1 Then
            centres = "'"
            For Each str As String In clcentres.SelectedItems
                centres += str.Substring(0, 2) + "'"
            Next
        Else

            MsgBox("Please select single centre at a time.")
            Exit Sub

        End If

        Dim connection3 As New SqlConnection(ScienceConnection)
        Dim ad As SqlDataAdapter
        Try
            connection3.Open()
        Catch ex As Exception
            MsgBox("Error in connection.")
            Exit Sub
        End Try

        Dim dta As New DataTable
        ad = New SqlDataAdapter

        ad = New SqlDataAdapter("SELECT * FROM fn_sendmailrequest (@centrecode) order by requesttime desc", connection3)
        ' The quotes added above are stripped before querying, so "'AB'" is sent as "AB".
        ad.SelectCommand.Parameters.AddWithValue("@centrecode", centres.Trim("'"c))
        ad.SelectCommand.CommandType = CommandType.Text
        ad.Fill(dta)
        ' Binds the grid to the table's default view, with the newest request first, and reports
        ' how many rows came back.
        datagridView1.ItemsSource = dta.DefaultView
        label3.Text = "Displaying " + CStr(dta.Rows.Count) + " records."

        connection3.Close()


    End Sub

    ''' <summary>
    ''' Runs the performance_mail procedure for the given student id and question-paper codes. Its
    ''' parameters are untyped, so whatever Sendmail_Click passes is assigned as an Object. It shows
    ''' its own message, so a successful send shows two messages in a row.
    ''' </summary>
    Public Sub insertmails(ByVal studid, ByVal qpcodes)
        Dim connection3 As New Data.SqlClient.SqlConnection(ScienceConnection)
        Dim cmd As New Data.SqlClient.SqlCommand
        Dim param As Data.SqlClient.SqlParameter

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "performance_mail"

        param = New Data.SqlClient.SqlParameter("@studentid", Data.SqlDbType.VarChar)
        cmd.Parameters.Add(param)
        param.Value = studid


        param = New Data.SqlClient.SqlParameter("@qpcode", Data.SqlDbType.NVarChar)
        cmd.Parameters.Add(param)
        param.Value = qpcodes

        Try
            ' The timeout is in seconds, which lets the procedure run far longer than the default
            ' before ExecuteNonQuery gives up.
            cmd.CommandTimeout = 50000
            cmd.Connection = connection3
            connection3.Open()
            cmd.ExecuteNonQuery()
            MsgBox("Sending mails will take place at mid-night of everyday. Kindly check the status accordingly.")
        Catch ex As Exception
            MsgBox(ex.ToString)
            connection3.Close()
            Exit Sub
        End Try
        connection3.Close()
    End Sub
End Class
