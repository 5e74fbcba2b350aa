' Screen NEFT, which feecalc5 docks for a row of Mode of Inst. NEFT or Online: the NEFT payments
' (online payments when current_screen is "Online") received for current_regno. OK hands the chosen
' one to row rowval through feecalc5's returnneft (returnOnline); with none chosen the row turns to PDC.
Partial Public Class NEFT
    Private f5 As feecalc5

    Private Sub NEFT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        f5 = CType(dg.FindForm(), feecalc5)
        If current_screen = "Online" Then
            dgpay.DataSource = feecalc5.Online_findpayment(current_regno)
        Else
            dgpay.DataSource = f5.NEFT_findpayment(current_regno, feecalc5.neft_type)
        End If
    End Sub

    ' Columns of either list: 0 serial, 1 amount, 2 date paid.
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim r As DataGridViewRow = dgpay.CurrentRow
        Dim found As Integer = If(r Is Nothing OrElse InStr(r.Cells(0).Value & "", "Error") > 0, 0, 1)
        If current_screen = "Online" Then
            Online_payment_found = found
            If found = 1 Then feecalc5.Online_take(r)
        Else
            neft_payment_found = found
            If found = 1 Then
                feecalc5.neft_slno = r.Cells(0).Value
                feecalc5.neft_amt = r.Cells(1).Value
                feecalc5.neft_date = r.Cells(2).Value
            End If
        End If
        Close()
        If current_screen = "Online" Then
            ' Back to the mode feecalc5 was opened in, so that a later NEFT row is not taken for Online.
            current_screen = f5.screenMode
            f5.returnOnline()
        Else
            f5.returnneft()
        End If
    End Sub
End Class
