' RegNrlT's Fetch School found several schools: the matches of the same search (sp_getschoolid), one
' chosen by double-click sets SchName and RegNrlT's school id.
Partial Public Class SchoolsN
    ''' <summary>
    ''' Read-only, with no blank new row and whole-row selection, so a double-click lands on an
    ''' existing result row rather than starting an edit or an empty entry.
    ''' </summary>
    Private WithEvents dgSchools As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}

    Private Sub SchoolsN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Schools - double-click to choose"
        Controls.Add(dgSchools)
        Dim p(2) As SqlClient.SqlParameter
        ' Each box has its hint text removed and is then trimmed, so a box still showing only
        ' "City to search" is sent as an empty string.
        p(0) = New SqlClient.SqlParameter("@scity", Trim(Replace(RegNrlT.txtSchCity.Text, "City to search", "")))
        p(1) = New SqlClient.SqlParameter("@spin", Trim(Replace(RegNrlT.txtSchPIN.Text, "Pin to search", "")))
        p(2) = New SqlClient.SqlParameter("@school", Trim(Replace(RegNrlT.txtSchName.Text, "School name to search", "")))
        dgSchools.DataSource = enrcheck4A("sp_getschoolid", p)
    End Sub

    Private Sub dgSchools_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgSchools.CellDoubleClick
        ' A double-click on the column header gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        ' The name is read from column 0 and the id from column 1, so both depend on the column
        ' order sp_getschoolid returns.
        SchName = dgSchools.Rows(e.RowIndex).Cells(0).Value.ToString
        RegNrlT.txtSchID.Text = dgSchools.Rows(e.RowIndex).Cells(1).Value.ToString
        Close()
    End Sub
End Class
