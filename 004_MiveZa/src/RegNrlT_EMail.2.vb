' RegNrlT's EMail search: the students with the EMail in EMailJ (SR_P1 option 1, the columns of its
' look-up); the one chosen by double-click is loaded into RegNrlT through txtTempSID.
Partial Public Class RegNrlT_EMail
    Private WithEvents dgStudents As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}

    Private Sub RegNrlT_EMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Students with EMail " & EMailJ & " - double-click to choose"
        Controls.Add(dgStudents)
        Dim p(1) As SqlClient.SqlParameter
        p(0) = New SqlClient.SqlParameter("@Option", CObj(1))
        p(1) = New SqlClient.SqlParameter("@Input", EMailJ)
        dgStudents.DataSource = enrcheckRA("SR_P1", p)
    End Sub

    Private Sub dgStudents_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgStudents.CellDoubleClick
        If e.RowIndex < 0 OrElse dgStudents.Rows(e.RowIndex).Cells(18).Value.ToString = "" Then Exit Sub
        RegNrlT.txtTempSID.Text = dgStudents.Rows(e.RowIndex).Cells(18).Value.ToString
        RegNrlT.getValuesForRNo_ENo_SID()
        Close()
    End Sub
End Class
