' Drives parts of a registration form: section enable/disable helpers, placeholder-style text
' boxes, date entry boxes that accept only digits, a school lookup, and a test-date check that
' gates btnRID. The enable/disable pairs set the same controls, and each writes the placeholder
' texts that the focus, lost-focus and fetch handlers compare against, so a placeholder string
' changed in one place must be changed in all of them. Dates are typed as ddMMyyyy, parsed with
' the invariant culture and reformatted as yyyy-MM-dd. The test-date handler calls
' CheckEligibility, which reads the class, program, centre and date boxes, so those boxes should
' be filled before the date box loses focus.
Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    Private Sub txtSchName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSchName.GotFocus
        ' Trimming means a placeholder with stray spaces is still cleared, but any other text,
        ' even a real school name, is kept on focus.
        If Trim(txtSchName.Text) = "School name to search" Then
            txtSchName.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The name says txtSchTD, but the Handles clause wires it to txtTD; only the exact placeholder
    ''' is cleared, so a partial date stays when focus returns.
    ''' </summary>
    Private Sub txtSchTD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTD.GotFocus
        If txtTD.Text = "ddMMyyyy" Then
            txtTD.Text = ""
        End If
    End Sub

    Private Sub txtDOB_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDOB.KeyDown
        ' Setting MaxLength on every key press keeps the box at eight characters, the length of
        ' ddMMyyyy.
        txtDOB.MaxLength = 8

        ' Top-row digit keys have codes 48 to 57, so Chr gives "0" to "9" and IsNumeric passes
        ' them. Keypad digits (NumPad0 to NumPad9, codes 96 to 105) pass through the range test.
        ' Back and Delete pass too, and every other key is suppressed, so only digits reach the
        ' text.
        If IsNumeric(Chr(e.KeyCode)) = False And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtDOB_LostFocus(sender As Object, e As EventArgs) Handles txtDOB.LostFocus
        Dim d As Date
        ' An emptied box gets the placeholder back, and the next check then treats it as no value
        ' rather than a parse error.
        If txtDOB.Text = "" Then
            txtDOB.Text = "ddMMyyyy"
        End If

        If txtDOB.Text <> "ddMMyyyy" Then
            Dim dob As String
            Try
                d = DateTime.ParseExact(Trim(txtDOB.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' DateAdd moves today back nine years. DateDiff in days from the birth date to
                ' that point is negative when the birth date is later, so a child under nine is
                ' rejected and focus goes back to the box. A birth date one day after the
                ' nine-year point gives -1 and is refused; the point itself gives 0 and is
                ' accepted.
                If DateDiff(DateInterval.Day, d, DateAdd(DateInterval.Year, -9, Today)) < 0 Then
                    MsgBox("Invalid date of birth")
                    txtDOB.Focus()
                    Exit Sub
                End If

                Dim dte = Convert.ToDateTime(d)

                dob = (dte.ToString("yyyy-MM-dd"))

            Catch ex As Exception
                MsgBox("Invalid Date of birth")
                Exit Sub
            End Try
        End If

    End Sub

    Private Sub txtInsDate_GotFocus(sender As Object, e As EventArgs) Handles txtInsDate.GotFocus
        If txtInsDate.Text = "ddMMyyyy" Then
            txtInsDate.Text = ""
        End If
    End Sub
    Private Sub txtInsDate_KeyDown(sender As Object, e As KeyEventArgs) Handles txtInsDate.KeyDown
        txtInsDate.MaxLength = 8

        If IsNumeric(Chr(e.KeyCode)) = False And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub txtInsDate_LostFocus(sender As Object, e As EventArgs) Handles txtInsDate.LostFocus
        Dim d As Date
        ' Same placeholder restore as the birth-date box, so an empty instrument date is skipped
        ' rather than reported.
        If txtInsDate.Text = "" Then
            txtInsDate.Text = "ddMMyyyy"
        End If

        If txtInsDate.Text <> "ddMMyyyy" Then
            Dim inst As String
            Try
                ' Unlike the birth date, any valid calendar date is accepted here, and a parse
                ' failure only shows a message without moving focus back.
                d = DateTime.ParseExact(Trim(txtInsDate.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)


                Dim dte = Convert.ToDateTime(d)

                inst = (dte.ToString("yyyy-MM-dd"))

            Catch ex As Exception
                MsgBox("Error in instrument date")
            End Try
        End If
    End Sub

    Private Sub chkBD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBD.CheckedChanged
        ' The date box next to chkBD can be typed in only while the box is ticked; EnableTestFee
        ' turns it on without looking at chkBD.
        If chkBD.Checked = True Then
            txtBD.Enabled = True
        Else
            txtBD.Enabled = False
        End If
    End Sub

    'To fetch the details of school based on school city or pin or name
    Private Function loadschoolid(ByVal scity, ByVal sp, ByVal school) As DataTable
        loadschoolid = New DataTable
        Dim lcm As SqlClient.SqlCommand
        lcm = New SqlClient.SqlCommand("sp_getschoolid")
        lcm.CommandType = CommandType.StoredProcedure
        Dim spcity As New SqlClient.SqlParameter("@scity", SqlDbType.NVarChar, 200)
        spcity.Direction = ParameterDirection.Input
        spcity.Value = scity
        Dim sppin As New SqlClient.SqlParameter("@spin", SqlDbType.NVarChar, 10)
        sppin.Direction = ParameterDirection.Input
        sppin.Value = sp
        Dim sspc As New SqlClient.SqlParameter("@school", SqlDbType.NVarChar, 200)
        sspc.Direction = ParameterDirection.Input
        sspc.Value = school

        ' The command is new, so Clear has nothing to remove; the three inputs are then added in
        ' the same order they are declared.
        lcm.Parameters.Clear()
        lcm.Parameters.Add(spcity)
        lcm.Parameters.Add(sppin)
        lcm.Parameters.Add(sspc)

        Dim dta As SqlClient.SqlDataAdapter
        dta = New SqlClient.SqlDataAdapter(lcm)
        lcm.Connection = OpenConnection4A()
        ' CommandTimeout is in seconds, so a slow search may run for up to 1000 seconds before
        ' Fill throws.
        lcm.CommandTimeout = 1000
        Try
            dta.Fill(loadschoolid)
        Catch ex As Exception
            loadschoolid.Columns.Add("desc", Type.GetType("System.String"))
            loadschoolid.Rows.Add("Error " & ex.ToString)
        Finally
            ' Finally closes the connection whether Fill succeeded or the error row was built.
            Call CloseConnection(lcm.Connection)
        End Try
    End Function


    'To fetch the details of school based on school city or pin or name
    Private Sub btnFetchSchool_Click(sender As Object, e As EventArgs) Handles btnFetchSchool.Click
        ' Each criterion stays empty when its box is blank or still shows its placeholder, so
        ' placeholder text is never sent as a search value.
        Dim schcit As String = ""
        Dim schname As String = ""
        Dim schpin As String = ""
        If txtSchCity.Text <> "" And txtSchCity.Text <> "City to search" Then

            schcit = Trim(txtSchCity.Text)
        End If

        If txtSchName.Text <> "" And txtSchName.Text <> "School name to search" Then

            schname = Trim(txtSchName.Text)
        End If
        If Trim(txtSchPIN.Text) <> "" And (txtSchPIN.Text) <> "Pin to search" Then

            schpin = Trim(txtSchPIN.Text)
        End If
        ' With no criteria at all the button does nothing, with no message.
        If schcit = "" And schpin = "" And schname = "" Then
            Exit Sub
        End If
        Dim dts As New DataTable
        dts = loadschoolid(schcit, schpin, schname)
        ' Zero rows does nothing. A single row with more than one column puts its second column
        ' (index 1) into txtSchID. A single one-column row is the error table from loadschoolid
        ' and is shown as a message. Two or more rows open the SchoolsN form instead of choosing
        ' one.
        If dts.Rows.Count > 0 Then
            If dts.Rows.Count = 1 Then
                If dts.Columns.Count > 1 Then
                    txtSchID.Text = dts.Rows(0).Item(1).ToString
                Else
                    MsgBox(dts.Rows(0).Item(0).ToString)
                End If
            Else
                SchoolsN.Show()

            End If
        End If
    End Sub

    'diasable student profile tab
    Private Sub DisableProfileDetails()

        ' Both OTP options are disabled and unchecked, so neither choice survives a reset.
        optPreOTP.Enabled = False
        optNoPreOTP.Enabled = False
        optPreOTP.Checked = False
        optNoPreOTP.Checked = False
        txtDOB.Enabled = False
        cmbGender.Enabled = False
        cmbPrefMob.Enabled = False
        txtPrefMob.Enabled = False
        cmbPrefMail.Enabled = False
        txtPrefMail.Enabled = False
        txtFN.Enabled = False
        txtMN.Enabled = False
        txtLN.Enabled = False
        txtSMN.Enabled = False
        txtSEM.Enabled = False
        txtFFN.Enabled = False
        txtFMN.Enabled = False
        txtFLN.Enabled = False
        txtFMob.Enabled = False
        txtMFN.Enabled = False
        txtMMN.Enabled = False
        txtMMob.Enabled = False
        txtMEM.Enabled = False
        txtFEM.Enabled = False
        txtMLN.Enabled = False
        txtPreOTP.Enabled = False
        ' The placeholder texts written here are the ones the profile boxes start from again, and
        ' "ddMMyyyy" is the value txtDOB_LostFocus treats as no date entered.
        txtPreOTP.Text = ""
        txtDOB.Text = "ddMMyyyy"
        txtPrefMob.Text = "Preferred Mobile"
        txtPrefMail.Text = "Preferred eMailID"
        txtFN.Text = "First Name"
        txtMN.Text = "Middle Name"
        txtLN.Text = "Last Name"
        txtSMN.Text = "Mobile"
        txtSEM.Text = "eMailID"
        txtFFN.Text = "First Name"
        txtFMN.Text = "Middle Name"
        txtFLN.Text = "Last Name"
        txtFMob.Text = "Mobile"
        txtFEM.Text = "eMailID"
        txtMFN.Text = "First Name"
        txtMMN.Text = "Middle Name"
        txtMLN.Text = "Last Name"
        txtMMob.Text = "Mobile"
        txtMEM.Text = "eMailID"
    End Sub

    'Enables student  profile section
    Private Sub EnableProfileDetails()
        optPreOTP.Enabled = True
        optNoPreOTP.Enabled = True
        optPreOTP.Checked = False
        optNoPreOTP.Checked = False
        txtDOB.Enabled = True
        cmbGender.Enabled = True
        cmbPrefMob.Enabled = True
        cmbPrefMail.Enabled = True
        txtPrefMob.Enabled = True
        txtPrefMail.Enabled = True
        ' If any of the six options optRNo, optENo, optSID, optEMail, optMobile or optRID is
        ' checked, txtFN stays disabled while the rest of the section opens.
        If optRNo.Checked = True Or optENo.Checked = True Or optSID.Checked = True Or optEMail.Checked = True Or optMobile.Checked = True Or optRID.Checked = True Then
            txtFN.Enabled = False
        Else
            txtFN.Enabled = True
        End If
        txtMN.Enabled = True
        txtLN.Enabled = True
        txtSMN.Enabled = True
        txtSEM.Enabled = True
        txtFFN.Enabled = True
        txtFMN.Enabled = True
        txtFLN.Enabled = True
        txtFEM.Enabled = True
        txtMLN.Enabled = True
        txtPreOTP.Enabled = True
        txtFMob.Enabled = True
        txtMFN.Enabled = True
        txtMMN.Enabled = True
        txtMMob.Enabled = True
        txtMEM.Enabled = True
        ' The same reset as DisableProfileDetails, so enabling the section also clears anything
        ' typed earlier.
        txtPreOTP.Text = ""
        txtDOB.Text = "ddMMyyyy"
        txtPrefMob.Text = "Preferred Mobile"
        txtPrefMail.Text = "Preferred eMailID"
        txtFN.Text = "First Name"
        txtMN.Text = "Middle Name"
        txtLN.Text = "Last Name"
        txtSMN.Text = "Mobile"
        txtSEM.Text = "eMailID"
        txtFFN.Text = "First Name"
        txtFMN.Text = "Middle Name"
        txtFLN.Text = "Last Name"
        txtFMob.Text = "Mobile"
        txtFEM.Text = "eMailID"
        txtMFN.Text = "First Name"
        txtMMN.Text = "Middle Name"
        txtMLN.Text = "Last Name"
        txtMMob.Text = "Mobile"
        txtMEM.Text = "eMailID"
    End Sub

    'Enables student Communication  Detail section
    Private Sub EnableCommunicationDetails()
        txtAddL1.Enabled = True
        txtAddL2.Enabled = True
        txtCity.Enabled = True
        cmbCountry.Enabled = True
        cmbstate.Enabled = True
        txtPIN.Enabled = True
        txtAadhaar.Enabled = True
        txtSchPIN.Enabled = True
        txtSchCity.Enabled = True
        txtSchName.Enabled = True
        ' The school search controls open with the address fields.
        btnFetchSchool.Enabled = True
        btnAddSchool.Enabled = True
        btnSID.Enabled = True
        ' txtSchID stays disabled in both the enable and disable helpers, so it is only filled by
        ' the fetch button, not by typing.
        txtSchID.Enabled = False

        txtAddL1.Text = "Address Line1"
        txtAddL2.Text = "Address Line2"
        txtCity.Text = "City"
        txtPIN.Text = "PIN Code"
        txtAadhaar.Text = "Aadhaar Number"
        ' These three placeholders must match the strings btnFetchSchool compares against, or the
        ' placeholder would be sent as a search value.
        txtSchPIN.Text = "Pin to search"
        txtSchCity.Text = "City to search"
        txtSchName.Text = "School name to search"
        txtSchID.Text = "School ID"

    End Sub

    'Disables student Communication Details section
    Private Sub DisableCommunicationDetails()
        txtAddL1.Enabled = False
        txtAddL2.Enabled = False
        txtCity.Enabled = False
        cmbCountry.Enabled = False
        cmbstate.Enabled = False
        txtPIN.Enabled = False
        txtAadhaar.Enabled = False
        txtSchPIN.Enabled = False
        txtSchCity.Enabled = False
        txtSchName.Enabled = False
        btnFetchSchool.Enabled = False
        btnAddSchool.Enabled = False
        btnSID.Enabled = False
        txtSchID.Enabled = False

        txtAddL1.Text = "Address Line1"
        txtAddL2.Text = "Address Line2"
        txtCity.Text = "City"
        txtPIN.Text = "PIN Code"
        txtAadhaar.Text = "Aadhaar Number"
        txtSchPIN.Text = "Pin to search"
        txtSchCity.Text = "City to search"
        txtSchName.Text = "School name to search"
        txtSchID.Text = "School ID"

    End Sub

    'Enables student test Details section
    Private Sub EnableTestDetails()
        txtSC.Enabled = True
        txtCls.Enabled = True
        txtFNo.Enabled = True
        txtPrg.Enabled = True
        txtTC.Enabled = True
        ' txtTD is enabled but its text is not reset here or in DisableTestDetails, so a test date
        ' entered before stays in place.
        txtTD.Enabled = True

        txtSC.Text = ""
        txtCls.Text = ""
        txtFNo.Text = ""
        txtPrg.Text = ""
        txtTC.Text = ""


    End Sub

    'Disables student test Details section
    Private Sub DisableTestDetails()
        txtSC.Enabled = False
        txtCls.Enabled = False
        txtFNo.Enabled = False
        txtPrg.Enabled = False
        txtTC.Enabled = False
        txtTD.Enabled = False
        txtSC.Text = ""
        txtCls.Text = ""
        txtFNo.Text = ""
        txtPrg.Text = ""
        txtTC.Text = ""
    End Sub

    'Enables student test Fees section
    Private Sub EnableTestFee()
        optCC.Enabled = True
        txtCC.Enabled = True
        ' txtTF is disabled in both the enable and disable fee helpers, so it can't be typed in
        ' from either.
        txtTF.Enabled = False
        chkBD.Enabled = True
        ' txtBD is enabled here even when chkBD is unchecked; only a later chkBD change brings the
        ' two in line.
        txtBD.Enabled = True
        btnRID.Enabled = True
        optCC.Checked = False
        txtCC.Text = ""
        txtTF.Text = ""
        txtBD.Text = "ddMMyyyy"
    End Sub
    Private Sub DisableTestFee()
        optCC.Enabled = False
        txtCC.Enabled = False
        txtTF.Enabled = False
        chkBD.Enabled = False
        txtBD.Enabled = False
        btnRID.Enabled = False
        optCC.Checked = False
        txtCC.Text = ""
        txtTF.Text = ""
        txtBD.Text = "ddMMyyyy"
    End Sub

    'Enables student Fee  Detail section
    Private Sub EnableFeeDetails()
        optCash.Enabled = True
        optPayTM.Enabled = True
        ' optQRCode and optPaymentLink are enabled but not unchecked here, while optNeft and
        ' optCredit are unchecked but not enabled.
        optQRCode.Enabled = True
        optPaymentLink.Enabled = True
        optWallet.Enabled = True
        optDD.Enabled = True
        txtInsNo.Enabled = True
        txtInsDate.Enabled = True
        cmbBank.Enabled = True
        btnRNo.Enabled = True
        txtInsNo.Text = ""
        txtInsDate.Text = "ddMMyyyy"
        optCash.Checked = False
        optPayTM.Checked = False
        optNeft.Checked = False
        optWallet.Checked = False
        optDD.Checked = False
        optCredit.Checked = False
    End Sub
    Private Sub DisableFeeDetails()
        optCash.Enabled = False
        optQRCode.Enabled = False
        optPaymentLink.Enabled = False
        optPayTM.Enabled = False
        optNeft.Enabled = False
        optWallet.Enabled = False
        optDD.Enabled = False
        optCredit.Enabled = False
        txtInsNo.Enabled = False
        txtInsDate.Enabled = False
        cmbBank.Enabled = False
        ' The disable helper covers all eight payment options, and btnRNo goes off with them.
        btnRNo.Enabled = False
        txtInsNo.Text = ""
        txtInsDate.Text = "ddMMyyyy"
        optCash.Checked = False
        optPayTM.Checked = False
        optNeft.Checked = False
        optWallet.Checked = False
        optDD.Checked = False
        optCredit.Checked = False
    End Sub

    Private Sub txtTD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTD.KeyDown
        ' Same digit-only filter and eight-character limit as the birth-date box.
        txtTD.MaxLength = 8

        If IsNumeric(Chr(e.KeyCode)) = False And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub txtTD_LostFocus(sender As Object, e As EventArgs) Handles txtTD.LostFocus
        Dim d As Date
        If txtTD.Text = "" Then
            txtTD.Text = "ddMMyyyy"
        End If

        If txtTD.Text <> "ddMMyyyy" Then
            Dim testDate As String
            Try
                d = DateTime.ParseExact(Trim(txtTD.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)


                Dim dte = Convert.ToDateTime(d)

                testDate = (dte.ToString("yyyy-MM-dd"))

                ' Only dates later than 30 days before today go on to the eligibility check. A
                ' date exactly 30 days back is not later, so it gets EC-3; any future date is
                ' allowed through.
                If d > Today.AddDays(-30) Then
                    ' CheckEligibility parses txtTD again and reads the class, program and centre
                    ' boxes, so any error there lands in the Catch below.
                    Dim dt As DataTable = CheckEligibility()
                    If dt.Rows.Count > 0 Then

                        ' A first cell containing "Error" is shown as it is, and btnRID is left as
                        ' it was.
                        If InStr(dt.Rows(0).Item(0).ToString, "Error") > 0 Then

                            MsgBox(dt.Rows(0).Item(0).ToString)
                        Else
                            ' The trimmed text is compared with a number, so VB converts it: "1"
                            ' gives EC-1 and "3" gives EC-2, and both disable btnRID. Any other
                            ' number enables it. A non-numeric value throws, which the Catch
                            ' reports as an invalid test date. An empty result table leaves btnRID
                            ' unchanged.
                            If dt.Rows(0).Item(0).ToString.Trim() = 1 Then
                                MsgBox("EC-1: Invalid Test date. Please check under Registration -> Check Schedule. Contact Corporate Admissions if test is closed are not available")
                                btnRID.Enabled = False
                            ElseIf dt.Rows(0).Item(0).ToString.Trim() = 3 Then
                                MsgBox("EC-2: Student is not   Eligible")
                                btnRID.Enabled = False
                                Exit Sub
                            Else
                                btnRID.Enabled = True
                            End If

                        End If
                    End If
                Else
                    MsgBox("EC-3: Invalid Test date. Please check under Registration -> Check Schedule. Contact Corporate Admissions if test is closed are not available")
                    btnRID.Enabled = False
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Invalid Test Date")
                btnRID.Enabled = False
                Exit Sub
            End Try
        End If
    End Sub

    Private Function CheckEligibility() As DataTable
        ' Declaring sq(4) makes five slots, indexes 0 to 4, one for each procedure input.
        Dim sq(4) As SqlClient.SqlParameter
        sq(0) = New SqlClient.SqlParameter("@class", SqlDbType.NVarChar, 20)
        sq(0).Direction = ParameterDirection.Input
        sq(0).Value = txtCls.Text.ToString
        sq(1) = New SqlClient.SqlParameter("@PgmCode", SqlDbType.NVarChar, 20)
        sq(1).Direction = ParameterDirection.Input
        sq(1).Value = txtPrg.Text.ToString
        sq(2) = New SqlClient.SqlParameter("@TestCentre", SqlDbType.NVarChar, 20)
        sq(2).Direction = ParameterDirection.Input
        sq(2).Value = txtTC.Text.ToString
        Dim d As Date
        ' The date is taken from the text box, not passed in, so this must only run after txtTD
        ' holds a valid ddMMyyyy value; otherwise ParseExact throws to the caller.
        d = DateTime.ParseExact(Trim(txtTD.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)
        Dim td As String = Convert.ToDateTime(d).ToString("yyyy-MM-dd")
        sq(3) = New SqlClient.SqlParameter("@TestDate", SqlDbType.NVarChar, 20)
        sq(3).Direction = ParameterDirection.Input
        ' The test date goes to the procedure as a yyyy-MM-dd string in an NVarChar parameter, not
        ' as a date type.
        sq(3).Value = td
        sq(4) = New SqlClient.SqlParameter("@ay", SqlDbType.NVarChar, 20)
        sq(4).Direction = ParameterDirection.Input
        sq(4).Value = findfy()

        CheckEligibility = New DataTable
        ' The empty table made on the line above is replaced by whatever enrcheckRA returns for
        ' SR_checkeligibility with these five parameters.
        CheckEligibility = enrcheckRA("SR_checkeligibility", sq)
    End Function

End Class
