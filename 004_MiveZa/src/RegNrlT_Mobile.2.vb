' RegNrlT's Mobile search: the students with the Mobile in MobileNo (SR_P1 option 0, the columns of its
' look-up); the one chosen by double-click is loaded into RegNrlT through txtTempSID. RegNrlT_EMail
' lists the same way by the EMail in EMailJ (option 1).
Partial Public Class RegNrlT_Mobile
    Private WithEvents dgStudents As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Protected SearchBy As String = "Mobile", SearchOption As Integer = 0

    Protected Overridable ReadOnly Property SearchInput As String
        Get
            Return MobileNo
        End Get
    End Property

    Private Sub RegNrlT_Mobile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Students with " & SearchBy & " " & SearchInput & " - double-click to choose"
        Controls.Add(dgStudents)
        Dim p(1) As SqlClient.SqlParameter
        p(0) = New SqlClient.SqlParameter("@Option", CObj(SearchOption))
        p(1) = New SqlClient.SqlParameter("@Input", SearchInput)
        dgStudents.DataSource = enrcheckRA("SR_P1", p)
    End Sub

    Private Sub dgStudents_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgStudents.CellDoubleClick
        If e.RowIndex < 0 OrElse dgStudents.Rows(e.RowIndex).Cells(18).Value.ToString = "" Then Exit Sub
        RegNrlT.txtTempSID.Text = dgStudents.Rows(e.RowIndex).Cells(18).Value.ToString
        RegNrlT.getValuesForRNo_ENo_SID()
        Close()
    End Sub
End Class
