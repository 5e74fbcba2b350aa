' Builds a subjective marks report for one question-paper code. On load, the centre list is
' filled. When the code box loses focus, the selected centres and the code are used to load batch
' and subject choices, and a quoted centre list is kept in fields. The print button then uses
' those fields, the chosen batch and an optional subject to set the report's record selection
' formula and show the report in the viewer. The print step relies on the focus-loss step having
' run first.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports


Partial Public Class Printsubjective
    ''' <summary>
    ''' Report object reused across prints; each click refreshes it, resets its first data-source
    ''' connection and replaces its selection formula.
    ''' </summary>
    Private report2 As sujective = New sujective()
    ''' <summary>
    ''' Set only by Textbox1_LostFocus: centres joins two-character centre codes for the stored
    ''' procedure, and centrelist is the quoted comma list used in the report formula. Until that
    ''' handler runs, both stay empty.
    ''' </summary>
    Private centres = ""
    Private centrelist = ""
    Private batches = ""
    Private qpcodes = ""

    Private Sub Printsubjective1_Loaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Printsubjective1.Loaded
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
        ' A value of "*" selects every centre; otherwise the configured list is passed, with
        ' Nothing sent as an empty string.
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
            ' Only the first column is shown; later handlers take the first two characters of each
            ' item as the centre code.
            clcentres.Items.Add(drow1(0).ToString)
        Next

        cn1.Close()
    End Sub

    Private Sub Textbox1_LostFocus(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Textbox1.LostFocus
        ' With no centre selected, the default code alone is used. For selected items "AB North"
        ' and "CD South", centres becomes "ABCD" and centrelist becomes 'AB','CD'.
        If clcentres.SelectedItems.Count = 0 Then
            centres = defaultsccode
            centrelist = "'" & FormulaText(centres) & "'"
        Else
            centres = ""
            centrelist = ""
            For Each item As String In clcentres.SelectedItems()
                centres = centres & item.Substring(0, 2)
                centrelist = centrelist & If(centrelist = "", "", ",") & "'" & FormulaText(item.Substring(0, 2)) & "'"
            Next
        End If
        Dim qpcode1 As String
        qpcode1 = Trim(Textbox1.Text)
        ' Codes longer than six characters are cut to six, so "12345678" becomes "123456". Shorter
        ' codes stop here and leave the batch and subject lists as they were.
        If qpcode1.ToString.Length > 6 Then
            qpcode1 = qpcode1.ToString.Substring(0, 6)
        ElseIf qpcode1.ToString.Length < 6 Then
            MsgBox("Check qpcode.")
            Exit Sub
        End If

        Dim cn As New SqlConnection(ScienceConnection)
        Dim cmd As New SqlCommand

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "fetch_batchcode1"

        Dim param1 As New SqlParameter("@centrecode", SqlDbType.NVarChar)
        cmd.Parameters.Add(param1)
        param1.Value = centres

        Dim param2 As New SqlParameter("@qpcode", SqlDbType.NVarChar)
        cmd.Parameters.Add(param2)
        param2.Value = qpcode1

        cmd.Connection = cn
        cn.Open()

        Dim dReader As SqlDataReader = Nothing
        ' The first column of each row is a batch code added to the batch list, from which
        ' Button1_Click requires a selection.
        dReader = cmd.ExecuteReader

        clbatch.Items.Clear()
        Dim [cdate] As String
        While dReader.Read
            [cdate] = dReader(0).ToString
            clbatch.Items.Add([cdate])
        End While
        If cn.State = ConnectionState.Open Then
            cn.Close()
        End If

        ' Loads the subjects tied to the six-character code into the subject box; an empty result
        ' leaves the box empty, so the report is not filtered by subject.
        If (Trim(Textbox1.Text) <> "") And Trim(Textbox1.Text).Length >= 6 Then
            Dim cn1 As New SqlConnection(ScienceConnection)
            Try
                cn1.Open()
            Catch ex As Exception
                MsgBox("Error in connection. Please check the network connection or try again.")
                Exit Sub
            End Try
            Dim dttable1 As New DataTable
            Dim da1 As New SqlDataAdapter

            da1 = New SqlDataAdapter("SELECT * FROM fn_subjective_subjects (@qpcode)", cn1)
            da1.SelectCommand.Parameters.AddWithValue("@qpcode", qpcode1)

            da1.SelectCommand.CommandType = Data.CommandType.Text
            da1.Fill(dttable1)
            cn1.Close()
            Dim drow1 As DataRow
            SubjectComboBox.Items.Clear()
            Dim col(dttable1.Rows.Count - 1) As String
            Dim j As Integer = 0
            For Each drow1 In dttable1.Rows
                SubjectComboBox.Items.Add(drow1(0).ToString)
                col(j) = drow1(0).ToString
                j = j + 1
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Button1.Click

        ' Trims the box itself to six characters so the formula matches the code used to load
        ' batches and subjects.
        If Textbox1.Text.ToString.Length >= 6 Then
            Textbox1.Text = Textbox1.Text.ToString.Substring(0, 6)
        End If

        If clbatch.SelectedItems.Count = 0 Then
            MsgBox("Please select a batch.")
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        report2.Refresh()
        ' The connection is re-applied after Refresh using the shared server settings; only the
        ' first data-source connection is set.
        report2.DataSourceConnections.Item(0).SetConnection(ServerAddress, DatabaseName, UserName, sec)

        ' The subject is optional: text in the combo box adds a subject match. Both branches use
        ' centrelist as built on focus loss, plus the selected batch.
        If SubjectComboBox.Text <> "" Then
            report2.RecordSelectionFormula = "  {marks.qpcode} ='" & FormulaText(Textbox1.Text) & "' and {studentdetailst.cstudy} in [" & centrelist & "]  and {studentdetailst.batchcode}='" & FormulaText(clbatch.SelectedValue) & "' and  {subjectv.subject}='" & FormulaText(SubjectComboBox.SelectedValue) & "'"
        Else
            report2.RecordSelectionFormula = "  {marks.qpcode} ='" & FormulaText(Textbox1.Text) & "' and {studentdetailst.cstudy} in [" & centrelist & "] and {studentdetailst.batchcode}='" & FormulaText(clbatch.SelectedValue) & "'"
        End If
        CrystalReportViewer1.ReportSource = report2
        CrystalReportViewer1.Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        CrystalReportViewer1.Show()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so values can sit inside single-quoted formula literals, e.g. a'b
    ''' becomes a''b; Nothing converts to an empty string.
    ''' </summary>
    Private Function FormulaText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Sub Textbox1_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Controls.TextChangedEventArgs) Handles Textbox1.TextChanged

    End Sub
End Class
