' A form for activating or revoking a machine ID. On load it sizes four border panels from the
' first screen's dimensions. Proceed checks that all five inputs are filled and packs them into
' six parameters, with a revoke flag taken from the status box and the activating user set from
' DEFAULTUSER. It passes these to enrcheck for the named procedure and shows the returned text in
' a message box. Clear empties the inputs.
Imports System.Data.SqlClient
Public Class MachineActivation

    Private Sub adjustscreen()
        Dim myarr As Screen() = Screen.AllScreens
        Dim _width As Integer
        ' Uses the first entry of Screen.AllScreens. For example, a 1920x1080 screen gives Panel1
        ' and Panel2 a height of 32 (from 32.4) and Panel3 and Panel4 a width of 38 (from 38.4).
        Dim _height As Integer = myarr(0).Bounds.Height
        _width = myarr(0).Bounds.Width
        Me.Panel1.Height = CInt(_height * 0.03)
        Me.Panel2.Height = CInt(_height * 0.03)
        Me.Panel3.Width = CInt(_width * 0.02)
        Me.Panel4.Width = CInt(_width * 0.02)
    End Sub

    Private Sub cmdProceed_Click(sender As System.Object, e As System.EventArgs) Handles cmdProceed.Click
        Dim msg As String = "Error"
        Dim pds As New DataTable

        ' Any empty field, including the status box, skips the database call and gives the
        ' mandatory-fields message.
        If String.IsNullOrEmpty(txtMachineID.Text.ToString) = False And String.IsNullOrEmpty(txtCC.Text.ToString) = False And String.IsNullOrEmpty(txtAssignedTo.Text.ToString) = False And String.IsNullOrEmpty(txtRequestBy.Text.ToString) = False And String.IsNullOrEmpty(cmbStatus.Text.ToString) = False Then
            Dim p As SqlParameter() = New SqlParameter(5) {}
            p(0) = New SqlParameter("@machineid", SqlDbType.VarChar, 50)
            p(0).Direction = ParameterDirection.Input
            p(0).Value = txtMachineID.Text.ToString

            p(1) = New SqlParameter("@centre", SqlDbType.VarChar, 50)
            p(1).Direction = ParameterDirection.Input
            p(1).Value = txtCC.Text.ToString


            p(2) = New SqlParameter("@MachineAssignedTo", SqlDbType.VarChar, 50)
            p(2).Direction = ParameterDirection.Input
            p(2).Value = txtAssignedTo.Text.ToString

            p(3) = New SqlParameter("@requestedby", SqlDbType.VarChar, 50)
            p(3).Direction = ParameterDirection.Input
            p(3).Value = txtRequestBy.Text.ToString

            p(4) = New SqlParameter("@Revoke", SqlDbType.VarChar, 50)
            p(4).Direction = ParameterDirection.Input

            ' Only the exact text "Activate" sends "0". Any other non-empty status text sends "1".
            If cmbStatus.Text = "Activate" Then
                p(4).Value = "0"
            Else
                p(4).Value = "1"
            End If


            p(5) = New SqlParameter("@ActivatedBy", SqlDbType.VarChar, 50)
            p(5).Direction = ParameterDirection.Input
            p(5).Value = DEFAULTUSER


            pds = enrcheck("IT_Sovereign_MachineIDActivation", p)

            ' The message shown is the first column of the first returned row. An empty result
            ' falls back to the generic failure message.
            If pds.Rows.Count > 0 Then
                msg = pds.Rows(0)(0).ToString

            Else
                msg = "Not able to process your request"
            End If
        Else
            msg = "All parameters are mandatory"
        End If

        MsgBox(msg)
    End Sub

    Private Sub cmdClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdClear.Click
        txtMachineID.Text = ""
        txtCC.Text = ""
        txtAssignedTo.Text = ""
        txtRequestBy.Text = ""
        cmbStatus.Text = ""
        txtMachineID.Focus()
    End Sub

    Private Sub MachineActivation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        adjustscreen()
    End Sub
End Class
