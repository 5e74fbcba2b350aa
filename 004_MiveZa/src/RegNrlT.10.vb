' Handles the payment-mode and contact-field events of the registration form. The wallet option
' gathers valid mobile numbers from the form and asks getPaytmTransactionID for a matching
' transaction. It then either fills and locks the instrument fields or asks for a wallet ID by
' hand, while the DD option unlocks those same fields. The QR-code and payment-link options first
' run a stored procedure through enrcheckRA with the preferred mobile, fee and RegID, and only a
' "Success" first cell opens the QR page or sends the SMS link. Mobile and first-name boxes swap a
' placeholder word out and back on focus, and the mobile boxes check the number when focus leaves.
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports ConvertNumberToWord
Imports InstantSendSMSC

Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when the option becomes checked, and unchecking leaves the instrument fields as
    ''' the last branch set them. A non-empty test fee is needed before any look-up starts.
    ''' </summary>
    Private Sub optPayTM_CheckedChanged(sender As Object, e As EventArgs) Handles optPayTM.CheckedChanged
        If optPayTM.Checked = True Then
            If Not String.IsNullOrEmpty(txtTF.Text.ToString) Then
                Dim dt As DataTable
                ' MobNos is rebuilt from empty on every run, so numbers from an earlier click are
                ' not carried over.
                MobNos = ""
                ' A number joins the list only when its text is exactly ten characters. The length
                ' test already rules out empty text, and it also skips the six-character "Mobile"
                ' placeholder.
                If Len(txtPrefMob.Text.ToString()) = 10 And Not String.IsNullOrEmpty(txtPrefMob.Text.ToString()) Then
                    MobNos = txtPrefMob.Text.ToString()
                End If
                If Len(txtSMN.Text.ToString()) = 10 And Not String.IsNullOrEmpty(txtSMN.Text.ToString()) Then
                    MobNos = MobNos & "," & txtSMN.Text.ToString()
                End If
                If Len(txtFMob.Text.ToString()) = 10 And Not String.IsNullOrEmpty(txtFMob.Text.ToString()) Then
                    MobNos = MobNos & "," & txtFMob.Text.ToString()
                End If
                If Len(txtMMob.Text.ToString()) = 10 And Not String.IsNullOrEmpty(txtMMob.Text.ToString()) Then
                    MobNos = MobNos & "," & txtMMob.Text.ToString()
                End If
                ' Every number after the first is added with a leading comma, so a skipped
                ' preferred number leaves a comma at the front. For example, valid father
                ' 9000000001 and mother 9000000002 give ",9000000001,9000000002", which trims to
                ' "9000000001,9000000002".
                MobNos = MobNos.TrimStart(","c)
                If MobNos = "" Then
                    MsgBox("You cannot use paytm as your mobile number is invalid")
                    Exit Sub
                Else
                    ' The comma-joined list and the fee go to getPaytmTransactionID together. The
                    ' first cell of the first row is then read as either a transaction ID or the
                    ' marker "NA".
                    dt = getPaytmTransactionID(MobNos, txtTF.Text.ToString())
                    If dt.Rows.Count > 0 Then
                        If dt.Rows(0)(0).ToString() <> "NA" Then
                            ' A traced ID becomes the instrument number, and the number, date and
                            ' bank controls are locked so it cannot be overwritten.
                            txtInsNo.Text = dt.Rows(0)(0).ToString()
                            txtInsNo.Enabled = False
                            txtInsDate.Enabled = False
                            cmbBank.Enabled = False
                        Else
                            ' When no ID was traced, a hand-entered wallet ID is accepted only if
                            ' both the preferred mobile and the RegID are filled.
                            If Not String.IsNullOrEmpty(txtPrefMob.Text.ToString) And Not String.IsNullOrEmpty(txtRegID.Text.ToString) Then
                                Dim Temp
                                ' InputBox returns an empty string on Cancel, so Cancel and a
                                ' blank entry both lead to the unlock branch.
                                Temp = InputBox("Please enter Wallet Txn ID / Order#", "Wallet ID")
                                If Trim(Temp) <> "" Then
                                    PayTMWalid = Trim(Temp)
                                    txtInsNo.Text = PayTMWalid
                                    txtInsNo.Enabled = False
                                    txtInsDate.Enabled = False
                                    cmbBank.Enabled = False
                                Else
                                    ' Clearing PayTMWalid here stops it from keeping an ID from an
                                    ' earlier entry once the fields are reopened for manual input.
                                    PayTMWalid = ""
                                    txtInsNo.Text = ""
                                    txtInsNo.Enabled = True
                                    txtInsDate.Enabled = True
                                    cmbBank.Enabled = True
                                End If
                            Else
                                MsgBox("Please check Preferred Mobile No / RegID")
                                txtInsNo.Text = ""
                                txtInsNo.Enabled = True
                                txtInsDate.Enabled = True
                                cmbBank.Enabled = True
                            End If
                        End If
                    Else
                        ' An empty table means no row came back at all, which differs from the
                        ' "NA" row handled above. Only the instrument number is cleared here, and
                        ' the locked or unlocked state stays as it was.
                        MsgBox("Unable to trace your Transaction ID")
                        txtInsNo.Text = ""
                    End If
                End If
            Else
                MsgBox("Invalid Test Fee")
                txtInsNo.Text = ""
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Unlike the wallet handler, this one also acts on unchecking: leaving DD disables the
    ''' instrument number, date and bank controls.
    ''' </summary>
    Private Sub optDD_CheckedChanged(sender As Object, e As EventArgs) Handles optDD.CheckedChanged
        If optDD.Checked = True Then
            txtInsNo.Enabled = True
            txtInsDate.Enabled = True
            cmbBank.Enabled = True
        Else
            txtInsNo.Enabled = False
            txtInsDate.Enabled = False
            cmbBank.Enabled = False
        End If
    End Sub

    Private Sub btnEMail_Click(sender As Object, e As EventArgs) Handles btnEMail.Click
        ' The address is rejected when it is empty or still contains the "Preferred eMailID"
        ' placeholder text.
        If String.IsNullOrEmpty(txtPrefMail.Text.ToString) Or txtPrefMail.Text.ToString.Contains("Preferred eMailID") Then
            MsgBox("Invalid EMail ID. Unable to send EMail. ")
        Else
            If Not String.IsNullOrEmpty(txtRegNo.Text.ToString) And Not String.IsNullOrEmpty(txtInvoiceNo.Text.ToString) And
                    Not String.IsNullOrEmpty(txtCls.Text.ToString) And Not String.IsNullOrEmpty(txtRegID.Text.ToString) Then
                ' Dim cmd(4) declares five slots, indexes 0 to 4, one for each NVarChar(20) input
                ' of SR_P7.
                Dim cmd(4) As SqlParameter
                cmd(0) = New SqlParameter("@rno", SqlDbType.NVarChar, 20)
                cmd(0).Direction = ParameterDirection.Input
                cmd(0).Value = txtRegNo.Text.ToString
                cmd(1) = New SqlParameter("@invoiceno", SqlDbType.NVarChar, 20)
                cmd(1).Direction = ParameterDirection.Input
                cmd(1).Value = txtInvoiceNo.Text.ToString
                cmd(2) = New SqlParameter("@CurrentClass", SqlDbType.NVarChar, 20)
                cmd(2).Direction = ParameterDirection.Input
                cmd(2).Value = txtCls.Text.ToString
                cmd(3) = New SqlParameter("@CYear", SqlDbType.NVarChar, 20)
                cmd(3).Direction = ParameterDirection.Input
                ' The year parameter comes from findfy rather than from a form field.
                cmd(3).Value = findfy()
                cmd(4) = New SqlParameter("@RegID", SqlDbType.NVarChar, 20)
                cmd(4).Direction = ParameterDirection.Input
                cmd(4).Value = txtRegID.Text.ToString
                Dim dt As New DataTable
                dt = enrcheckR("SR_P7", cmd)
                ' The outcome is read from the first cell. Empty or "NA" means the inputs were
                ' refused, and text containing "ERROR" in any letter case means the mail failed.
                ' Anything else is reported as sent.
                If Not String.IsNullOrEmpty(dt.Rows(0)(0).ToString) And Not dt.Rows(0)(0).ToString() = "NA" Then
                    If dt.Rows(0)(0).ToString().ToUpper().Contains("ERROR") Then
                        MsgBox("Unable to send EMail.")
                    Else
                        MsgBox("EMail has been sent.")
                    End If
                Else
                    MsgBox("Invalid input parameters, unable to send EMail.")
                End If
            Else
                MsgBox("Input parameters are not valid, unable to send EMail.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the "Mobile" placeholder on entry so typing starts in an empty box, and
    ''' txtSMN_LostFocus puts it back when the box is left blank.
    ''' </summary>
    Private Sub txtSMN_GotFocus(sender As Object, e As EventArgs) Handles txtSMN.GotFocus
        If Trim(txtSMN.Text) = "Mobile" Then
            txtSMN.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Lets through only digits, Backspace and Delete. Chr of a top-row digit key code is the digit
    ''' itself, so IsNumeric accepts it, while numpad digits pass through the NumPad0 to NumPad9
    ''' range test instead. Setting MaxLength on each key press caps the box at ten characters.
    ''' </summary>
    Private Sub txtFMob_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFMob.KeyDown
        txtFMob.MaxLength = 10
        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And
            e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtFMob_GotFocus(sender As Object, e As EventArgs) Handles txtFMob.GotFocus
        If Trim(txtFMob.Text) = "Mobile" Then
            txtFMob.Text = ""
        End If
    End Sub

    Private Sub txtMMob_GotFocus(sender As Object, e As EventArgs) Handles txtMMob.GotFocus
        If Trim(txtMMob.Text) = "Mobile" Then
            txtMMob.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A blank box gets the placeholder back. Otherwise the number must be exactly ten characters
    ''' long and start with 6, 7, 8 or 9, so 5000000001 fails on its first digit and 900000001 fails
    ''' on its length. On failure, focus returns to the box.
    ''' </summary>
    Private Sub txtMMob_LostFocus(sender As Object, e As EventArgs) Handles txtMMob.LostFocus
        If Trim(txtMMob.Text) = "" Then
            txtMMob.Text = "Mobile"
        Else
            If (Len(txtMMob.Text) <> 10 Or Trim(txtMMob.Text) = "Mobile" Or (txtMMob.Text.ToString.Substring(0, 1) <> "6" And txtMMob.Text.ToString.Substring(0, 1) <> "7" And txtMMob.Text.ToString.Substring(0, 1) <> "8" And txtMMob.Text.ToString.Substring(0, 1) <> "9")) Then
                MsgBox("Enter a valid 10 digits Mother mobile number")
                txtMMob.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same blank, length and first-digit rules as the mother box, but for the candidate
    ''' number.
    ''' </summary>
    Private Sub txtSMN_LostFocus(sender As Object, e As EventArgs) Handles txtSMN.LostFocus
        If Trim(txtSMN.Text) = "" Then
            txtSMN.Text = "Mobile"
        Else
            If (Len(txtSMN.Text) <> 10 Or Trim(txtSMN.Text) = "Mobile" Or (txtSMN.Text.ToString.Substring(0, 1) <> "6" And txtSMN.Text.ToString.Substring(0, 1) <> "7" And txtSMN.Text.ToString.Substring(0, 1) <> "8" And txtSMN.Text.ToString.Substring(0, 1) <> "9")) Then
                MsgBox("Enter a valid 10 digits Candidate mobile number")
                txtSMN.Focus()
            End If
        End If
    End Sub

    Private Sub txtFMob_LostFocus(sender As Object, e As EventArgs) Handles txtFMob.LostFocus
        If Trim(txtFMob.Text) = "" Then
            txtFMob.Text = "Mobile"
        Else
            ' Besides the length and first-digit rules, this check also requires the trimmed text
            ' to be numeric, so 90000000a1 is rejected.
            If Not IsNumeric(Trim(txtFMob.Text)) Or Len(txtFMob.Text) <> 10 Or Trim(txtFMob.Text) = "Mobile" Or (txtFMob.Text.ToString.Substring(0, 1) <> "6" And txtFMob.Text.ToString.Substring(0, 1) <> "7" And txtFMob.Text.ToString.Substring(0, 1) <> "8" And txtFMob.Text.ToString.Substring(0, 1) <> "9") Then
                MsgBox("Enter a valid 10 digits Father mobile number")
                txtFMob.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the "First Name" placeholder on entry, and the LostFocus handler below restores it
    ''' when the box is left blank.
    ''' </summary>
    Private Sub txtFN_GotFocus(sender As Object, e As EventArgs) Handles txtFN.GotFocus
        If Trim(txtFN.Text) = "First Name" Then
            txtFN.Text = ""
        End If
    End Sub

    Private Sub txtFN_LostFocus1(sender As Object, e As EventArgs) Handles txtFN.LostFocus
        If Trim(txtFN.Text) = "" Then
            txtFN.Text = "First Name"
        Else

        End If


    End Sub

    Private Sub txtTC_LostFocus(sender As Object, e As EventArgs) Handles txtTC.LostFocus
        ' The test mode is recomputed whenever the centre field loses focus. A failed look-up
        ' leaves it empty, and Generate RegNo looks it up again.
        Try
            TMode = CheckTestCentre(txtTC.Text)
        Catch ex As Exception
            TMode = ""
        End Try
    End Sub

    ''' <summary>
    ''' Fees written exactly as "0" or "0.00" skip the server check, and the user is warned only if
    ''' QR is the option being checked.
    ''' </summary>
    Private Sub optQRCode_CheckedChanged(sender As Object, e As EventArgs) Handles optQRCode.CheckedChanged
        If txtTF.Text <> "0" And txtTF.Text <> "0.00" Then
            If optQRCode.Checked = True Then
                If Not String.IsNullOrEmpty(txtTF.Text.ToString) Then
                    If Not String.IsNullOrEmpty(txtPrefMob.Text.ToString) And Not String.IsNullOrEmpty(txtTF.Text.ToString) And Not String.IsNullOrEmpty(txtRegID.Text.ToString) Then
                        Dim dt As DataTable
                        ' The procedure runs with option "Check", and only an exact "Success" in
                        ' the first cell opens the QR page for this RegID in the browser named to
                        ' Process.Start.
                        dt = CheckRegIDFor_QRCode(txtPrefMob.Text.ToString(), txtTF.Text.ToString(), txtRegID.Text.ToString())
                        If dt.Rows(0)(0).ToString() = "Success" Then
                            Process.Start("Chrome", "https://portal.example/QRC.aspx?R=" + txtRegID.Text.ToString())
                        Else
                            MsgBox("Unable to Process your request for PrefMobileNo" + txtPrefMob.Text.ToString() + ",Test Fee: " + txtTF.Text.ToString() + ",RegID: " + txtRegID.Text.ToString() + ". Contact Sovereign Team.")
                        End If
                    Else
                        MsgBox("Please check Preferred Mobile No / RegID")
                    End If
                Else
                    MsgBox("Invalid Test Fee")
                End If
            Else

            End If
        ElseIf optQRCode.Checked = True Then
            MsgBox("Payment to be paid is ZERO. QR Code payment is not required.")
        End If
    End Sub
    Private Function CheckRegIDFor_QRCode(MobNos, TF, RegID) As DataTable
        Dim dt As New DataTable
        Dim cmd(3) As SqlParameter
        cmd(0) = New SqlParameter("@Option", SqlDbType.NVarChar, 120)
        cmd(0).Direction = ParameterDirection.Input
        cmd(0).Value = "Check"
        cmd(1) = New SqlParameter("@MobileNo", SqlDbType.NVarChar, 50)
        cmd(1).Direction = ParameterDirection.Input
        cmd(1).Value = MobNos
        cmd(2) = New SqlParameter("@TxnAmount", SqlDbType.NVarChar, 50)
        cmd(2).Direction = ParameterDirection.Input
        cmd(2).Value = TF
        cmd(3) = New SqlParameter("@RegID", SqlDbType.NVarChar, 50)
        cmd(3).Direction = ParameterDirection.Input
        cmd(3).Value = RegID
        dt = enrcheckRA("SR_P4_QRCode", cmd)
        Return dt
    End Function

    Private Function CheckRegIDFor_PaymentLink(MobNos, TF, RegID, smsmsg) As DataTable
        Dim dt As New DataTable
        Dim cmd(4) As SqlParameter
        cmd(0) = New SqlParameter("@Option", SqlDbType.NVarChar, 120)
        cmd(0).Direction = ParameterDirection.Input
        cmd(0).Value = "PaymentLink"
        cmd(1) = New SqlParameter("@MobileNo", SqlDbType.NVarChar, 50)
        cmd(1).Direction = ParameterDirection.Input
        cmd(1).Value = MobNos
        cmd(2) = New SqlParameter("@TxnAmount", SqlDbType.NVarChar, 50)
        cmd(2).Direction = ParameterDirection.Input
        cmd(2).Value = TF
        cmd(3) = New SqlParameter("@RegID", SqlDbType.NVarChar, 50)
        cmd(3).Direction = ParameterDirection.Input
        cmd(3).Value = RegID
        cmd(4) = New SqlParameter("@smsmsg", SqlDbType.NVarChar, 800)
        cmd(4).Direction = ParameterDirection.Input
        cmd(4).Value = smsmsg
        dt = enrcheckRA("SR_P4_PaymentLink", cmd)
        Return dt
    End Function

    Private Sub optPaymentLink_CheckedChanged(sender As Object, e As EventArgs) Handles optPaymentLink.CheckedChanged
        ' The SMS text is built before the server call because the same text is passed to the
        ' procedure and then sent to the mobile.
        Dim msgg, tomob, shtname As String
        Dim cusname, URLCode, templateId As String
        Dim dt As DataTable
        If txtTF.Text <> "0" And txtTF.Text <> "0.00" Then
            If optPaymentLink.Checked = True Then

                msgg = ""
                tomob = ""
                cusname = ""
                URLCode = ""
                If Not String.IsNullOrEmpty(txtTF.Text.ToString) And Not String.IsNullOrEmpty(txtRegID.Text.ToString) And txtTF.Text.ToString <> "0" And txtTF.Text.ToString <> "0.00" Then
                    If Not String.IsNullOrEmpty(txtPrefMob.Text.ToString) And Not String.IsNullOrEmpty(txtTF.Text.ToString) And Not String.IsNullOrEmpty(txtRegID.Text.ToString) Then
                        If Not String.IsNullOrEmpty(txtFN.Text.ToString()) Then
                            ' Names of 24 or more characters are cut to their first 23, so a
                            ' 30-character name becomes 23 characters while a 23-character name
                            ' passes unchanged. A blank name falls back to "Candidate".
                            If txtFN.Text.ToString().Trim().Length >= 24 Then
                                cusname = txtFN.Text.ToString().Trim().Substring(0, 23)
                            Else
                                cusname = txtFN.Text.ToString().Trim()
                            End If
                        Else
                            cusname = "Candidate"
                        End If
                        URLCode = "https://portal.example/QRP.aspx?R=" + txtRegID.Text.ToString()

                        msgg = "Dear " + cusname + " - We hope this message finds you well. To facilitate your registration, kindly make the payment by following the link provided: " + URLCode + ". SOLRENOR LTD"
                        tomob = txtPrefMob.Text.ToString()
                        shtname = "VALDERIX"
                        templateId = "YOUR_DLT_TEMPLATE_ID"
                        ' The SMS is sent only after the procedure returns "Success" for the
                        ' preferred mobile, fee and RegID. Any other first-cell text is added to
                        ' the end of the error message.
                        dt = CheckRegIDFor_PaymentLink(txtPrefMob.Text.ToString(), txtTF.Text.ToString(), txtRegID.Text.ToString(), msgg)
                        If dt.Rows(0)(0).ToString() = "Success" Then
                            Dim tt As New InstantSendSMSC.InstantSendSMSC
                            RetVal = tt.SMSURLTempSovC_VALDERIX(tomob, msgg, templateId, "Sov - Registration - PaymentLink - Regid: " + txtRegID.Text.ToString())
                            ' RetVal "2" is the only return value treated as a sent message, and
                            ' every other value shows the retry message.
                            If RetVal = "2" Then
                                MsgBox("QRCode Payment LINK SMS has been sent to your mobile no : " + tomob + ". Please pay and proceed as mentioned in the URL page. Also, get the Payment Status like OrderID, Confirmation Number from the parent / candidate for generating the Registration Number.")
                            Else
                                MsgBox("Sorry, Unable to send QRCode Payment LINK SMS to your mobile no : " + tomob + ". Please try again without closing the Sovereign Screen.")
                            End If
                        Else
                            MsgBox("Unable to Process your Payment Link request for PrefMobileNo" + txtPrefMob.Text.ToString() + ",Test Fee: " + txtTF.Text.ToString() + ",RegID: " + txtRegID.Text.ToString() + ". Contact Sovereign Team. " + dt.Rows(0)(0).ToString())
                        End If
                    Else
                        MsgBox("Please check Preferred Mobile No / RegID")
                    End If
                Else

                End If
            Else
            End If
        ElseIf optPaymentLink.Checked = True Then
            MsgBox("Payment to be paid is ZERO. No need to click this link.")
        End If
    End Sub

    Private Sub txtTD_TextChanged(sender As Object, e As EventArgs) Handles txtTD.TextChanged

    End Sub

    Private Sub txtPrefMob_TextChanged(sender As Object, e As EventArgs) Handles txtPrefMob.TextChanged

    End Sub
End Class
