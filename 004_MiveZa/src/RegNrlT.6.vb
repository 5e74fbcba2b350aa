' Collects the registration form's inputs into 33 stored-procedure parameters and runs them
' through enrcheckRF to look up or create a student record, and handles the form's entry boxes and
' option buttons. The checked search option picks both the @Mode code and whether an @SID is sent.
' Option-button handlers switch the preferred mobile and eMail boxes between typed entry and
' lookup by a pre-issued OTP, which GetPrefrredDetails fetches when the OTP box loses focus. Boxes
' show placeholder text when empty; focus handlers swap it in and out, and GenerateSID sends null
' for any placeholder it sees.
Imports System.Data.SqlClient
Imports System.Globalization
Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the parameter array in order and returns the table from "SR_P3". An invalid birth
    ''' date shows a message and leaves through Exit Function, so the caller gets Nothing and must
    ''' check for it before reading rows.
    ''' </summary>
    Private Function GenerateSID() As DataTable
        ' VB sizes arrays by upper bound, so prm(32) holds 33 slots, indexes 0 to 32. Slots 3 and
        ' 4 are filled only conditionally and otherwise stay Nothing.
        Dim prm(32) As SqlParameter
        prm(0) = New SqlParameter("@Mode", SqlDbType.NVarChar, 20)
        prm(0).Direction = ParameterDirection.Input
        ' Each search option maps to a mode code, from "0" for a fresh entry to "5" for RID. If no
        ' option is checked, @Mode keeps no value at all.
        If optFresh.Checked = True Then
            prm(0).Value = "0"
        ElseIf optRNo.Checked = True Then
            prm(0).Value = "1"
        ElseIf optENo.Checked = True Then
            prm(0).Value = "2"
        ElseIf optSID.Checked = True Then
            prm(0).Value = "3"
            ' Modes 3 and 4 copy the identifier into txtSID here, because @SID at the end of this
            ' method always reads txtSID.
            txtSID.Text = txtStatus.Text
        ElseIf optMobile.Checked = True Or optEMail.Checked Then
            prm(0).Value = "4"
            txtSID.Text = txtTempSID.Text.ToString
        ElseIf optRID.Checked = True Then
            prm(0).Value = "5"
        End If
        ' The preferred mobile goes out unfiltered, so the "Preferred Mobile" placeholder is sent
        ' as typed text if it is still showing.
        prm(1) = New SqlParameter("@PreferredMobileNo", SqlDbType.NVarChar, 20)
        prm(1).Direction = ParameterDirection.Input
        prm(1).Value = txtPrefMob.Text
        prm(2) = New SqlParameter("@PreferredEMailID", SqlDbType.NVarChar, 150)
        prm(2).Direction = ParameterDirection.Input
        If txtPrefMail.Text <> "Preferred eMailID" And txtPrefMail.Text <> "" Then
            prm(2).Value = txtPrefMail.Text
        Else
            prm(2).Value = DBNull.Value
        End If
        ' The birth date is optional. With the "ddMMyyyy" placeholder left in place, @DateOfBirth
        ' is never created.
        If txtDOB.Text <> "ddMMyyyy" Then
            Try
                Dim parsedDOB As Date = DateTime.ParseExact(Trim(txtDOB.Text), "ddMMyyyy", CultureInfo.InvariantCulture)
                ' The difference is negative when the birth date falls after the date nine years
                ' before today. For example, a birth eight years ago gives a negative day count
                ' and is rejected, while one ten years ago passes.
                If DateDiff(DateInterval.Day, parsedDOB, DateAdd(DateInterval.Year, -9, Today)) < 0 Then
                    MsgBox("Invalid date of birth")
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox("Exc : Invalid Date of birth") : Exit Function
            End Try
            ' The text is parsed again after the checked parse and reformatted as "yyyy-MM-dd".
            ' For example, "05032010" becomes "2010-03-05", and it is sent as text, not as a date
            ' type.
            Dim DOB As Date = DateTime.ParseExact(Trim(txtDOB.Text), "ddMMyyyy", CultureInfo.InvariantCulture)
            Dim d As DateTime = Convert.ToDateTime(DOB)
            Dim serializeTime = d.ToString("yyyy-MM-dd")

            prm(3) = New SqlParameter("@DateOfBirth", SqlDbType.NVarChar, 20)
            prm(3).Direction = ParameterDirection.Input
            prm(3).Value = serializeTime

        End If
        ' @Sex is added only when a gender is chosen. Otherwise slot 4 stays Nothing.
        If cmbGender.Text <> "" Then
            prm(4) = New SqlParameter("@Sex", SqlDbType.NVarChar, 20)
            prm(4).Direction = ParameterDirection.Input
            prm(4).Value = cmbGender.Text
        End If
        prm(5) = New SqlParameter("@FirstName", SqlDbType.NVarChar, 150)
        prm(5).Direction = ParameterDirection.Input
        ' Each name box sends null when it is empty or its text contains "Name", the word its
        ' placeholder carries. Any typed value that contains "Name" is also sent as null.
        If txtFN.Text <> "" And txtFN.Text.Contains("Name") = False Then
            prm(5).Value = txtFN.Text
        Else
            prm(5).Value = DBNull.Value
        End If

        prm(6) = New SqlParameter("@MiddleName", SqlDbType.NVarChar, 150)
        prm(6).Direction = ParameterDirection.Input
        If txtMN.Text <> "" And txtMN.Text.Contains("Name") = False Then
            prm(6).Value = txtMN.Text
        Else
            prm(6).Value = DBNull.Value
        End If

        prm(7) = New SqlParameter("@LastName", SqlDbType.NVarChar, 150)
        prm(7).Direction = ParameterDirection.Input
        If txtLN.Text <> "" And txtLN.Text.Contains("Name") = False Then
            prm(7).Value = txtLN.Text
        Else
            prm(7).Value = DBNull.Value
        End If

        prm(8) = New SqlParameter("@FatherFirstName", SqlDbType.NVarChar, 150)
        prm(8).Direction = ParameterDirection.Input
        If txtFFN.Text <> "" And txtFFN.Text.Contains("Name") = False Then
            prm(8).Value = txtFFN.Text
        Else
            prm(8).Value = DBNull.Value
        End If

        prm(9) = New SqlParameter("@FatherMiddleName", SqlDbType.NVarChar, 150)
        prm(9).Direction = ParameterDirection.Input
        If txtFMN.Text <> "" And txtFMN.Text.Contains("Name") = False Then
            prm(9).Value = txtFMN.Text
        Else
            prm(9).Value = DBNull.Value
        End If

        prm(10) = New SqlParameter("@FatherLastName", SqlDbType.NVarChar, 150)
        prm(10).Direction = ParameterDirection.Input
        If txtFLN.Text <> "" And txtFLN.Text.Contains("Name") = False Then
            prm(10).Value = txtFLN.Text
        Else
            prm(10).Value = DBNull.Value
        End If

        prm(11) = New SqlParameter("@MotherFirstName", SqlDbType.NVarChar, 150)
        prm(11).Direction = ParameterDirection.Input
        If txtMFN.Text <> "" And txtMFN.Text.Contains("Name") = False Then
            prm(11).Value = txtMFN.Text
        Else
            prm(11).Value = DBNull.Value
        End If


        prm(12) = New SqlParameter("@MotherMiddleName", SqlDbType.NVarChar, 150)
        prm(12).Direction = ParameterDirection.Input
        If txtMMN.Text <> "" And txtMMN.Text.Contains("Name") = False Then
            prm(12).Value = txtMMN.Text
        Else
            prm(12).Value = DBNull.Value
        End If


        prm(13) = New SqlParameter("@MotherLastName", SqlDbType.NVarChar, 150)
        prm(13).Direction = ParameterDirection.Input
        If txtMLN.Text <> "" And txtMLN.Text.Contains("Name") = False Then
            prm(13).Value = txtMLN.Text
        Else
            prm(13).Value = DBNull.Value
        End If


        ' Contact boxes follow the same rule with "Mobile" or "eMail" as the marker. The mobile
        ' parameters are sized 150, not 20 like @PreferredMobileNo.
        prm(14) = New SqlParameter("@CandidateMobileNo1", SqlDbType.NVarChar, 150)
        prm(14).Direction = ParameterDirection.Input
        If txtSMN.Text <> "" And txtSMN.Text.Contains("Mobile") = False Then
            prm(14).Value = txtSMN.Text
        Else
            prm(14).Value = DBNull.Value
        End If

        prm(15) = New SqlParameter("@CandidateEmailID1", SqlDbType.NVarChar, 150)
        prm(15).Direction = ParameterDirection.Input
        If txtSEM.Text <> "" And txtSEM.Text.Contains("eMail") = False Then
            prm(15).Value = txtSEM.Text
        Else
            prm(15).Value = DBNull.Value
        End If


        prm(16) = New SqlParameter("@FatherMobileNo1", SqlDbType.NVarChar, 150)
        prm(16).Direction = ParameterDirection.Input
        If txtFMob.Text <> "" And txtFMob.Text.Contains("Mobile") = False Then
            prm(16).Value = txtFMob.Text
        Else
            prm(16).Value = DBNull.Value
        End If


        prm(17) = New SqlParameter("@FatherEmailID1", SqlDbType.NVarChar, 150)
        prm(17).Direction = ParameterDirection.Input
        If txtFEM.Text <> "" And txtFEM.Text.Contains("eMail") = False Then
            prm(17).Value = txtFEM.Text
        Else
            prm(17).Value = DBNull.Value
        End If

        prm(18) = New SqlParameter("@MotherMobileNo1", SqlDbType.NVarChar, 150)
        prm(18).Direction = ParameterDirection.Input
        If txtMMob.Text <> "" And txtMMob.Text.Contains("Mobile") = False Then
            prm(18).Value = txtMMob.Text
        Else
            prm(18).Value = DBNull.Value
        End If


        prm(19) = New SqlParameter("@MotherEmailID1", SqlDbType.NVarChar, 150)
        prm(19).Direction = ParameterDirection.Input
        If txtMEM.Text <> "" And txtMEM.Text.Contains("eMail") = False Then
            prm(19).Value = txtMEM.Text
        Else
            prm(19).Value = DBNull.Value
        End If


        ' The two address lines and the city are sent as typed, with no placeholder or empty
        ' check, so an empty box goes out as an empty string rather than null.
        prm(20) = New SqlParameter("@CRaddress1", SqlDbType.NVarChar, 150)
        prm(20).Direction = ParameterDirection.Input
        prm(20).Value = txtAddL1.Text

        prm(21) = New SqlParameter("@CRaddress2", SqlDbType.NVarChar, 150)
        prm(21).Direction = ParameterDirection.Input
        prm(21).Value = txtAddL2.Text

        prm(22) = New SqlParameter("@CRcity", SqlDbType.NVarChar, 150)
        prm(22).Direction = ParameterDirection.Input
        prm(22).Value = txtCity.Text

        ' Only the emptiness of the combo text is tested. Typed text that is not in the list is
        ' sent unchanged.
        prm(23) = New SqlParameter("@CRcountry", SqlDbType.NVarChar, 150)
        prm(23).Direction = ParameterDirection.Input
        If cmbCountry.Text <> "" Then
            prm(23).Value = cmbCountry.Text
        Else
            prm(23).Value = DBNull.Value
        End If

        prm(24) = New SqlParameter("@CRstate", SqlDbType.NVarChar, 150)
        prm(24).Direction = ParameterDirection.Input
        If cmbstate.Text <> "" Then
            prm(24).Value = cmbstate.Text
        Else
            prm(24).Value = DBNull.Value
        End If

        prm(25) = New SqlParameter("@CRpin", SqlDbType.NVarChar, 150)
        prm(25).Direction = ParameterDirection.Input
        If txtPIN.Text <> "" And txtPIN.Text.Contains("PIN") = False Then
            prm(25).Value = txtPIN.Text
        Else
            prm(25).Value = DBNull.Value
        End If

        prm(26) = New SqlParameter("@Aadhar", SqlDbType.NVarChar, 150)
        prm(26).Direction = ParameterDirection.Input
        If txtAadhaar.Text <> "" And txtAadhaar.Text.Contains("Aadhaar") = False Then
            prm(26).Value = txtAadhaar.Text
        Else
            prm(26).Value = DBNull.Value
        End If


        prm(27) = New SqlParameter("@SchoolId", SqlDbType.NVarChar, 150)
        prm(27).Direction = ParameterDirection.Input
        If txtSchID.Text <> "" And txtSchID.Text.Contains("School") = False Then
            prm(27).Value = txtSchID.Text
        Else
            prm(27).Value = DBNull.Value
        End If

        ' AY is a form-level value set elsewhere. An empty or Nothing value becomes null.
        prm(28) = New SqlParameter("@AYStartedin", SqlDbType.NVarChar, 150)
        prm(28).Direction = ParameterDirection.Input
        If Not String.IsNullOrEmpty(AY) Then
            prm(28).Value = AY
        Else
            prm(28).Value = DBNull.Value
        End If

        ' The flag is stored as the integer 1 or 0 in an NVarChar parameter, leaving the
        ' conversion to the provider.
        If optPreOTP.Checked = True Then
            prm(29) = New SqlParameter("@PreOTP", SqlDbType.NVarChar, 150)
            prm(29).Direction = ParameterDirection.Input
            prm(29).Value = 1
        Else
            prm(29) = New SqlParameter("@PreOTP", SqlDbType.NVarChar, 150)
            prm(29).Direction = ParameterDirection.Input
            prm(29).Value = 0
        End If
        ' The "prefered for" combos are tested with IsNullOrEmpty, so whitespace-only text still
        ' counts as a value.
        prm(30) = New SqlParameter("@MobileNoPreferedFor", SqlDbType.NVarChar, 150)
        prm(30).Direction = ParameterDirection.Input
        If Not String.IsNullOrEmpty(cmbPrefMob.Text) Then
            prm(30).Value = cmbPrefMob.Text
        Else
            prm(30).Value = DBNull.Value
        End If

        prm(31) = New SqlParameter("@EMailIDPreferedFor", SqlDbType.NVarChar, 150)
        prm(31).Direction = ParameterDirection.Input
        If Not String.IsNullOrEmpty(cmbPrefMail.Text) Then
            prm(31).Value = cmbPrefMail.Text
        Else
            prm(31).Value = DBNull.Value
        End If
        ' A fresh entry sends a null SID. Every other option sends txtSID, which modes 3 and 4
        ' filled above. If no option is checked, this parameter has no value.
        prm(32) = New SqlParameter("@SID", SqlDbType.NVarChar, 20)
        prm(32).Direction = ParameterDirection.Input
        If optFresh.Checked = True Then
            prm(32).Value = DBNull.Value
        ElseIf optRNo.Checked = True Or optENo.Checked = True Or optSID.Checked = True Or optRID.Checked = True Or optMobile.Checked = True Or optEMail.Checked = True Then
            prm(32).Value = txtSID.Text
        End If
        Dim dt As New DataTable

        ' The procedure name and the ordered array are handed to enrcheckRF, which is not a member
        ' of this class, and its table is returned unchanged.
        dt = enrcheckRF("SR_P3", prm)
        Return dt
    End Function
    ''' <summary>
    ''' Closes the form without saving anything.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the placeholder on entry so typing starts from an empty box. Real input is left
    ''' untouched.
    ''' </summary>
    Private Sub txtPrefMob_GotFocus(sender As Object, e As EventArgs) Handles txtPrefMob.GotFocus
        If Trim(txtPrefMob.Text) = "Preferred Mobile" Then
            txtPrefMob.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' MaxLength is reset on every key press and caps the box at 10 characters.
    ''' </summary>
    Private Sub txtPrefMob_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPrefMob.KeyDown
        txtPrefMob.MaxLength = 10
        ' Top-row digit keys have codes 48 to 57, which Chr turns into "0" to "9" and IsNumeric
        ' accepts. Numpad digits pass by range, and Back and Delete pass explicitly. Every other
        ' key has its character suppressed.
        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then e.SuppressKeyPress = True
        ' This re-allows C, V and Ctrl so that Ctrl+C and Ctrl+V reach the box. C and V pass only
        ' while Ctrl is held.
        If (e.Control And (e.KeyCode = Keys.C Or e.KeyCode = Keys.V)) Or e.KeyCode = Keys.ControlKey Then
            e.SuppressKeyPress = False
        End If
    End Sub

    ''' <summary>
    ''' An empty box gets its placeholder back first, and the placeholder then fails the check
    ''' below. Leaving the box empty therefore also shows the message and returns focus.
    ''' </summary>
    Private Sub txtPrefMob_LostFocus(sender As Object, e As EventArgs) Handles txtPrefMob.LostFocus
        If Trim(txtPrefMob.Text) = "" Then
            txtPrefMob.Text = "Preferred Mobile"
        End If

        ' And binds tighter than Or, so the last part means "first character is none of 6, 7, 8,
        ' 9". For example, "9123456789" passes, while "5123456789" and "912345" both trigger the
        ' message. Substring cannot fail here because the text is never empty at this point.
        If Len(txtPrefMob.Text) <> 10 Or Trim(txtPrefMob.Text) = "Preferred Mobile" Or txtPrefMob.Text.ToString.Substring(0, 1) <> "6" And txtPrefMob.Text.ToString.Substring(0, 1) <> "7" And txtPrefMob.Text.ToString.Substring(0, 1) <> "8" And txtPrefMob.Text.ToString.Substring(0, 1) <> "9" Then
            MsgBox("Enter a valid 10 digits mobile number", MsgBoxStyle.Information)
            txtPrefMob.Focus()
        End If
    End Sub

    Private Sub txtPrefMail_GotFocus(sender As Object, e As EventArgs) Handles txtPrefMail.GotFocus
        If Trim(txtPrefMail.Text) = "Preferred eMailID" Then
            txtPrefMail.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Restores the placeholder when the box is blank. Otherwise the text must pass IsValidEmail1,
    ''' or focus is forced back into the box.
    ''' </summary>
    Private Sub txtPrefMail_LostFocus(sender As Object, e As EventArgs) Handles txtPrefMail.LostFocus
        If Trim(txtPrefMail.Text) = "" Then
            txtPrefMail.Text = "Preferred eMailID"
        ElseIf txtPrefMail.Text <> "" And txtPrefMail.Text <> "Preferred eMailID" Then
            If Not IsValidEmail1(txtPrefMail.Text) Then
                MsgBox("Invalid Preferred eMailID") : txtPrefMail.Focus() : Exit Sub
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing the OTP route disables both preferred boxes, resets them to placeholders and clears
    ''' the combos, so the values can only come from the lookup in txtPreOTP_LostFocus. Unchecking
    ''' does nothing here; optNoPreOTP_CheckedChanged handles the reverse.
    ''' </summary>
    Private Sub optPreOTP_CheckedChanged(sender As Object, e As EventArgs) Handles optPreOTP.CheckedChanged
        If optPreOTP.Checked = True Then
            txtPreOTP.Clear()
            txtPreOTP.Enabled = True
            txtPrefMob.Enabled = False
            txtPrefMail.Enabled = False
            txtPrefMob.Text = "Preferred Mobile"
            txtPrefMail.Text = "Preferred eMailID"
            cmbPrefMob.Text = ""
            cmbPrefMail.Text = ""
        Else

        End If
    End Sub

    ''' <summary>
    ''' Sends the OTP as the single parameter of "SR_P2" through enrcheckR, a different helper from
    ''' the one GenerateSID uses, and returns its table.
    ''' </summary>
    Private Function GetPrefrredDetails(ByVal preOTP As String) As DataTable
        Dim prm(0) As SqlParameter
        prm(0) = New SqlParameter("@PreOTP", SqlDbType.NVarChar, 20)
        prm(0).Direction = ParameterDirection.Input
        prm(0).Value = preOTP

        Dim dt As New DataTable

        dt = enrcheckR("SR_P2", prm)
        Return dt
    End Function
    Private Sub txtPreOTP_LostFocus(sender As Object, e As EventArgs) Handles txtPreOTP.LostFocus

        ' The lookup runs only when a code was typed and the OTP route is still selected.
        If txtPreOTP.Text <> "" And optPreOTP.Checked = True Then

            Dim dta As New DataTable
            dta = GetPrefrredDetails(txtPreOTP.Text)
            If (dta.Rows.Count > 0) Then
                ' A first column containing "Error" marks a failed lookup. The message shows it,
                ' the boxes revert to placeholders, and the combos keep their current enabled
                ' state.
                If InStr(dta.Rows(0)(0).ToString, "Error") > 0 Then
                    MsgBox("Error :  " & dta.Rows(0)(0).ToString) : txtPrefMob.Text = "Preferred Mobile" : txtPrefMail.Text = "Preferred eMailID"

                    Exit Sub
                End If
                ' A successful row carries the preferred mobile in column 1 and the eMail in
                ' column 2, and the combos are enabled so the user can say what each is preferred
                ' for.
                txtPrefMob.Text = dta.Rows(0)(1).ToString
                txtPrefMail.Text = dta.Rows(0)(2).ToString
                cmbPrefMob.Enabled = True
                cmbPrefMail.Enabled = True
            Else

                ' No rows means the OTP matched nothing, so the placeholders return and the combos
                ' are disabled.
                txtPrefMob.Text = "Preferred Mobile"
                txtPrefMail.Text = "Preferred eMailID"
                cmbPrefMob.Enabled = False
                cmbPrefMail.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reverses optPreOTP_CheckedChanged: typed entry and the combos are enabled again, and the OTP
    ''' box is emptied and disabled.
    ''' </summary>
    Private Sub optNoPreOTP_CheckedChanged(sender As Object, e As EventArgs) Handles optNoPreOTP.CheckedChanged
        If optNoPreOTP.Checked = True Then
            txtPrefMob.Enabled = True
            txtPrefMail.Enabled = True
            txtPrefMob.Enabled = True
            txtPrefMail.Enabled = True
            cmbPrefMob.Enabled = True
            cmbPrefMail.Enabled = True
            txtPrefMob.Text = "Preferred Mobile"
            txtPrefMail.Text = "Preferred eMailID"
            txtPreOTP.Clear()
            txtPreOTP.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so DoNext runs whenever this option
    ''' changes either way.
    ''' </summary>
    Private Sub optFresh_CheckedChanged(sender As Object, e As EventArgs) Handles optFresh.CheckedChanged
        DoNext()
    End Sub

    ''' <summary>
    ''' Uses the same digit-only key filter as the preferred mobile box, capped at 2 characters,
    ''' without the Ctrl+C and Ctrl+V exception.
    ''' </summary>
    Private Sub txtCls_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCls.KeyDown
        txtCls.MaxLength = 2
        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then e.SuppressKeyPress = True
    End Sub

    Private Sub txtSC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSC.KeyDown
        txtSC.MaxLength = 2
        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' Uses the same digit-only filter, capped at 4 characters.
    ''' </summary>
    Private Sub txtPrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPrg.KeyDown
        txtPrg.MaxLength = 4
        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then e.SuppressKeyPress = True
    End Sub

    Private Sub txtTC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTC.KeyDown
        txtTC.MaxLength = 4
        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then e.SuppressKeyPress = True
    End Sub


End Class
