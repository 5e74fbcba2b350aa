' Lists payment-link registrations for the default registration centre and lets the user either
' generate a registration number or resend the payment SMS for one of them. On load, a stored
' procedure fills a grid. Clicking a row's checkbox cell copies its values into four text boxes,
' and these boxes are the only state the buttons read. Proceed sends all four values through
' enrcheckp to sp_Sov_PaymentLink. Resend SMS asks the check procedure what to do and only sends
' an SMS when the reply says so.
Imports System.Data.SqlClient

Imports InstantSendSMSC
Public Class GenerateRegNoForPaymentLink
    Dim conString As String = CN1
    Dim cmd As New SqlCommand
    Dim sqlCon As New SqlConnection

    Dim ds As DataSet
    Dim dr As SqlDataReader

    ''' <summary>
    ''' Closes the form and does nothing else.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs only when all four boxes are non-empty. The reply's first cell is searched for "Error"
    ''' (case-sensitive): if found, the generic message is shown with that cell appended; otherwise
    ''' the cell is shown as is. An empty reply table shows nothing.
    ''' </summary>
    Private Sub cmdProceed_Click(sender As System.Object, e As System.EventArgs) Handles cmdProceed.Click
        If txtRegID.Text <> "" And txtOrderID.Text <> "" And txtAmount.Text <> "" And txtMobNo.Text <> "" Then
            Dim dst As New DataTable
            ' An upper bound of 5 gives six slots, and every slot is filled below before the call.
            Dim sqlParams(5) As SqlParameter
            sqlParams(0) = New SqlParameter("@RegBy", SqlDbType.NVarChar, 200)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = Trim(DEFAULTUSER)

            sqlParams(1) = New SqlParameter("@Option", SqlDbType.NVarChar, 100)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = "Generate_RegNo"

            sqlParams(2) = New SqlParameter("@RID", SqlDbType.NVarChar, 100)
            sqlParams(2).Direction = ParameterDirection.Input
            sqlParams(2).Value = txtRegID.Text

            sqlParams(3) = New SqlParameter("@PrefMobileNo", SqlDbType.NVarChar, 100)
            sqlParams(3).Direction = ParameterDirection.Input
            sqlParams(3).Value = txtMobNo.Text

            sqlParams(4) = New SqlParameter("@OrderID", SqlDbType.NVarChar, 100)
            sqlParams(4).Direction = ParameterDirection.Input
            sqlParams(4).Value = txtOrderID.Text

            sqlParams(5) = New SqlParameter("@TransAmount", SqlDbType.NVarChar, 100)
            sqlParams(5).Direction = ParameterDirection.Input
            ' The amount goes to the procedure as the typed text, not as a number.
            sqlParams(5).Value = txtAmount.Text

            Dim dst1 As New DataTable

            ' The Option value "Generate_RegNo" selects what sp_Sov_PaymentLink does with the
            ' other five values.
            dst1 = enrcheckp("sp_Sov_PaymentLink", sqlParams)
            If dst1.Rows.Count > 0 Then
                If dst1.Rows(0)(0).ToString.Contains("Error") = True Then
                    MsgBox("Error in generating the registration number. Please contact Sovereign Team." & dst1.Rows(0)(0).ToString)
                Else

                    MsgBox(dst1.Rows(0)(0).ToString)
                End If
            End If
        Else
            MsgBox("All the parameters are mandatory to proceed.")
        End If
    End Sub
    ''' <summary>
    ''' Empties and disables the four input boxes, so their values can only come from a grid row
    ''' through the cell click handler. It is called on load, by Clear, and before each row is
    ''' copied.
    ''' </summary>
    Private Function ClearAll()
        txtRegID.Text = ""
        txtAmount.Text = ""
        txtMobNo.Text = ""
        txtOrderID.Text = ""

        txtRegID.Enabled = False
        txtAmount.Enabled = False
        txtMobNo.Enabled = False
        txtOrderID.Enabled = False
    End Function
    Private Sub cmdClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdClear.Click
        ClearAll()
    End Sub

    ''' <summary>
    ''' Lets through backspace (8) and ASCII 48–57 only; any other key is marked handled and never
    ''' reaches the box. For example, '5' (53) passes but '.' (46) is dropped, so a decimal point
    ''' cannot be typed.
    ''' </summary>
    Private Sub txtAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtAmount.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digits-and-backspace filter as the amount box.
    ''' </summary>
    Private Sub txtRegID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRegID.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same digits-and-backspace filter as the amount box.
    ''' </summary>
    Private Sub txtMobNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMobNo.KeyPress
        If Asc(e.KeyChar) <> 8 Then
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resend stays disabled until a grid row with no payment date is clicked. Any exception while
    ''' filling or displaying shows one generic message.
    ''' </summary>
    Private Sub GenerateRegNoForPaymentLink_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ClearAll()
        cmdResendSMS.Enabled = False
        Dim dst As New DataTable
        ' This local command hides the class-level cmd field.
        Dim cmd As SqlCommand = New SqlCommand("sp_Sov_PaymentLinkRegistration_Check")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()

        Dim pOption As SqlParameter = New SqlParameter("@Option", SqlDbType.VarChar, 50)
        pOption.Direction = ParameterDirection.Input
        pOption.Value = "Select"
        cmd.Parameters.Add(pOption)

        Dim pRegCentre As SqlParameter = New SqlParameter("@RegCentre", SqlDbType.VarChar, 50)
        pRegCentre.Direction = ParameterDirection.Input
        pRegCentre.Value = DEFAULTRCCODE
        cmd.Parameters.Add(pRegCentre)

        Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
        ' The adapter reads the command's connection at Fill time, so setting it after building
        ' the adapter still works.
        cmd.Connection = OpenConnection()
        Try
            da.Fill(dst)
            loaddetails(dst)
        Catch ex As Exception
            MsgBox("Error in finding details")
        End Try
        ' This runs after the Try block, so the connection is also closed when an exception was
        ' caught.
        CloseConnection(cmd.Connection)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: a checkbox column at index 0, then seven text columns at
    ''' 1–7. Source column j is written to grid column j+1, so the procedure's column order must
    ''' match these headers. Proceed is enabled only when rows exist.
    ''' </summary>
    Private Sub loaddetails(ByRef dtr)
        Dim intI, intJ As Short
        If dtr.Rows.Count > 0 Then

            DataGridView1.Columns.Clear()
            DataGridView1.Rows.Clear()

            '----------------Add checkbox column------------------------
            Dim dc1 As New DataGridViewCheckBoxColumn
            dc1.Name = "dc1"
            dc1.HeaderText = "Select"
            DataGridView1.Columns.Insert(0, dc1)
            '----------------Add ColId column------------------------
            Dim dc2 As New DataGridViewTextBoxColumn
            dc2.Name = "dc2"
            dc2.HeaderText = "RegId"
            DataGridView1.Columns.Insert(1, dc2)

            Dim dc3 As New DataGridViewTextBoxColumn
            dc3.Name = "dc3"
            dc3.HeaderText = "OrderID"
            DataGridView1.Columns.Insert(2, dc3)

            Dim dc4 As New DataGridViewTextBoxColumn
            dc4.Name = "dc4"
            dc4.HeaderText = "Amount"
            DataGridView1.Columns.Insert(3, dc4)

            Dim dc5 As New DataGridViewTextBoxColumn
            dc5.Name = "dc5"
            dc5.HeaderText = "Payment Date"
            DataGridView1.Columns.Insert(4, dc5)

            Dim dc6 As New DataGridViewTextBoxColumn
            dc6.Name = "dc6"
            dc6.HeaderText = "PrefMobileNo"
            DataGridView1.Columns.Insert(5, dc6)

            Dim dc7 As New DataGridViewTextBoxColumn
            dc7.Name = "dc7"
            dc7.HeaderText = "PaymentConfirmationNo"
            DataGridView1.Columns.Insert(6, dc7)


            Dim dc9 As New DataGridViewTextBoxColumn
            ' Columns are read by index elsewhere, never by name.
            dc9.Name = "dc8"
            dc9.HeaderText = "PaymentStatus"
            DataGridView1.Columns.Insert(7, dc9)

            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


            '----------------------------------------------------------
            DataGridView1.Rows.Clear()
            DataGridView1.RowCount = 0
            For intI = 0 To dtr.Rows.Count - 1
                ' Rows are added one at a time, so row intI exists before its cells are written.
                DataGridView1.RowCount = DataGridView1.RowCount + 1
                For intJ = 0 To dtr.Columns.Count - 1
                    ' Source column 0 (reg id) lands in grid column 1, and source column 4
                    ' (mobile) lands in grid column 5. ToString turns database nulls into "".
                    DataGridView1.Item(intJ + 1, intI).Value = dtr.Rows(intI).Item(intJ).ToString
                Next
            Next
            cmdProceed.Enabled = True
        Else
            cmdProceed.Enabled = False
            MsgBox("No Data found.")
        End If
        DataGridView1.Refresh()
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Acts only on the checkbox column of a data row. The header row has index -1.
        If e.ColumnIndex = 0 AndAlso e.RowIndex >= 0 Then

            ClearAll()
            ' Reads grid columns 1, 2, 3 and 5. Column 4 (Payment Date) is only tested below.
            txtRegID.Text = DataGridView1.Item(1, e.RowIndex).Value
            txtOrderID.Text = DataGridView1.Item(2, e.RowIndex).Value
            txtAmount.Text = DataGridView1.Item(3, e.RowIndex).Value
            txtMobNo.Text = DataGridView1.Item(5, e.RowIndex).Value

            ' A non-empty payment date means a payment is recorded, so resending is blocked. A
            ' null date became "" in loaddetails and enables resend.
            If DataGridView1.Item(4, e.RowIndex).Value.ToString <> "" Then
                cmdResendSMS.Enabled = False
            Else
                cmdResendSMS.Enabled = True
            End If

        Else
            ' Clicking any other cell or the header disables resend.
            cmdResendSMS.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sends only the option and reg id. The reply's first cell is tested in order for "Error",
    ''' "Already", "RegNo" and "sendsms", and the first match wins. Any other text is shown
    ''' unchanged.
    ''' </summary>
    Private Sub cmdResendSMS_Click(sender As System.Object, e As System.EventArgs) Handles cmdResendSMS.Click
        If txtRegID.Text <> "" And txtMobNo.Text <> "" Then
            Dim dst As New DataTable
            Dim sqlParams(1) As SqlParameter

            sqlParams(0) = New SqlParameter("@Option", SqlDbType.NVarChar, 200)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = "ResendSMS"

            sqlParams(1) = New SqlParameter("@RId", SqlDbType.NVarChar, 100)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = txtRegID.Text

            dst = enrcheckp("sp_Sov_PaymentLinkRegistration_Check", sqlParams)
            If dst.Rows.Count > 0 Then
                If dst.Rows(0)(0).ToString.Contains("Error") = True Then
                    MsgBox("Error in getting the value. Please contact Sovereign Team.")

                ElseIf dst.Rows(0)(0).ToString.Contains("Already") = True Then
                    MsgBox("The payment has already been made for the regid : " & txtRegID.Text.ToString & ". You can now generate the registration number.")
                ElseIf dst.Rows(0)(0).ToString.Contains("RegNo") = True Then
                    ' For "RegNo" replies, the second column holds the generated number.
                    Dim regno As String = dst.Rows(0)(1).ToString
                    MsgBox("The Registration number " & regno & " has already been generated for the regid : " & txtRegID.Text.ToString)
                ElseIf dst.Rows(0)(0).ToString.Contains("sendsms") = True Then
                    ' For "sendsms" replies, columns 1–3 carry the mobile number, message text and
                    ' date. The number used is the one from the reply, not the text box.
                    Dim MobileNo As String = dst.Rows(0)(1).ToString
                    Dim message As String = dst.Rows(0)(2).ToString
                    Dim regdate As String = dst.Rows(0)(3).ToString
                    Dim c As InstantSendSMSC.InstantSendSMSC

                    c = New InstantSendSMSC.InstantSendSMSC
                    ' The fourth argument is a description that includes the reg id.
                    Dim smsvalue As String = c.SMSURLTempSovC_VALDERIX(MobileNo, message, regdate, "Sov - Registration -Resend SMS for PaymentLink - Regid: " & txtRegID.Text.ToString)
                    ' Only a return value of 2 is reported as sent; anything else is reported as a
                    ' failure.
                    If smsvalue = 2 Then
                        MsgBox("SMS has been sent to " & MobileNo)
                    Else
                        MsgBox("Unable to send SMS to " & MobileNo)
                    End If
                Else
                    MsgBox(dst.Rows(0)(0).ToString)
                End If
            End If
        Else
            MsgBox("Invalid Regid / MobileNo.")
        End If
    End Sub
End Class
