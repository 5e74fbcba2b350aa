' Backs a window that reports what material exists for a question-paper code and copies a test
' schedule. When the code box loses focus with non-blank text, the qpcode_status stored procedure
' is called with the user, the shared centre code and the typed code, and its string result is
' mapped to a message. The copy button sends the schedule fields, the creator and the centre code
' to copy_schedule. Each handler opens its own connection and closes it after a single
' ExecuteScalar call. The copy does not rely on the status check having run first.
Imports System.Data.SqlClient

Public Class CopyScheduleWindow


    Private Sub tqpcode_LostFocus(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles tqpcode.LostFocus
        
        ' Blank or whitespace-only text skips the query and shows no message.
        If Trim(tqpcode.Text) <> "" Then
            Dim cn1 As New SqlConnection(ScienceConnection)
            Dim cmd1 As New SqlCommand


            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.CommandText = "qpcode_status"


            Dim param0 = New SqlParameter("@userid", SqlDbType.VarChar)
            cmd1.Parameters.Add(param0)
            param0.Value = defaultuser

            Dim param = New SqlParameter("@shared", SqlDbType.VarChar)
            cmd1.Parameters.Add(param)
            param.Value = defaultsccode


            Dim param1 = New SqlParameter("@qpcode", SqlDbType.VarChar)
            cmd1.Parameters.Add(param1)
            ' The untrimmed text is sent, unlike the trimmed blank check above.
            param1.Value = tqpcode.Text

            Dim retValue As Object
            cmd1.Connection = cn1
            ' No Try surrounds Open or ExecuteScalar, so any exception leaves the handler before
            ' Close runs.
            cn1.Open()
            retValue = cmd1.ExecuteScalar()
            cn1.Close()

            ' Going by the messages, the result lists digits in ascending order: 0 schedule, 1
            ' marking scheme, 2 correct answers, 3 concept codes. For example, "013" means
            ' schedule, marking scheme and concept codes. An empty string means the code is
            ' missing or not permitted, and any unlisted value shows no message.
            If retValue = "" Then
                MsgBox("No such Qpcode exists or you don't have the permission")
            ElseIf retValue = "0" Then
                MsgBox("Only Schedule available.")
            ElseIf retValue = "01" Then
                MsgBox("Schedule and marking scheme available.")
            ElseIf retValue = "02" Then
                MsgBox("Schedule and correct answers available.")
            ElseIf retValue = "03" Then
                MsgBox("Schedule and concept codes available.")
            ElseIf retValue = "012" Then
                MsgBox("Schedule, marking scheme and correct answers available.")
            ElseIf retValue = "013" Then
                MsgBox("Schedule, markingscheme and concept codes available.")
            ElseIf retValue = "023" Then
                MsgBox("Schedule, correct answers and concept codes available.")
            ElseIf retValue = "0123" Then
                MsgBox("Schedule, marking scheme, correct answers and concept codes available.")
            End If
        End If

    End Sub

    Private Sub tqpcode_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles tqpcode.TextChanged

    End Sub

    ''' <summary>
    ''' Sends the form fields to copy_schedule without validating them. The qpcode is sent
    ''' untrimmed, as in the status check.
    ''' </summary>
    Private Sub Copyschedule_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles Copyschedule.Click

        Dim cn2 As New SqlConnection(ScienceConnection)
        Dim cmd As New SqlCommand


        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "copy_schedule"

        Dim param = New SqlParameter("@testdate", SqlDbType.SmallDateTime)
        cmd.Parameters.Add(param)
        ' Only the date part is kept, as yyyy-MM-dd text that is converted to SmallDateTime when
        ' the parameter is sent.
        param.Value = Convert.ToDateTime(testdate.Value).ToString("yyyy-MM-dd")

        Dim param1 = New SqlParameter("@teststart", SqlDbType.SmallDateTime)
        cmd.Parameters.Add(param1)
        ' Keeps only hour and minute in 24-hour form; 2:30 PM becomes "14:30" and seconds are
        ' dropped. The end time below is handled the same way.
        param1.Value = Convert.ToDateTime(starttime.Value).ToString("HH:mm")

        Dim param2 = New SqlParameter("@testend", SqlDbType.SmallDateTime)
        cmd.Parameters.Add(param2)
        param2.Value = Convert.ToDateTime(endtime.Value).ToString("HH:mm")
        Dim param3 = New SqlParameter("@batchlot", SqlDbType.VarChar)
        cmd.Parameters.Add(param3)
        param3.Value = tblot1.Text

        Dim param4 = New SqlParameter("@venue", SqlDbType.VarChar)
        cmd.Parameters.Add(param4)
        param4.Value = cvenue.Text

        Dim param5 = New SqlParameter("@examincharge", SqlDbType.VarChar)
        cmd.Parameters.Add(param5)
        param5.Value = cincharge.Text

        Dim param6 = New SqlParameter("@remarkt", SqlDbType.VarChar)
        cmd.Parameters.Add(param6)
        param6.Value = Tremark1.Text

        Dim param7 = New SqlParameter("@schedule_creator", SqlDbType.VarChar)
        cmd.Parameters.Add(param7)
        param7.Value = defaultuser


        Dim param8 = New SqlParameter("@qpcode", SqlDbType.VarChar)
        cmd.Parameters.Add(param8)
        param8.Value = tqpcode.Text


        Dim param9 = New SqlParameter("@centrecode", SqlDbType.VarChar)
        cmd.Parameters.Add(param9)
        param9.Value = ccode.Text


        cmd.Connection = cn2
        ' Open sits outside the Try, so a connection failure raises out of the handler; only
        ' ExecuteScalar is guarded.
        cn2.Open()
        Dim retvalue As Object
        Try
            retvalue = cmd.ExecuteScalar()
            ' Shown whenever ExecuteScalar raises nothing; the returned value is not checked.
            MsgBox("Test schedule copied.")
        Catch ex As Exception
            MsgBox("Error in copying the schedule.")
        End Try

        ' Runs after both success and a caught failure, because the Catch handles the exception
        ' without leaving.
        cn2.Close()

    End Sub


End Class
