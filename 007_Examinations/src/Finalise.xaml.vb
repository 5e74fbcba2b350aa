' Lets an operator finalise a question paper for one examination centre or a default centre. On
' load, the centre list is filled from the examinations database, filtered by applicablecentres.
' On click, the paper code and centre are checked and the paper type is looked up in the science
' database. One of two stored procedures then runs, depending on that type. Each database step
' opens and closes its own connection.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Controls

Partial Public Class Finalise

    ''' <summary>
    ''' Fills the centre list. If the connection cannot be opened, the handler shows a message and
    ''' returns, leaving the list as it was.
    ''' </summary>
    Private Sub finalise1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles finalise1.Loaded
        Dim CN3 As SqlConnection = New SqlConnection(ExaminationsConnection)
        Try
            CN3.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Return
        End Try
        Dim rsCENTRENAME As New DataTable()
        Dim adpCENTRENAME As New SqlDataAdapter
        ' A value of "*" selects every centre through the parameterless function. Any other value
        ' goes to the filtering function, and Nothing is passed on as an empty string.
        If applicablecentres = "*" Then
            adpCENTRENAME = New SqlDataAdapter("SELECT * FROM fn_applicablecentresall () order by applicablecentre", CN3)
        Else
            adpCENTRENAME = New SqlDataAdapter("SELECT * FROM fn_applicablecentres (@centres) order by applicablecentre", CN3)
            adpCENTRENAME.SelectCommand.Parameters.AddWithValue("@centres", If(applicablecentres, ""))
        End If
        adpCENTRENAME.SelectCommand.CommandType = CommandType.Text
        adpCENTRENAME.Fill(rsCENTRENAME)
        CN3.Close()
        clcentres.Items.Clear()

        ' Only the first column of each row is shown. The click handler later takes the first two
        ' characters of the selected entry as the centre code.
        For Each row As System.Data.DataRow In rsCENTRENAME.Rows
            clcentres.Items.Add(row(0).ToString)
        Next
    End Sub

    Private Sub QPanalyse_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles QPanalyse.Click
        Dim qp As String = ""
        Dim sccode As String = ""
        Dim centrecode As String = ""
        Dim subjcode As String = ""
        ' Codes shorter than eight characters after trimming are rejected, so the six-character
        ' subject prefix always exists; for example "0800001.0" gives subjcode "080000".
        If Trim(textbox1.Text) = "" Or Trim(textbox1.Text).Length < 8 Then
            MsgBox("Please enter question papercode to finalise in 0800001.0 format. ")
            Return
        End If
        subjcode = Trim(textbox1.Text).Substring(0, 6)
        ' No selection falls back to defaultsccode, and one selection uses its first two
        ' characters. Several selections abort before any database call.
        If clcentres.SelectedItems.Count = 0 Then
            sccode = defaultsccode
        ElseIf clcentres.SelectedItems.Count = 1 Then
            sccode = ""
            For Each selecteditem In clcentres.SelectedItems
                centrecode = selecteditem
                sccode = centrecode.Substring(0, 2)
            Next
        Else
            sccode = ""
            MsgBox("Please select only one centre.")
            Return
        End If

        Dim CN3 As SqlConnection = New SqlConnection(ScienceConnection)
        Try
            CN3.Open()
        Catch ex As Exception
            MsgBox("Error in connection. Please check the network connection or try again.")
            Return
        End Try
        Dim row As DataRow
        Dim rs1 As New DataTable()
        Dim da As New SqlDataAdapter
        da = New SqlDataAdapter("SELECT * FROM fn_subj_obj (@subjcode)", CN3)
        da.SelectCommand.Parameters.AddWithValue("@subjcode", subjcode)
        da.SelectCommand.CommandType = CommandType.Text
        da.Fill(rs1)
        CN3.Close()
        Dim papertype As String = ""
        ' If several rows come back, the last one decides the type. If none come back, papertype
        ' stays empty and the final Else reports an error.
        For Each row In rs1.Rows
            papertype = row(0).ToString
        Next
        ' Matching is a case-insensitive substring test. The subjective test runs first, so a type
        ' text containing both words is handled as subjective.
        If InStr(UCase(papertype), "SUBJECTIVE") > 0 Then
            Dim CN4 As New SqlConnection(ScienceConnection)
            Dim cmd As SqlCommand = New SqlCommand
            cmd.CommandTimeout = 5000
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "finalise_subjective"
            Dim param1 As New SqlParameter("@centrecode", SqlDbType.VarChar)
            cmd.Parameters.Add(param1)
            param1.Value = sccode
            Dim param2 As New SqlParameter("@qpcode", SqlDbType.VarChar)
            cmd.Parameters.Add(param2)
            ' The subjective procedure receives only the six-character subject prefix, while the
            ' objective procedure receives the full trimmed code.
            If Trim(textbox1.Text).Length > 6 Then
                param2.Value = Trim(textbox1.Text).Substring(0, 6)
            ElseIf Trim(textbox1.Text).Length = 6 Then
                param2.Value = Trim(textbox1.Text)
            Else
                MsgBox("Error in Qpcode.")
                Return
            End If
            cmd.Connection = CN4
            Try
                CN4.Open()
                Dim returnvalue As Object
                returnvalue = cmd.ExecuteScalar()
            Catch ex As Exception
                MsgBox("Error in finalising Qpcode. Please try again.")
                Return
            Finally
                CN4.Close()
            End Try
            MsgBox("Selected Qpcode finalised...", 0 + 0, "Finalise Qpcode.")
        ElseIf InStr(UCase(papertype), "OBJECTIVE") > 0 Then
            Dim CN4 As New SqlConnection(ScienceConnection)
            Dim cmd As SqlCommand = New SqlCommand
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandTimeout = 50000
            cmd.CommandText = "finalise1"
            Dim param1 As New SqlParameter("@centrecode", SqlDbType.VarChar)
            cmd.Parameters.Add(param1)
            param1.Value = sccode
            Dim param2 As New SqlParameter("@qpcode", SqlDbType.VarChar)
            cmd.Parameters.Add(param2)
            param2.Value = Trim(textbox1.Text)
            cmd.Connection = CN4
            Try
                CN4.Open()
                Dim returnvalue As Object
                returnvalue = cmd.ExecuteScalar()
            Catch ex As Exception
                MsgBox("Error in finalising Qpcode. Please try again.")
                Return
            Finally
                CN4.Close()
            End Try
            MsgBox("Selected Qpcode finalised...", 0 + 0, "Finalise Qpcode.")
        Else
            MsgBox("Error in identifying Papertype.")
        End If
    End Sub
End Class
