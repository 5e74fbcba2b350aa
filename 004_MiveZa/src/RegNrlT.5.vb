' Handles input and the first registration step for the registration form. KeyPress and KeyDown
' handlers limit what can be typed. LostFocus handlers put a placeholder back into any field left
' blank. The SID button checks those placeholders are gone before it asks GenerateSID for a
' student ID. A successful ID locks every profile field through DisableAllBeforeSID, and the Next
' button clears the form and returns it to its starting state.
Imports System.IO.StringReader
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Allows only letters, the period and the space, plus Backspace. Any other character is
    ''' swallowed and the user hears a beep.
    ''' </summary>
    Private Sub txtFLN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFLN.KeyPress
        Dim Key As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If Key.IndexOf(e.KeyChar) = -1 Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts the placeholder back when the field is left blank. btnSID_Click looks for placeholder
    ''' text like this to tell whether a field was really filled in.
    ''' </summary>
    Private Sub txtFLN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFLN.LostFocus
        If Trim(txtFLN.Text) = "" Then txtFLN.Text = "Last Name"
    End Sub
    Private Sub txtMLN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMLN.KeyPress
        Dim Key As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If Key.IndexOf(e.KeyChar) = -1 Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtMLN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMLN.LostFocus
        If Trim(txtMLN.Text) = "" Then txtMLN.Text = "Last Name"
    End Sub
    ''' <summary>
    ''' Digit keys D0 to D9 have key codes that Chr turns into the characters '0' to '9', so
    ''' IsNumeric accepts them. Keypad digits pass through the NumPad0 to NumPad9 range check
    ''' instead. Any other key except Back and Delete, arrows included, is suppressed. MaxLength is
    ''' set again on every key press, which caps the field at 10 characters.
    ''' </summary>
    Private Sub txtSMN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSMN.KeyDown
        txtSMN.MaxLength = 10

        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete Then
            If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9 Then
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank field gets the "eMailID" placeholder back. Any other text is checked with
    ''' IsValidEmail1, and if it fails the user sees a message and focus returns to the field.
    ''' </summary>
    Private Sub txtSEM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSEM.LostFocus
        If Trim(txtSEM.Text) = "" Then
            txtSEM.Text = "eMailID"
        Else
            If txtSEM.Text <> "" And txtSEM.Text <> "eMailID" Then
                If Not IsValidEmail1(txtSEM.Text) Then
                    MsgBox("Invalid Student eMailID")
                    txtSEM.Focus()
                Else
                End If
            Else
            End If
        End If
    End Sub
    Private Sub txtFEM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFEM.LostFocus
        If Trim(txtFEM.Text) = "" Then
            txtFEM.Text = "eMailID"
        Else
            If txtFEM.Text <> "" And txtFEM.Text <> "eMailID" Then
                If Not IsValidEmail1(txtFEM.Text) Then
                    MsgBox("Invalid Father eMailID")
                    txtFEM.Focus()
                Else
                End If
            Else
            End If
        End If
    End Sub
    Private Sub txtMEM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMEM.LostFocus
        If Trim(txtMEM.Text) = "" Then
            txtMEM.Text = "eMailID"
        Else
            If txtMEM.Text <> "" And txtMEM.Text <> "eMailID" Then
                If Not IsValidEmail1(txtMEM.Text) Then
                    MsgBox("Invalid Mother eMailID")
                    txtMEM.Focus()
                Else
                End If
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same letter, period and space filter as the other name fields, applied to the candidate's
    ''' last name.
    ''' </summary>
    Private Sub txtLN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLN.KeyPress
        Dim Key As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If Key.IndexOf(e.KeyChar) = -1 Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtLN_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLN.LostFocus
        If Trim(txtLN.Text) = "" Then txtLN.Text = "Last Name"
    End Sub
    Private Sub txtMMN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMMN.KeyPress
        Dim Key As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If Key.IndexOf(e.KeyChar) = -1 Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtMMN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMMN.LostFocus
        If Trim(txtMMN.Text) = "" Then txtMMN.Text = "Middle Name"
    End Sub
    ''' <summary>
    ''' Same digit-only key filter as txtSMN, with a 10-character limit, for the mother's mobile
    ''' number.
    ''' </summary>
    Private Sub txtMMob_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMMob.KeyDown
        txtMMob.MaxLength = 10

        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete Then
            If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9 Then
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The placeholder text set here is the same text btnSID_Click compares against before it will
    ''' generate an ID.
    ''' </summary>
    Private Sub txtAddL1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddL1.LostFocus
        If Trim(txtAddL1.Text) = "" Then txtAddL1.Text = "Address Line1"
    End Sub
    Private Sub txtAddL2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddL2.LostFocus
        If Trim(txtAddL2.Text) = "" Then txtAddL2.Text = "Address Line2"
    End Sub
    Private Sub txtCity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCity.KeyPress
        Dim Key As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If Key.IndexOf(e.KeyChar) = -1 Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtCity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.LostFocus
        If Trim(txtCity.Text) = "" Then txtCity.Text = "City"
    End Sub
    ''' <summary>
    ''' Digit-only key filter with a 6-character limit for the address PIN code.
    ''' </summary>
    Private Sub txtPIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPIN.KeyDown
        txtPIN.MaxLength = 6

        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete Then
            If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9 Then
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
    Private Sub txtPIN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPIN.LostFocus
        If Trim(txtPIN.Text) = "" Then txtPIN.Text = "PIN Code"
    End Sub
    ''' <summary>
    ''' Digit-only key filter with a 12-character limit. btnSID_Click passes the digits to
    ''' validateAdhaar.
    ''' </summary>
    Private Sub txtAadhaar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAadhaar.KeyDown
        txtAadhaar.MaxLength = 12

        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete Then
            If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9 Then
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
    Private Sub txtAadhaar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAadhaar.LostFocus
        If Trim(txtAadhaar.Text) = "" Then txtAadhaar.Text = "Aadhaar Number"
    End Sub
    ''' <summary>
    ''' Same 6-digit key filter, used for the PIN entered to search for a school.
    ''' </summary>
    Private Sub txtSchPIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSchPIN.KeyDown
        txtSchPIN.MaxLength = 6

        If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete Then
            If e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9 Then
                e.SuppressKeyPress = True
            End If
        End If
    End Sub
    Private Sub txtSchPIN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSchPIN.LostFocus
        If Trim(txtSchPIN.Text) = "" Then txtSchPIN.Text = "Pin to search"
    End Sub
    Private Sub txtSchCity_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSchCity.LostFocus
        If Trim(txtSchCity.Text) = "" Then txtSchCity.Text = "City to search"
    End Sub
    Private Sub txtSchName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSchName.LostFocus
        If Trim(txtSchName.Text) = "" Then txtSchName.Text = "School name to search"
    End Sub
    ''' <summary>
    ''' The order matters here. The status and student sections are enabled first, and then DoNext
    ''' clears the values and sets which sections stay enabled.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        EnableAllStudentStatus()
        EnableStatus()
        DoNext()
    End Sub
    ''' <summary>
    ''' Clears the record fields and puts "ddMMyyyy" back into the date fields, which btnSID_Click
    ''' treats as a date not entered. Each section is enabled and then disabled, so all sections end
    ''' up disabled. txtStatus stays editable except in fresh mode.
    ''' </summary>
    Private Function DoNext()
        txtStatus.Text = ""
        txtSID.Text = ""
        txtRegID.Text = ""
        txtRegNo.Text = ""
        txtInvoiceNo.Text = ""
        cmbPrefMob.Text = ""
        cmbPrefMail.Text = ""
        cmbCountry.Text = ""
        cmbstate.Text = ""
        txtTD.Text = "ddMMyyyy"
        txtInsDate.Text = "ddMMyyyy" : txtInsNo.Text = ""
        cmbBank.Text = "" : cmbGender.Text = "" : cmbCategory.Items.Clear() : cmbCategory.Text = ""
        txtCC.Text = ""
        txtStatus.Enabled = True
        EnableProfileDetails()
        EnableCommunicationDetails()
        EnableTestDetails()
        EnableTestFee()
        EnableFeeDetails()
        DisableProfileDetails()
        DisableTestDetails()
        DisableTestFee()
        DisableFeeDetails()
        DisableCommunicationDetails()
        If optFresh.Checked = True Then
            txtStatus.Enabled = False
        Else
            txtStatus.Enabled = True
        End If
    End Function
    Private Sub txtStatus_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtStatus.Validating
        If optEMail.Checked = True Then
            Dim pattern As String = "^[a-z][a-z|0-9|]*([_][a-z|0-9]+)*([.][a-z|0-9]+([_][a-z|0-9]+)*)?@[a-z][a-z|0-9|]*\.([a-z][a-z|0-9]*(\.[a-z][a-z|0-9]*)?)$"
            Dim emailMatch As Match = Regex.Match(txtStatus.Text.Trim(), pattern, (RegexOptions.IgnoreCase))
            If emailMatch.Success Then
            Else
                MessageBox.Show("Please enter a valid EMail Address.", "Validation")
                txtStatus.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the profile in a fixed order and stops at the first failure with a message. It then
    ''' calls GenerateSID, shows the returned ID and locks the profile fields.
    ''' </summary>
    Private Sub btnSID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSID.Click
        Dim theDate As DateTime
        Dim sRB As DataTable


        Try
            ' The date of birth must be exactly eight digits in day, month, year order. Any text
            ' that fails to parse ends up in the Catch block.
            theDate = DateTime.ParseExact(Trim(txtDOB.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' The day difference is negative when the birth date is later than the date nine years
            ' before today, so a candidate under nine years old is rejected.
            If DateDiff(DateInterval.Day, theDate, DateAdd(DateInterval.Year, -9, Today)) < 0 Then
                MsgBox("Invalid date of birth") : txtDOB.Focus() : Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Exc : Invalid Date of birth") : Exit Sub
        End Try

        ' Only certain lookup modes are allowed to go on. In mobile or e-mail mode, txtTempSID
        ' must also be filled in, and in every other case the button does nothing.
        If optFresh.Checked = True Or optRNo.Checked = True Or optENo.Checked = True Or optSID.Checked = True Or ((optMobile.Checked = True Or optEMail.Checked = True) And txtTempSID.Text <> "") Or optRID.Checked = True Then
        Else
            Exit Sub
        End If

        If txtPrefMob.Text = "" Or txtPrefMob.Text.ToString.Contains("Mobile") Or String.IsNullOrEmpty(txtPrefMob.Text) Or String.IsNullOrEmpty(cmbPrefMob.Text) Then
            MsgBox("Check your Preferred Mobile number / Preferred For", vbInformation) : If String.IsNullOrEmpty(cmbPrefMob.Text) Then cmbPrefMob.Focus()
            Exit Sub
        End If
        If txtDOB.Text = "" Or String.IsNullOrEmpty(txtDOB.Text) Or txtDOB.Text.ToString.Trim() = "ddMMyyyy" Or cmbGender.Text = "" Or String.IsNullOrEmpty(cmbGender.Text) Then
            MsgBox("Check your Date of birth / Gender", vbInformation)
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtFN.Text.Replace(" ", "")) Or txtFN.Text.ToString.Contains("Name") Or txtFFN.Text = "" Or String.IsNullOrEmpty(txtFFN.Text.Replace(" ", "")) Or txtFFN.Text.ToString.Contains("Name") Or txtFFN.Text.ToString.Contains("Father") Or String.IsNullOrEmpty(txtMFN.Text.Replace(" ", "")) Or txtMFN.Text.ToString.Contains("Name") Or txtMFN.Text.ToString.Contains("Mother") Then
            MsgBox("Check your Candidate / Father / Mother first name(s) ", vbInformation)
            Exit Sub
        End If
        If cmbCountry.Text = "" Or cmbstate.Text = "" Or String.IsNullOrEmpty(cmbCountry.Text) Or String.IsNullOrEmpty(cmbstate.Text) Then
            MsgBox("Check your Country / State", vbInformation)
            Exit Sub
        End If
        ' These comparisons are against the placeholder texts that the LostFocus handlers put back
        ' into blank fields.
        If txtAddL1.Text.ToString = "Address Line1" Or txtAddL1.Text.ToString = "Address Line2" Or txtCity.Text = "City" Or txtPIN.Text = "PIN Code" Then
            MsgBox("Check your Address Line1 / Line2 / City / PIN Code", vbInformation)
            Exit Sub
        End If
        If txtSchID.Text = "" Or String.IsNullOrEmpty(txtSchID.Text) Or txtSchID.Text.ToString.Contains("School") Then
            MsgBox("Fetch your school for School ID", vbInformation)
            Exit Sub
        End If
        ' When the preferred mail text no longer contains "Preferred", the user must also pick
        ' whom that address belongs to.
        If txtPrefMail.Text.ToString.Contains("Preferred") = False And cmbPrefMail.Text = "" Then
            MsgBox("Check your preferred MailID  belongs to whom", vbInformation)
            Exit Sub
        End If
        ' The Adhaar field is reset on every run, so an ID is never generated with a number left
        ' over from an earlier candidate.
        Adhaar = ""

        ' A missing Aadhaar only lets the process continue if the reply, trimmed and in any case,
        ' is exactly "YES". Then Adhaar stays empty, and any other reply, including Cancel, stops
        ' here.
        If Trim(txtAadhaar.Text) = "" Or txtAadhaar.Text.Contains("Aadhaar") Then
            Dim reply As String = InputBox("The Adhaarnumber of the Candidate is not entered. Do you really want to Proceed without Adhaar? (Yes/No) ", "ADHAAR MANDATE REMINDER")
            If Trim(UCase(reply)) = "YES" Then

            Else
                Exit Sub
            End If
        Else
            If validateAdhaar(Trim(txtAadhaar.Text)) = True Then : Adhaar = Trim(txtAadhaar.Text) : Else : MsgBox("Invalid Adhaar Number.") : Exit Sub
            End If
        End If

        ' When the last name is still the placeholder, the full name typed into txtFN is split on
        ' spaces. The last name becomes the final word among words two to four. For example, "Aa
        ' Bb Cc" sets lastName to "Cc", and txtFN becomes "Aa Bb " with a trailing space. A single
        ' word leaves both fields as they are.
        If txtFN.Text <> "First Name" And txtLN.Text = "Last Name" Then
            Dim lastName As String = ""
            Dim firstName As String = ""
            Dim x As Integer = 1

            Dim yourString As String = txtFN.Text.ToString
            Dim yourChars As Char() = {" "c}
            Dim words As String() = yourString.Split(yourChars)
            Dim word As String

            For Each word In words
                If x = 2 Then
                    lastName = ""
                    lastName = lastName + Replace(word, " ", "")
                End If
                If x = 3 Then
                    lastName = ""
                    lastName = lastName + Replace(word, " ", "")
                End If
                If x = 4 Then
                    lastName = ""
                    lastName = lastName + Replace(word, " ", "")
                End If
                x = x + 1
            Next
            If lastName <> "" Then
                ' Replace removes every place that text occurs in the full name, not only the
                ' final word.
                firstName = txtFN.Text.ToString.Replace(lastName, "")
                txtFN.Text = firstName
                txtLN.Text = lastName
            End If

        End If

        sRB = New DataTable
        ' Only the first cell of the first row is read. Text containing "Error" or "Aadhar" is
        ' shown as a message and ends the run, and any other value becomes the new SID.
        sRB = GenerateSID()
        ' txtSID is cleared only when rows come back. With no rows, the earlier SID text and the
        ' enabled state of the fields stay unchanged.
        If sRB.Rows.Count > 0 Then : txtSID.Text = ""
            If InStr(sRB.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(sRB.Rows(0).Item(0).ToString) : Exit Sub
            Else
                If InStr(sRB.Rows(0).Item(0).ToString, "Aadhar") > 0 Then
                    MsgBox("Aadhaar Mismatch :  " & sRB.Rows(0).Item(0).ToString) : Exit Sub
                Else
                    txtSID.Text = sRB.Rows(0).Item(0).ToString.Trim()
                    DisableAllBeforeSID()
                    EnableTestDetails()
                    EnableTestFee()
                End If
            End If
        End If

        ' The lookup mode decides the final state of the test sections. Registration-ID mode locks
        ' them, and registration-number, enrolment-number and e-mail modes open them. Other modes
        ' keep the state set above.
        If optRID.Checked = True Then
            DisableAllBeforeSID()
            DisableTestDetails()
            DisableTestFee()
        ElseIf optRNo.Checked = True Or optENo.Checked = True Or optEMail.Checked = True Then
            DisableAllBeforeSID()
            EnableTestDetails()
            EnableTestFee()
        End If

        MsgBox("Successfully Updated")
    End Sub
    ''' <summary>
    ''' Locks the candidate, parent, address, Aadhaar and school-search inputs and the SID button,
    ''' so the values the SID was built from cannot be edited afterwards. The Next button path is
    ''' the one that enables them again.
    ''' </summary>
    Private Sub DisableAllBeforeSID()
        txtPrefMob.Enabled = False
        txtPrefMail.Enabled = False
        cmbPrefMob.Enabled = False
        cmbPrefMail.Enabled = False
        txtDOB.Enabled = False
        cmbGender.Enabled = False
        txtFN.Enabled = False
        txtMN.Enabled = False
        txtLN.Enabled = False
        txtSMN.Enabled = False   ''Student Mobile Number
        txtSEM.Enabled = False
        txtFFN.Enabled = False       ''Father First Name
        txtFMN.Enabled = False       ''Father  Middle Name
        txtFLN.Enabled = False       ''Father  Last Name
        txtFMob.Enabled = False      ''Father mobile Number
        txtFEM.Enabled = False      ''Father eMailID
        txtMFN.Enabled = False       ''Mother First Name
        txtMMN.Enabled = False       ''Mother Middle Name
        txtMLN.Enabled = False       ''Mother Last Name
        txtMMob.Enabled = False      ''Mother mobile Number
        txtMEM.Enabled = False      ''Mother eMailID
        txtAddL1.Enabled = False       ''Address Line1
        txtAddL2.Enabled = False       ''Address Line2
        txtCity.Enabled = False      ''City
        cmbCountry.Enabled = False       ''Country
        cmbstate.Enabled = False       ''state
        txtPIN.Enabled = False       ''PIN Number
        txtAadhaar.Enabled = False       ''Aadhaar Number
        txtSchPIN.Enabled = False
        txtSchCity.Enabled = False
        txtSchName.Enabled = False
        btnFetchSchool.Enabled = False
        btnAddSchool.Enabled = False
        btnSID.Enabled = False
        txtSchID.Enabled = False
    End Sub
End Class
