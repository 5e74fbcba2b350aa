Imports System.Data.SqlClient

' Screen enrapp docks for the L1 approval of the registration in current_regno ("Waiting for L1
' Approval"): Button1 approves it to "Waiting for L1 Finalise", which enrapp finalises; Button2 rejects it
' with the checker's error picked in cmbError (the error statuses enrapp clears) and a reason. Either
' rebuilds the approval list. For L2 enrapp hides both buttons.
Partial Public Class approvalscreen

    Private Sub approvalscreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lregno.Text = "Registration " & current_regno
        cmbError.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        UpdateApproval("Waiting for L1 Finalise", "")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        UpdateApproval(cmbError.Text, Trim(txtReason.Text))
    End Sub

    Private Sub UpdateApproval(status As String, reason As String)
        Dim prm(3) As SqlParameter
        prm(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        prm(0).Value = current_regno
        prm(1) = New SqlParameter("@status", SqlDbType.VarChar, 50)
        prm(1).Value = status
        prm(2) = New SqlParameter("@reason", SqlDbType.VarChar, 1000)
        prm(2).Value = reason
        prm(3) = New SqlParameter("@User", SqlDbType.VarChar, 200)
        prm(3).Value = DEFAULTUSER
        Dim dt As DataTable = enrcheck("sp_EnrollmentApproval", prm)
        If InStr(dt.Rows(0).Item(0).ToString, "Error") > 0 Then
            MsgBox(dt.Rows(0).Item(0).ToString)
            Exit Sub
        End If
        Call New enrapp().refreshscreen()
        MsgBox(current_regno & ": " & status)
    End Sub
End Class
