' Screen feecalc5's Save (Proceed when collecting dues): each instalment row of dgschol1 becomes an
' instrument of current_regno (of current_eno when collecting dues), a NEFT row takes its payment
' through NEFT_Update, and the registration goes on to Enrollment > Approval, made by DEFAULTUSER.
Partial Public Class feecalc5
    ' The screen as it was opened: the Online mode changes current_screen while the screen is open.
    Friend screenMode As String

    Private Sub feecalc5_ScreenMode(sender As Object, e As EventArgs) Handles MyBase.Load
        screenMode = current_screen
    End Sub

    ' feecalc5 in the mode current_screen names, in Eform1.SplitContainer1.Panel2, whose size its frame
    ' takes: the fee lines' Collect instruments, and Enrollment > Edit's Edit and Collect Dues.
    Friend Shared Sub ShowDocked(mode As String)
        current_screen = mode
        clearpanel12()
        Dim f5 As New feecalc5
        f5.TopLevel = False
        Eform1.SplitContainer1.Panel2.Controls.Add(f5)
        f5.FormBorderStyle = FormBorderStyle.None
        f5.Dock = DockStyle.Fill
        f5.Show()
    End Sub

    ' The online payments received for a registration: 0 serial, 1 amount, 2 date paid (NEFT in Online
    ' mode and feecalcOnline list them).
    Friend Shared Function Online_findpayment(regno As String) As DataTable
        Dim prm() As Object = {New SqlClient.SqlParameter("@regno", regno)}
        Return enrcheck("sp_getonlinepayments", prm)
    End Function

    ' The chosen online payment, as returnOnline reads it.
    Friend Shared Sub Online_take(r As DataGridViewRow)
        Online_slno = r.Cells(0).Value
        Online_Amt = r.Cells(1).Value
        Online_date = r.Cells(2).Value
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Only the collection grid that Load builds holds instalments to save.
        If screenMode <> "Createfeecalc5" And screenMode <> "CollectDues" Then Exit Sub
        Dim key As Object = If(screenMode = "CollectDues", current_eno, current_regno)
        Dim dt As DataTable
        For i = 0 To dgschol1.RowCount - 1
            Dim prm() As Object = {New SqlClient.SqlParameter("@Option", "Instrument"), New SqlClient.SqlParameter("@eno", key),
                New SqlClient.SqlParameter("@RowNo", CObj(i + 1)), New SqlClient.SqlParameter("@Mode", dgschol1(6, i).Value & ""),
                New SqlClient.SqlParameter("@Amount", Val(dgschol1(5, i).Value & "")), New SqlClient.SqlParameter("@InsDate", dgschol1(7, i).Value & ""),
                New SqlClient.SqlParameter("@InsNo", dgschol1(8, i).Value & ""), New SqlClient.SqlParameter("@DrawnFrom", dgschol1(9, i).Value & ""),
                New SqlClient.SqlParameter("@Favour", dgschol1(4, i).Value & ""), New SqlClient.SqlParameter("@OrderID", dgschol1(17, i).Value & "")}
            dt = enrcheck("sp_Sov_Feecalc5_Save", prm)
            If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                MsgBox(dt.Rows(0)(0).ToString)
                Exit Sub
            End If
            If dgschol1(6, i).Value & "" = "NEFT" Then
                dt = NEFT_Update(current_regno, dgschol1(4, i).Value & "", Val(dgschol1(5, i).Value & ""), dt.Rows(0)(1).ToString)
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
