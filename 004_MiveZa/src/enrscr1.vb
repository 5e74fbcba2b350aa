Imports System.Data.SqlClient

' Screen of the enrolment in current_eno, docked by Enrollment > Edit for the number it looked up and by
' Enrollment > Approval for the one it finalises: the student, and the dues yet to be collected in the
' fee line grid that Lockdown_ExcessFeedues adds to (dg, lsc, lfp). Edit opens feecalc5 on the
' instalments of current_regno, Collect Dues on these dues keyed by current_eno, and Excess fee due adds a
' due to the enrolment.
Partial Public Class enrscr1

    Private Sub enrscr1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim prm(0) As SqlParameter
        prm(0) = New SqlParameter("@eno", SqlDbType.VarChar, 25)
        prm(0).Value = current_eno
        Dim dt As DataTable = enrcheck("sp_getenoreport", prm)
        ' sp_getenoreport's columns: 13 name, 1 regno, 6 centre, 7 program, 3 fee plan.
        If dt.Rows.Count > 0 Then
            With dt.Rows(0)
                lenr.Text = current_eno & "  " & .Item(13).ToString & "  Reg. No " & .Item(1).ToString & "  " & .Item(6).ToString & " / " & .Item(7).ToString & " / " & .Item(3).ToString
            End With
        End If
        prm(0) = New SqlParameter("@eno", SqlDbType.VarChar, 25)
        prm(0).Value = current_eno
        fcalc1LinkPay.ShowFeeLines(enrcheck("sp_getenodues", prm), dgdues, lstat1, lstat2)
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        feecalc5.ShowDocked("Editfeecalc5")
    End Sub

    Private Sub btnCollectDues_Click(sender As Object, e As EventArgs) Handles btnCollectDues.Click
        dg = fcalc1LinkPay.Instalments(dgdues)
        feecalc5.ShowDocked("CollectDues")
    End Sub

    Private Sub btnExcessDue_Click(sender As Object, e As EventArgs) Handles btnExcessDue.Click
        dg = dgdues
        lsc = lstat1
        lfp = lstat2
        Dim ex As New Lockdown_ExcessFeedues
        ex.ShowDialog()
        ex.Dispose()
    End Sub
End Class
