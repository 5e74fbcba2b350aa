Imports System.Data.SqlClient
Public Class escreen1A2
    ''' <summary>
    ''' Checks that each address box no longer shows its placeholder text, then sends the
    ''' registration number, sid, state and address to the "sp_UpdateMailingState" procedure through
    ''' enrcheck. Only the first field that is still missing is reported.
    ''' </summary>
    Private Sub cmdProceed_Click(sender As Object, e As EventArgs) Handles cmdProceed.Click
        'if datafield is not empty 

        If txtAddL1.Text = "Address Line1" Then
            MsgBox("Enter the Address Line1")
        ElseIf txtAddL2.Text = "Address Line2" Then
            MsgBox("Enter the Address Line2")
        ElseIf txtCity.Text = "City / Town" Then
            MsgBox("Enter your City / Town")
        ElseIf txtPIN.Text = "PIN Code" Then
            MsgBox("Enter the PIN Code")
        Else


            ' The state box must hold text. The four placeholder checks repeat the ones above and
            ' match only the exact placeholder strings.
            If String.IsNullOrEmpty(cmbstate.Text.ToString()) = False And cmbstate.Text.ToString() <> "" And txtAddL1.Text.ToString() <> "Address Line1" And txtAddL2.Text.ToString() <> "Address Line2" And txtCity.Text.ToString() <> "City / Town" And txtPIN.Text.ToString() <> "PIN Code" Then
                ' VB array bounds are upper bounds, so PARAM(6) holds seven slots, 0 through 6,
                ' one for each procedure argument.
                Dim PARAM(6) As SqlParameter
                PARAM(0) = New SqlParameter("@RegNo", SqlDbType.VarChar, 25)
                PARAM(0).Direction = ParameterDirection.Input
                ' Leading and trailing spaces are trimmed from every value before it is sent.
                ' Lengths above each declared VarChar size are not checked here.
                PARAM(0).Value = Trim(txtRegNo.Text).ToString()
                PARAM(1) = New SqlParameter("@sid", SqlDbType.VarChar, 25)
                PARAM(1).Direction = ParameterDirection.Input
                PARAM(1).Value = Trim(txtSID.Text).ToString()
                PARAM(2) = New SqlParameter("@MailingState", SqlDbType.VarChar, 25)
                PARAM(2).Direction = ParameterDirection.Input
                PARAM(2).Value = Trim(cmbstate.Text.ToString()).ToString()
                PARAM(3) = New SqlParameter("@AddL1", SqlDbType.VarChar, 250)
                PARAM(3).Direction = ParameterDirection.Input
                PARAM(3).Value = Trim(txtAddL1.Text.ToString()).ToString()
                PARAM(4) = New SqlParameter("@AddL2", SqlDbType.VarChar, 250)
                PARAM(4).Direction = ParameterDirection.Input
                PARAM(4).Value = Trim(txtAddL2.Text.ToString()).ToString()
                PARAM(5) = New SqlParameter("@City", SqlDbType.VarChar, 250)
                PARAM(5).Direction = ParameterDirection.Input
                PARAM(5).Value = Trim(txtCity.Text.ToString()).ToString()
                PARAM(6) = New SqlParameter("@PIN", SqlDbType.VarChar, 25)
                PARAM(6).Direction = ParameterDirection.Input
                PARAM(6).Value = Trim(txtPIN.Text.ToString()).ToString()
                Dim DT As New DataTable
                DT = enrcheck("sp_UpdateMailingState", PARAM)
                ' An empty result table is reported as its own failure case, apart from a "Fail"
                ' reply.
                If DT.Rows.Count > 0 Then
                    ' InStr returns a 1-based position or 0. A first cell such as "Update Failed"
                    ' gives 8, which is greater than 0, so the update is treated as failed.
                    If InStr(DT.Rows(0)(0).ToString(), "Fail") > 0 Then
                        MsgBox("Unable to update your state")
                    Else
                        ' MailingSt is only updated when the procedure reply does not contain
                        ' "Fail". The value is the state text as typed, not the trimmed copy sent.
                        MailingSt = cmbstate.Text.ToString()
                    End If
                Else
                    MsgBox("Unable to update your state. Contact northwind_azure Administrator")
                End If

                ' The form closes after every procedure attempt, whether or not it succeeded. It
                ' stays open only when validation fails.
                Close()
            Else
                MsgBox("All the fields are mandatory.")
            End If
        End If

    End Sub

    Private Sub escreen1A2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' These LostFocus handlers put the placeholder back when a box is left empty. That way the
    ''' proceed checks treat a cleared box as missing.
    ''' </summary>
    Private Sub txtAddL1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddL1.LostFocus
        If txtAddL1.Text = "" Then txtAddL1.Text = "Address Line1"
    End Sub

    Private Sub txtAddL2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddL2.LostFocus
        If txtAddL2.Text = "" Then txtAddL2.Text = "Address Line2"
    End Sub

    Private Sub txtCity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.LostFocus
        If txtCity.Text = "" Then txtCity.Text = "City / Town"
    End Sub

    Private Sub txtPIN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPIN.LostFocus
        If txtPIN.Text = "" Then txtPIN.Text = "PIN Code"
    End Sub

End Class
