' Copies a marking scheme from one question-paper code to another. The click handler checks that
' both codes are 8 characters long and differ. It then queries fn_markingscheme1 on one
' connection: the source code must return rows and the destination code must return none. Only
' then does it run the copy_marking stored procedure on a second connection, passing the old code,
' the new code and defaultuser as creator.
Imports System.Data.SqlClient


Partial Public Class Copymarkingscheme

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click
        ' Length is measured on the untrimmed text, although the queries below use Trim, so
        ' surrounding spaces make a code fail here; "AB1234.5" has 8 characters and passes.
        Dim result As Boolean = (Textbox1.Text.Length <> 8) Or (Textbox2.Text.Length <> 8)
        If result Then
            MsgBox("Qpcode format XXyyyy.N")
            Exit Sub
        End If

        ' Compares the untrimmed texts, so two codes differing only in surrounding spaces are not
        ' caught here.
        result = (Textbox1.Text = Textbox2.Text)
        If result Then
            MsgBox("Both Qpcodes can not be same.")
            Exit Sub
        End If

        Dim cn As New SqlConnection(ScienceConnection)
        Try
            cn.Open()
        Catch e1 As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try

        Dim dt As New DataTable
        Dim da As New SqlDataAdapter


        da = New SqlDataAdapter("SELECT * FROM fn_markingscheme1(@qpcode)", cn)
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox1.Text))
        da.Fill(dt)
        ' An empty result means no source scheme; the connection is closed before leaving.
        result = dt.Rows.Count > 0
        If result Then
        Else
            cn.Close()
            MsgBox("Sorry! The source marking scheme is not existing.")
            Exit Sub
        End If


        dt = New DataTable
        da = New SqlDataAdapter


        da = New SqlDataAdapter("SELECT * FROM fn_markingscheme1(@qpcode)", cn)
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.Parameters.AddWithValue("@qpcode", Trim(Textbox2.Text))
        da.Fill(dt)
        ' The first connection is closed here on both branches, so the copy below needs its own
        ' connection.
        cn.Close()
        result = dt.Rows.Count > 0
        If result Then
            MsgBox("Sorry! The destination marking scheme is already existing.")
        Else
            Dim cn2 As New SqlConnection(ScienceConnection)
            Dim cmd As New SqlCommand
            Dim retValue As Object


            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "copy_marking"


            Dim param = New SqlParameter("@qpcodeold", SqlDbType.VarChar)
            cmd.Parameters.Add(param)
            param.Value = Trim(Textbox1.Text)
            Dim param1 = New SqlParameter("@qpcodenew", SqlDbType.VarChar)
            cmd.Parameters.Add(param1)
            param1.Value = Trim(Textbox2.Text)
            Dim param2 = New SqlParameter("@markingcreator", SqlDbType.VarChar)
            cmd.Parameters.Add(param2)
            param2.Value = defaultuser


            cmd.Connection = cn2
            Try
                cn2.Open()
                ' Success is reported whenever the call raises no exception; the returned value is
                ' not examined.
                retValue = cmd.ExecuteScalar()
                MsgBox("Marking scheme Copied...", , "Copy Existing Marking Scheme.")
            Catch e2 As Exception
                MsgBox("Error in copying the marking scheme. Please try again.")
            Finally
                ' Finally closes cn2 whether the copy succeeded or raised.
                cn2.Close()
            End Try
        End If


    End Sub


End Class
