' Screen feecalc5's Save (Proceed when collecting dues): each instalment row of dgschol1 becomes an
' instrument of current_regno (of current_eno when collecting dues), a NEFT row takes its payment
' through NEFT_Update, and the registration goes on to Enrollment > Approval, made by DEFAULTUSER.
Partial Public Class feecalc5
    ' The screen as it was opened: the Online mode changes current_screen while the screen is open.
    Friend screenMode As String

    Private Sub feecalc5_ScreenMode(sender As Object, e As EventArgs) Handles MyBase.Load
        screenMode = current_screen
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only the collection grid that Load builds holds instalments to save.
        If screenMode <> "Createfeecalc5" And screenMode <> "CollectDues" Then Exit Sub
        Dim key As Object = If(screenMode = "CollectDues", current_eno, current_regno)
        Dim dt As DataTable
        For i = 0 To dgschol1.RowCount - 1
            Dim cell = Function(c As Integer) dgschol1(c, i).Value & ""
            Dim prm() As Object = {New SqlClient.SqlParameter("@Option", "Instrument"), New SqlClient.SqlParameter("@eno", key),
                New SqlClient.SqlParameter("@RowNo", CObj(i + 1)), New SqlClient.SqlParameter("@Mode", cell(6)),
                New SqlClient.SqlParameter("@Amount", Val(cell(5))), New SqlClient.SqlParameter("@InsDate", cell(7)),
                New SqlClient.SqlParameter("@InsNo", cell(8)), New SqlClient.SqlParameter("@DrawnFrom", cell(9)),
                New SqlClient.SqlParameter("@Favour", cell(4)), New SqlClient.SqlParameter("@OrderID", cell(17))}
            dt = enrcheck("sp_Sov_Feecalc5_Save", prm)
            If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                MsgBox(dt.Rows(0)(0).ToString)
                Exit Sub
            End If
            If cell(6) = "NEFT" Then
                dt = NEFT_Update(current_regno, cell(4), Val(cell(5)), dt.Rows(0)(1).ToString)
                If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                    MsgBox(dt.Rows(0)(0).ToString)
                    Exit Sub
                End If
            End If
        Next
        Dim submit() As Object = {New SqlClient.SqlParameter("@Option", "Submit"), New SqlClient.SqlParameter("@eno", key), New SqlClient.SqlParameter("@User", DEFAULTUSER)}
        dt = enrcheck("sp_Sov_Feecalc5_Save", submit)
        MsgBox(dt.Rows(0)(0).ToString)
    End Sub
End Class
