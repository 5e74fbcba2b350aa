''' <summary>
''' Sends a list of comma-separated numbers to a stored procedure, either as a new set or appended
''' to an existing one, and shows the procedure's reply. The update button starts disabled and is
''' enabled only when one of the two option buttons becomes checked, so the procedure is not called
''' without a mode. The reply is read from the first cell of the returned table: text containing
''' "Error" is shown and the input is kept for correction, and any other text is shown and the input
''' is cleared.
''' </summary>
Public Class VirtualNumberCentreCodeMap
    Dim dtr As New DataTable
    Private Sub VirtualNumberCentreCodeMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmdUpdate.Enabled = False
    End Sub

    Private Sub cmdUpdate_Click(sender As Object, e As EventArgs) Handles cmdUpdate.Click
        Dim params(1) As SqlClient.SqlParameter

        ' The 1000-character limit matches the size of the @AllotmentNumbers parameter, so longer
        ' text is rejected here rather than sent to the procedure.
        If txtNumbers.Text.Length > 1000 Then
            MsgBox("Enter at most 1000 characters of comma separated numbers")
            Exit Sub
        End If

        params(0) = New SqlClient.SqlParameter("@Option", SqlDbType.VarChar, 25)
        params(0).Direction = ParameterDirection.Input
        ' If neither option is checked, the value stays unset. The button's enabled state keeps
        ' that case from reaching this point.
        If optNew.Checked = True Then
            params(0).Value = "new"
        ElseIf optAppend.Checked = True Then
            params(0).Value = "Append"
        End If

        params(1) = New SqlClient.SqlParameter("@AllotmentNumbers", SqlDbType.VarChar, 1000)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = txtNumbers.Text.ToString

        Dim ds As New DataSet
        Dim dtr As New DataTable

        dtr = enrcheck("sp_Update_EMS_VirtualNumberCentreCodeMap_03", params)

        ' An empty result table gives no message, and the text box keeps its contents.
        If dtr.Rows.Count > 0 Then
            If InStr(dtr.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dtr.Rows(0).Item(0).ToString)
                Exit Sub
            Else
                MsgBox(dtr.Rows(0).Item(0).ToString)
                txtNumbers.Text = ""
            End If
        End If
    End Sub

    Private Sub txtNumbers_LostFocus(sender As Object, e As EventArgs) Handles txtNumbers.LostFocus
        ' This only warns when the box is left empty. It does not check the format of what was
        ' typed.
        If txtNumbers.Text.ToString = "" Then
            MsgBox("Enter comma separated numbers only")
        End If
    End Sub

    Private Sub optNew_CheckedChanged(sender As Object, e As EventArgs) Handles optNew.CheckedChanged
        If optNew.Checked = True Then
            cmdUpdate.Enabled = True
        Else
            cmdUpdate.Enabled = False
        End If
    End Sub

    Private Sub optAppend_CheckedChanged(sender As Object, e As EventArgs) Handles optAppend.CheckedChanged
        If optAppend.Checked = True Then
            cmdUpdate.Enabled = True
        Else
            cmdUpdate.Enabled = False
        End If
    End Sub
End Class
