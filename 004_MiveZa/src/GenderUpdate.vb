' A form that changes the gender stored for a registration number. On load it sizes its four
' border panels from the first screen's dimensions. On Proceed it passes the registration number,
' the fixed field name "Gender", the chosen value and DEFAULTUSER to enrcheck with the procedure
' name SOV_EditRegistration, and shows the first returned cell as the outcome.
Imports System.Data.SqlClient

Public Class GenderUpdate
    Private Sub adjustscreen()
        Dim scr() As Screen
        scr = Screen.AllScreens
        Dim hg As Integer
        Dim wt As Integer
        hg = scr(0).Bounds.Height
        wt = scr(0).Bounds.Width
        ' Bands are 3% of screen height; a 1080-pixel screen gives 32.4, stored as 32.
        Panel1.Height = hg * 0.03
        Panel2.Height = hg * 0.03
        Panel3.Width = wt * 0.02
        Panel4.Width = wt * 0.02
    End Sub
    Private Sub GenderUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        adjustscreen()
    End Sub

    Private Sub cmdProceed_Click(sender As System.Object, e As System.EventArgs) Handles cmdProceed.Click
        Dim result As String = "Error"
        Dim dt As New DataTable
        ' Whitespace-only entries pass this check.
        If Not String.IsNullOrEmpty(txtRegNo.Text.ToString) And Not String.IsNullOrEmpty(cmbGender.Text.ToString) Then
            ' P(3) declares four slots, indices 0 to 3.
            Dim P(3) As SqlParameter
            P(0) = New SqlParameter("@Regno", SqlDbType.VarChar, 30)
            P(0).Direction = ParameterDirection.Input
            P(0).Value = txtRegNo.Text.ToString

            P(1) = New SqlParameter("@field", SqlDbType.VarChar, 20)
            P(1).Direction = ParameterDirection.Input
            P(1).Value = "Gender"

            P(2) = New SqlParameter("@tobechangedto", SqlDbType.VarChar, 50)
            P(2).Direction = ParameterDirection.Input
            P(2).Value = cmbGender.Text.ToString

            P(3) = New SqlParameter("@userid", SqlDbType.VarChar, 50)
            P(3).Direction = ParameterDirection.Input
            P(3).Value = DEFAULTUSER
            dt = enrcheck("SOV_EditRegistration", P)
            If dt.Rows.Count > 0 Then
                result = dt.Rows(0)(0).ToString
            Else
                result = "Not able to update your request"
            End If
        Else
            result = "All parameters are mandatory"
        End If
        MsgBox(result)
        ' Inputs are cleared after every outcome, including the validation message.
        txtRegNo.Text = ""
        cmbGender.Text = ""
        txtRegNo.Focus()
    End Sub
End Class
