' Drives the student lookup and registration form: a group of option buttons picks how the student
' is looked up through txtStatus, and helper routines clear, enable or disable that group together
' with txtStatus and btnGo. On load the detail sections are disabled, header fields are filled,
' CurrentDate is read from a stored procedure and the bank list is loaded. Key presses in
' txtStatus are filtered to digits and length limits that depend on the chosen option, and losing
' focus checks the length. Changing an option mostly calls DoNext, and the GotFocus handlers clear
' placeholder text the first time a box is entered.
Option Strict Off
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every option is unchecked first so that optFresh ends up as the only checked one. Unchecking
    ''' a checked option fires its CheckedChanged handler, so DoNext or EnableStatus may run during
    ''' this reset. optFresh's Enabled state is never changed here.
    ''' </summary>
    Private Sub EnableAllStudentStatus()
        optFresh.Checked = False
        optRNo.Checked = False
        optENo.Checked = False
        optSID.Checked = False
        optRID.Checked = False
        optMobile.Checked = False
        optEMail.Checked = False
        optFresh.Checked = True
        optRNo.Enabled = True
        optENo.Enabled = True
        optSID.Enabled = True
        optRID.Enabled = True
        optMobile.Enabled = True
        optEMail.Enabled = True
        txtStatus.Text = ""
        txtStatus.Enabled = True
    End Sub
    ''' <summary>
    ''' Only clears the Checked state of the options. Their Enabled state, txtStatus and btnGo are
    ''' left as they were.
    ''' </summary>
    Private Sub DisableAllStudentStatusOptions()
        optFresh.Checked = False
        optRNo.Checked = False
        optENo.Checked = False
        optSID.Checked = False
        optRID.Checked = False
        optMobile.Checked = False
        optEMail.Checked = False
    End Sub
    ''' <summary>
    ''' Unchecks all options, disables all of them except optFresh, and empties and disables
    ''' txtStatus. optFresh stays enabled, so the user can still pick it, and btnGo is not touched.
    ''' </summary>
    Private Sub DisableAllStudentStatus()
        optFresh.Checked = False
        optRNo.Checked = False
        optENo.Checked = False
        optSID.Checked = False
        optRID.Checked = False
        optMobile.Checked = False
        optEMail.Checked = False
        optRNo.Enabled = False
        optENo.Enabled = False
        optSID.Enabled = False
        optRID.Enabled = False
        optMobile.Enabled = False
        optEMail.Enabled = False
        txtStatus.Text = ""
        txtStatus.Enabled = False
    End Sub
    ''' <summary>
    ''' txtStatus and btnGo are always switched together, and the text is cleared, so no earlier
    ''' input is left behind when the box is disabled.
    ''' </summary>
    Private Sub DisableStatus()
        txtStatus.Text = ""
        txtStatus.Enabled = False
        btnGo.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears any earlier input as it enables the box and btnGo, so a newly chosen option always
    ''' starts from an empty txtStatus.
    ''' </summary>
    Private Sub EnableStatus()
        txtStatus.Text = ""
        txtStatus.Enabled = True
        btnGo.Enabled = True
    End Sub
    ''' <summary>
    ''' The detail sections are disabled first, so the user starts with only the lookup controls.
    ''' </summary>
    Private Sub RegNrlT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSchID.Enabled = False
        DisableProfileDetails()
        DisableCommunicationDetails()
        DisableTestDetails()
        DisableTestFee()
        DisableFeeDetails()
        lblFeedetailsNote.Text = "No other options can be selected if you select Wallet"
        lblClass.Text = "Class in AY " + sovereign.finday()
        AY = findfy()
        txtRegCentre.Text = DEFAULTRCCODE
        ' Keeps only the user name from the Home menu caption, for example "Logged in as admin"
        ' becomes "admin".
        txtRegby.Text = Replace(Home.UserToolStripMenuItem.Text, "Logged in as ", "")
        Dim i
        dt1 = New DataTable
        ' The loop overwrites CurrentDate on every row, so it ends up with the first column of the
        ' last row. If no rows come back it stays an empty string.
        dt1 = sovereign.getsdata("sp_GetCurrentDate")
        CurrentDate = ""
        If dt1.Rows.Count > 0 Then
            For i = 0 To dt1.Rows.Count - 1
                CurrentDate = dt1.Rows(i).Item(0).ToString
            Next
        End If
        dt = New DataTable
        dt = sovereign.getsdata("sp_getbanks")
        ' The combo is cleared before filling, so loading the form again does not duplicate the
        ' banks.
        cmbBank.Items.Clear()
        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                cmbBank.Items.Add(dt.Rows(i).Item(0).ToString)
            Next
        End If
        btnPrint.Enabled = False
        btnEMail.Enabled = False
        ' optFresh is not touched here, so it keeps whatever state the designer gave it.
        optRNo.Checked = False
        optENo.Checked = False
        optSID.Checked = False
        optRID.Checked = False
        optMobile.Checked = False
        optEMail.Checked = False
    End Sub
    Private Sub txtStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtStatus.KeyDown
        ' MaxLength is set again on every key press from the selected option: 20 for registration
        ' number or reprint, 13 for enrolment, 10 for mobile, none for e-mail. Other options keep
        ' the last limit set.
        If optRNo.Checked = True Or optReprint.Checked = True Then
            txtStatus.MaxLength = 20
            ' Chr(e.KeyCode) is numeric only for the top-row digit keys, whose key codes 48 to 57
            ' match the characters "0" to "9". The numeric keypad (codes 96 to 105) is let through
            ' by the range test. For example, A (code 65) gives "A", which is not numeric, so the
            ' key is suppressed, while Backspace, Delete and the Apps key pass.
            If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) And e.KeyCode <> Keys.Apps Then
                e.SuppressKeyPress = True
            End If
            ' Runs after the digit filter so that Ctrl, Ctrl+C and Ctrl+V presses are never blocked,
            ' which lets Ctrl+C and Ctrl+V reach the box.
            If (e.Control And (e.KeyCode = Keys.C Or e.KeyCode = Keys.V)) Or e.KeyCode = Keys.ControlKey Then
                e.SuppressKeyPress = False
            End If
        ElseIf optENo.Checked = True Then
            ' Enrolment numbers use the same digit filter with a 13-character limit, which matches
            ' the length that LostFocus checks.
            txtStatus.MaxLength = 13
            If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) And e.KeyCode <> Keys.Apps Then
                e.SuppressKeyPress = True
            End If
            ' The same Ctrl and Ctrl+C/Ctrl+V pass-through as the registration branch, applied to
            ' enrolment input.
            If (e.Control And (e.KeyCode = Keys.C Or e.KeyCode = Keys.V)) Or e.KeyCode = Keys.ControlKey Then
                e.SuppressKeyPress = False
            End If
        ElseIf optMobile.Checked = True Then
            ' Mobile numbers are limited to 10 keyed characters. LostFocus then checks that the
            ' trimmed value is numeric and exactly 10 long.
            txtStatus.MaxLength = 10
            If Not IsNumeric(Chr(e.KeyCode)) And e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And (e.KeyCode < Keys.NumPad0 Or e.KeyCode > Keys.NumPad9) And e.KeyCode <> Keys.Apps Then
                e.SuppressKeyPress = True
            End If
            ' The same Ctrl and Ctrl+C/Ctrl+V pass-through, applied to mobile input.
            If (e.Control And (e.KeyCode = Keys.C Or e.KeyCode = Keys.V)) Or e.KeyCode = Keys.ControlKey Then
                e.SuppressKeyPress = False
            End If
        ElseIf optEMail.Checked = True Then
            ' A MaxLength of 0 removes the TextBox length limit, and no key filter runs, so any
            ' character can be typed.
            txtStatus.MaxLength = 0
        End If
    End Sub
    Private Sub txtStatus_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStatus.LostFocus
        ' A blank or whitespace-only box is never checked, so leaving it empty raises no message.
        If Trim(txtStatus.Text) <> "" Then
            If optRNo.Checked = True Then
                ' A registration number must be 19 or 20 characters long. Either way the routine
                ' ends here without a message, so a wrong length goes unreported at this point.
                If txtStatus.Text.ToString.Length <> 19 And txtStatus.Text.ToString.Length <> 20 Then
                    Exit Sub
                End If
            ElseIf optENo.Checked = True Then
                ' A wrong enrolment length only shows a message. The text is kept and focus is not
                ' sent back, so the user can move on.
                If txtStatus.Text.ToString.Length <> 13 Then
                    MsgBox("Invalid Enrollment number")
                Else
                End If
            ElseIf optMobile.Checked = True Then
                ' The text is trimmed before both tests, so pasted spaces around a 10-digit number
                ' are accepted. An e-mail, SID or RID value gets no check at all.
                If Not IsNumeric(Trim(txtStatus.Text)) Or Trim(txtStatus.Text).Length <> 10 Then
                    MsgBox("Invalid Mobile number")
                End If
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when an option is checked and when it is unchecked, so DoNext runs
    ''' twice when the user switches from one option to another.
    ''' </summary>
    Private Sub optRNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRNo.CheckedChanged
        DoNext()
    End Sub
    Private Sub optENo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optENo.CheckedChanged
        DoNext()
    End Sub
    Private Sub optSID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSID.CheckedChanged
        DoNext()
    End Sub
    Private Sub optRID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRID.CheckedChanged
        ' Unlike the other options, RID calls EnableStatus directly. This empties txtStatus and
        ' enables btnGo on both check and uncheck.
        EnableStatus()
    End Sub
    Private Sub optMobile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMobile.CheckedChanged
        DoNext()
    End Sub
    Private Sub optEMail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEMail.CheckedChanged
        DoNext()
    End Sub
    ''' <summary>
    ''' These GotFocus handlers clear a box only while it still holds its placeholder text after
    ''' trimming, so real input is kept when the box is entered again.
    ''' </summary>
    Private Sub txtMN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMN.GotFocus
        If Trim(txtMN.Text) = "Middle Name" Then
            txtMN.Text = ""
        End If
    End Sub
    Private Sub txtLN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLN.GotFocus
        If Trim(txtLN.Text) = "Last Name" Then
            txtLN.Text = ""
        End If
    End Sub
    Private Sub txtSEM_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSEM.GotFocus
        If Trim(txtSEM.Text) = "eMailID" Then
            txtSEM.Text = ""
        End If
    End Sub
    Private Sub btnAddSchool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSchool.Click
        ' Shows the default AddSch form modelessly, so this form stays usable while a school is
        ' added.
        AddSch.Show()
    End Sub
    Private Sub txtFFN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFFN.GotFocus
        If Trim(txtFFN.Text) = "First Name" Then
            txtFFN.Text = ""
        End If
    End Sub
    Private Sub txtFMN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFMN.GotFocus
        If Trim(txtFMN.Text) = "Middle Name" Then
            txtFMN.Text = ""
        End If
    End Sub
    Private Sub txtFLN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFLN.GotFocus
        If Trim(txtFLN.Text) = "Last Name" Then
            txtFLN.Text = ""
        End If
    End Sub
    Private Sub txtFEM_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFEM.GotFocus
        If Trim(txtFEM.Text) = "eMailID" Then
            txtFEM.Text = ""
        End If
    End Sub
    Private Sub txtMFN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMFN.GotFocus
        If Trim(txtMFN.Text) = "First Name" Then
            txtMFN.Text = ""
        End If
    End Sub
    Private Sub txtMMN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMMN.GotFocus
        If Trim(txtMMN.Text) = "Middle Name" Then
            txtMMN.Text = ""
        End If
    End Sub
    Private Sub txtMLN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMLN.GotFocus
        If Trim(txtMLN.Text) = "Last Name" Then
            txtMLN.Text = ""
        End If
    End Sub
    Private Sub txtMEM_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMEM.GotFocus
        If Trim(txtMEM.Text) = "eMailID" Then
            txtMEM.Text = ""
        End If
    End Sub
    Private Sub txtDOB_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDOB.GotFocus
        ' This is the only placeholder test without Trim, so the text must be exactly "ddMMyyyy"
        ' to be cleared.
        If txtDOB.Text = "ddMMyyyy" Then
            txtDOB.Text = ""
        End If
    End Sub
    Private Sub txtAddL1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddL1.GotFocus
        If Trim(txtAddL1.Text) = "Address Line1" Then
            txtAddL1.Text = ""
        End If
    End Sub
    Private Sub txtAddL2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddL2.GotFocus
        If Trim(txtAddL2.Text) = "Address Line2" Then
            txtAddL2.Text = ""
        End If
    End Sub
    Private Sub txtCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.GotFocus
        If Trim(txtCity.Text) = "City" Then
            txtCity.Text = ""
        End If
    End Sub
    Private Sub txtPIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPIN.GotFocus
        If Trim(txtPIN.Text) = "PIN Code" Then
            txtPIN.Text = ""
        End If
    End Sub
    Private Sub txtAadhaar_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAadhaar.GotFocus
        ' Clears the "Aadhaar Number" placeholder in the same way as the name and address boxes.
        If Trim(txtAadhaar.Text) = "Aadhaar Number" Then
            txtAadhaar.Text = ""
        End If
    End Sub
    Private Sub txtSchPIN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSchPIN.GotFocus
        ' The school search boxes use their own placeholders, "Pin to search" here and "City to
        ' search" below, and are cleared by the same rule.
        If Trim(txtSchPIN.Text) = "Pin to search" Then
            txtSchPIN.Text = ""
        End If
    End Sub
    Private Sub txtSchCity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSchCity.GotFocus
        If Trim(txtSchCity.Text) = "City to search" Then
            txtSchCity.Text = ""
        End If
    End Sub
End Class
