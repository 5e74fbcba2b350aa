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
        dt = enrcheck("sp_getenodues", prm)
        For Each c As DataColumn In dt.Columns
            dgdues.Columns.Add(c.ColumnName, c.ColumnName)
        Next
        Dim sum As Integer = 0
        For Each r As DataRow In dt.Rows
            dgdues.Rows.Add(r.ItemArray)
            sum = sum + Val(r(5).ToString)
        Next
        lstat1.Text = "Total rows " & dgdues.Rows.Count
        lstat2.Text = "Total amount (WO tax) " & sum
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ShowFeecalc5("Editfeecalc5")
    End Sub

    Private Sub btnCollectDues_Click(sender As Object, e As EventArgs) Handles btnCollectDues.Click
        dg = fcalc1LinkPay.Instalments(dgdues)
        ShowFeecalc5("CollectDues")
    End Sub

    Private Sub btnExcessDue_Click(sender As Object, e As EventArgs) Handles btnExcessDue.Click
        dg = dgdues
        lsc = lstat1
        lfp = lstat2
        Dim ex As New Lockdown_ExcessFeedues
        ex.ShowDialog()
        ex.Dispose()
    End Sub

    ' feecalc5 in Eform1.SplitContainer1.Panel2, whose size its frame takes, in the mode current_screen names.
    Private Sub ShowFeecalc5(mode As String)
        current_screen = mode
        clearpanel12()
        Dim f5 As New feecalc5
        f5.TopLevel = False
        Eform1.SplitContainer1.Panel2.Controls.Add(f5)
        f5.FormBorderStyle = FormBorderStyle.None
        f5.Dock = DockStyle.Fill
        f5.Show()
    End Sub
End Class
