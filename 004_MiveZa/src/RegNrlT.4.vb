' Loads an existing student record into this registration form by one of several lookup keys, or
' prepares the form for a fresh entry or a hall ticket reprint. btnGo_Click is the entry point: it
' resets the identifier boxes, reloads the caste categories and enables or disables panel groups
' for the selected option. It then calls getValuesForRNo_ENo_SID, which sends an option code and
' the typed key through getOldValues to SR_P1 and copies the result columns into the controls by
' position. Results come back as DataTables whose first cell can hold an error or "INVALID"
' message instead of data, and callers test for that before reading columns. Mobile and email
' lookups are handed to separate forms through the shared MobileNo and EMailJ values. The
' remaining helpers build SqlParameter arrays for stored procedures, and the name key handlers
' filter typed characters and restore placeholder text.
Imports System.Data.SqlClient
Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the key in txtStatus (or txtTempSID) against the selected option, fetches the
    ''' record and fills the profile, communication and, for a RegID lookup, the test and fee
    ''' fields; with no qualifying option or temp SID it does nothing.
    ''' </summary>
    Public Function getValuesForRNo_ENo_SID()
        ' txtTempSID is only non-empty after the mobile or email flow has resolved a SID, because
        ' btnGo_Click clears it on every click; that lets this method run for those options too.
        If optRNo.Checked = True Or optENo.Checked = True Or optSID.Checked = True Or txtTempSID.Text <> "" Or optRID.Checked = True Or optEMail.Checked = True Or optMobile.Checked = True Then


            ' And binds tighter than Or, so this reads as (length 19 or 20 with RNo) or (length 13
            ' with ENo) or (non-empty with SID or temp SID) or RID on its own. For example, an
            ' 18-character registration number fails the first term and falls to the message
            ' branch, while RID passes whatever the length, which is why btnGo_Click checks RID
            ' text for emptiness first.
            If (txtStatus.Text.ToString.Length = 19 Or txtStatus.Text.ToString.Length = 20) And optRNo.Checked = True Or txtStatus.Text.ToString.Length = 13 And optENo.Checked = True Or String.IsNullOrEmpty(txtStatus.Text.ToString) = False And (optSID.Checked = True Or txtTempSID.Text <> "") Or optRID.Checked = True Then
                Dim dtvaluesFetched As DataTable
                ' Test, test-fee and fee panels are disabled before loading; only a successful
                ' RegID lookup re-enables fee details further down.
                DisableTestDetails()
                DisableTestFee()
                DisableFeeDetails()
                ' Cleared so txtRegID holds a value only after a RegID lookup succeeds.
                txtRegID.Text = ""
                ' Option codes sent to SR_P1: 2 for registration number, 3 for enrollment number,
                ' 4 for SID and 5 for RegID, the same 2 and 3 used by the getOld/UpdateOld helpers
                ' below.
                If optRNo.Checked = True Then
                    dtvaluesFetched = getOldValues(2, txtStatus.Text)
                ElseIf optENo.Checked = True Then
                    dtvaluesFetched = getOldValues(3, txtStatus.Text)

                ElseIf optSID.Checked = True Or ((optMobile.Checked = True Or optEMail.Checked = True) And txtTempSID.Text <> "") Then
                    ' In the mobile or email flow txtStatus holds the phone number or address, so
                    ' the resolved txtTempSID is sent as the SID key, and the panels btnGo_Click
                    ' disabled for those options are re-enabled for editing.
                    If (optMobile.Checked = True Or optEMail.Checked = True) And txtTempSID.Text <> "" Then
                        EnableProfileDetails()
                        EnableCommunicationDetails()
                        dtvaluesFetched = getOldValues(4, txtTempSID.Text)
                    Else
                        dtvaluesFetched = getOldValues(4, txtStatus.Text)
                    End If
                ElseIf optRID.Checked = True Then
                    dtvaluesFetched = getOldValues(5, txtStatus.Text)
                End If


                ' An empty result leaves every field as it was and only marks txtInsNo as "NA".
                If dtvaluesFetched.Rows.Count > 0 Then
                    ' A message row is told apart from data by text anywhere in the first cell, so
                    ' a real first name containing "Error" or "INVALID" would also be shown as a
                    ' message.
                    If InStr(dtvaluesFetched.Rows(0).Item(0).ToString(), "Error") > 0 Then
                        MsgBox("Error:" + dtvaluesFetched.Rows(0).Item(0).ToString)
                    ElseIf InStr(dtvaluesFetched.Rows(0).Item(0).ToString(), "INVALID") > 0 Then
                        MsgBox(dtvaluesFetched.Rows(0).Item(0).ToString)
                    Else

                        ' The typed RegID is copied first; column 22 below replaces it when the
                        ' record carries its own value.
                        If optRID.Checked = True Then
                            txtRegID.Text = txtStatus.Text
                        End If

                        ' Columns are read purely by position (0 to 21 common to all lookups, 22
                        ' onward depending on the option), so the result set of SR_P1 must keep
                        ' this column order.
                        txtFN.Text = dtvaluesFetched.Rows(0).Item(0).ToString()
                        txtSMN.Text = dtvaluesFetched.Rows(0).Item(1).ToString()
                        txtSEM.Text = dtvaluesFetched.Rows(0).Item(2).ToString()
                        ' A stored value containing "Father" is treated as an unfilled default and
                        ' shown as the same "First Name" placeholder the LostFocus handlers use.
                        If dtvaluesFetched.Rows(0).Item(3).ToString().Contains("Father") Then
                            txtFFN.Text = "First Name"
                        Else
                            txtFFN.Text = dtvaluesFetched.Rows(0).Item(3).ToString()
                        End If
                        txtFMob.Text = dtvaluesFetched.Rows(0).Item(4).ToString()
                        txtFEM.Text = dtvaluesFetched.Rows(0).Item(5).ToString()
                        If dtvaluesFetched.Rows(0).Item(6).ToString().Contains("Mother") Then
                            txtMFN.Text = "First Name"
                        Else
                            txtMFN.Text = dtvaluesFetched.Rows(0).Item(6).ToString()
                        End If
                        txtMMob.Text = dtvaluesFetched.Rows(0).Item(7).ToString()
                        txtMEM.Text = dtvaluesFetched.Rows(0).Item(8).ToString()
                        txtDOB.Text = dtvaluesFetched.Rows(0).Item(9).ToString()
                        cmbGender.Text = dtvaluesFetched.Rows(0).Item(10).ToString()
                        txtAddL1.Text = dtvaluesFetched.Rows(0).Item(11).ToString()
                        ' "NA" or empty address, city and PIN values are swapped for their
                        ' placeholder captions so the box looks unfilled rather than showing "NA".
                        If dtvaluesFetched.Rows(0).Item(11).ToString() = "NA" Or String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(11).ToString()) = True Then
                            txtAddL1.Text = "Address Line1"
                        Else
                            txtAddL1.Text = dtvaluesFetched.Rows(0).Item(11).ToString()
                        End If
                        If dtvaluesFetched.Rows(0).Item(12).ToString() = "NA" Or String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(12).ToString()) = True Then
                            txtAddL2.Text = "Address Line2"
                        Else
                            txtAddL2.Text = dtvaluesFetched.Rows(0).Item(12).ToString()
                        End If
                        If dtvaluesFetched.Rows(0).Item(13).ToString() = "NA" Or String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(13).ToString()) = True Then
                            txtCity.Text = "City"
                        Else
                            txtCity.Text = dtvaluesFetched.Rows(0).Item(13).ToString()
                        End If
                        cmbstate.Text = dtvaluesFetched.Rows(0).Item(14).ToString()
                        cmbCountry.Text = dtvaluesFetched.Rows(0).Item(15).ToString()
                        If dtvaluesFetched.Rows(0).Item(16).ToString() = "NA" Or String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(16).ToString()) = True Then
                            txtPIN.Text = "PIN Code"
                        Else
                            txtPIN.Text = dtvaluesFetched.Rows(0).Item(16).ToString()
                        End If
                        ' A school ID of "0" or empty means none and leaves the box blank, not a
                        ' placeholder.
                        If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(17).ToString()) = True Or dtvaluesFetched.Rows(0).Item(17).ToString() = "0" Then
                            txtSchID.Text = ""
                        Else
                            txtSchID.Text = dtvaluesFetched.Rows(0).Item(17).ToString()
                        End If
                        txtSID.Text = dtvaluesFetched.Rows(0).Item(18).ToString()
                        ' Aadhaar, preferred email and preferred mobile fall back to placeholders
                        ' only when empty; an "NA" value is displayed as stored.
                        If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(19).ToString()) = False Then
                            txtAadhaar.Text = dtvaluesFetched.Rows(0).Item(19).ToString()
                        Else
                            txtAadhaar.Text = "Aadhaar Number"
                        End If
                        If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(20).ToString()) = False Then
                            txtPrefMail.Text = dtvaluesFetched.Rows(0).Item(20).ToString()
                        Else
                            txtPrefMail.Text = "Preferred eMailID"
                        End If
                        If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(21).ToString()) = False Then
                            txtPrefMob.Text = dtvaluesFetched.Rows(0).Item(21).ToString()
                        Else
                            txtPrefMob.Text = "Preferred Mobile"
                        End If


                        ' A RegID lookup reads columns 22 to 28 as the registration's test
                        ' details, each blank when empty, then locks them so only the fee section
                        ' stays editable.
                        If optRID.Checked = True Then
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(22).ToString()) = False Then
                                txtRegID.Text = dtvaluesFetched.Rows(0).Item(22).ToString()
                            Else
                                txtRegID.Text = ""
                            End If
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(23).ToString()) = False Then
                                txtTD.Text = dtvaluesFetched.Rows(0).Item(23).ToString()
                            Else
                                txtTD.Text = ""
                            End If
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(24).ToString()) = False Then
                                txtTC.Text = dtvaluesFetched.Rows(0).Item(24).ToString()
                            Else
                                txtTC.Text = ""
                            End If
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(25).ToString()) = False Then
                                txtPrg.Text = dtvaluesFetched.Rows(0).Item(25).ToString()
                            Else
                                txtPrg.Text = ""
                            End If
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(26).ToString()) = False Then
                                txtSC.Text = dtvaluesFetched.Rows(0).Item(26).ToString()
                            Else
                                txtSC.Text = ""
                            End If
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(27).ToString()) = False Then
                                txtTF.Text = dtvaluesFetched.Rows(0).Item(27).ToString()
                            Else
                                txtTF.Text = ""
                            End If
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(28).ToString()) = False Then
                                txtCls.Text = dtvaluesFetched.Rows(0).Item(28).ToString()
                            Else
                                txtCls.Text = ""
                            End If
                            ' These test fields and btnRID stay disabled after loading;
                            ' EnableFeeDetails then opens only the fee panel.
                            txtSC.Enabled = False
                            txtCls.Enabled = False
                            txtTC.Enabled = False
                            txtTD.Enabled = False
                            txtPrg.Enabled = False
                            txtTF.Enabled = False
                            btnRID.Enabled = False
                            EnableFeeDetails()
                        Else
                            ' For the other lookups column 22 is the enrollment or registration
                            ' number and column 23 the caste category.
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(22).ToString()) = False Then
                                txtEnrOrRegNo.Text = dtvaluesFetched.Rows(0).Item(22).ToString()
                            Else
                                txtEnrOrRegNo.Text = ""
                            End If
                            If String.IsNullOrEmpty(dtvaluesFetched.Rows(0).Item(23).ToString()) = False Then
                                ' The stored category is added to the combo items before setting
                                ' Text, so it shows even when it is missing from the list
                                ' getCasteCategory loaded, and the combo is locked so it cannot
                                ' change; with no stored category the user must pick one.
                                Dim category = dtvaluesFetched.Rows(0).Item(23).ToString()
                                cmbCategory.Items.Add(category)
                                cmbCategory.Text = category
                                cmbCategory.Enabled = False
                            Else
                                cmbCategory.Text = ""
                                cmbCategory.Enabled = True
                            End If
                        End If
                        ' The school ID is locked after any successful load, whatever the option.
                        txtSchID.Enabled = False
                    End If
                Else
                    txtInsNo.Text = "NA"
                End If
            Else
                ' Reached when the key fails the length or emptiness test; RID never gets here
                ' because it alone passes the test above.
                If optRNo.Checked = True Then
                    MsgBox("Invalid Registration number. Please check your Registration Number")
                ElseIf optENo.Checked = True Then
                    MsgBox("Invalid Enrollment number. Please check your 13 digits Enrollment Number")
                ElseIf optSID.Checked = True Or optMobile.Checked = True Or optEMail.Checked = True Then
                    If optSID.Checked = True Then
                        MsgBox("Invalid SID. Please check your SID")

                    ElseIf txtTempSID.Text = "" Then
                        ' With the mobile or email option and no resolved temp SID the message
                        ' points to the phone or address instead of a SID.
                        MsgBox("Invalid SID. Please check your MobileNo / EMailID")

                    End If
                End If
            End If
        Else

        End If


    End Function

    ''' <summary>
    ''' Runs sp_getwalletN on its own connection with the wallet code, amount and transaction date,
    ''' a fixed transaction type of "Registration" and an empty registration number, returning the
    ''' procedure's rows or a one-row error table.
    ''' </summary>
    Private Function getwallet(ByVal wcode As String, ByVal amt As String, ByVal tdate As String) As DataTable

        Dim dt As New DataTable
        Dim param2 As SqlParameter
        Dim param As SqlParameter
        Dim param3 As SqlParameter
        Dim cmd As New SqlCommand("sp_getwalletN")
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Clear()
        Dim dataadapter As SqlDataAdapter
        ' wcode and amt arrive as strings but go into BigInt parameters, so the conversion happens
        ' at execution; text that is not numeric fails inside Fill and ends in the error row
        ' below.
        Dim param1 As SqlParameter = New SqlParameter("@wcode", SqlDbType.BigInt)
        param1.Direction = ParameterDirection.Input
        param1.Value = wcode
        cmd.Parameters.Add(param1)


        Dim param11 As SqlParameter = New SqlParameter("@amt", SqlDbType.BigInt)
        param11.Direction = ParameterDirection.Input
        param11.Value = amt
        cmd.Parameters.Add(param11)

        Dim param22 As SqlParameter = New SqlParameter("@trantype", SqlDbType.NVarChar, 50)
        param22.Direction = ParameterDirection.Input
        param22.Value = "Registration"
        cmd.Parameters.Add(param22)
        param = New SqlParameter("@user", SqlDbType.NVarChar, 50)
        param.Direction = ParameterDirection.Input
        ' The user is the text before the first "-" in txtRegby; Split returns at least one
        ' element, so "U12-North" gives "U12" and text without a dash is passed whole.
        Dim strcheck = txtRegby.Text.Split("-")
        If strcheck.Length > 0 Then
            param.Value = strcheck(0)
        End If

        cmd.Parameters.Add(param)

        param2 = New SqlParameter("@rno", SqlDbType.NVarChar, 50)
        param2.Direction = ParameterDirection.Input
        param2.Value = ""
        cmd.Parameters.Add(param2)

        param3 = New SqlParameter("@tdate", SqlDbType.NVarChar, 10)
        param3.Direction = ParameterDirection.Input
        param3.Value = tdate
        cmd.Parameters.Add(param3)

        ' The adapter is built before the connection is assigned; it only uses cmd.Connection when
        ' Fill runs, so this order works.
        dataadapter = New SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()

        Try
            dataadapter.Fill(dt)

        Catch ex As Exception
            ' On failure the caller still receives a table: one "desc" column with a row starting
            ' "Error ", the same first-cell convention the lookup code checks for.
            dt.Columns.Add("desc", Type.GetType("System.String"))
            dt.Rows.Add("Error " + ex.ToString())

        End Try

        ' The catch does not rethrow, so the connection is closed after both success and failure.
        CloseConnection(cmd.Connection)
        Return dt
    End Function

    ''' <summary>
    ''' Rebuilds the cmbCategory list from the first column of sp_get_CasteCategory's rows.
    ''' </summary>
    Private Function getCasteCategory()
        Dim dt As New DataTable
        ' Assigning the returned table discards the new DataTable created on the line above.
        dt = global1.enrcheckT("sp_get_CasteCategory")
        Try
            ' This check matches lowercase "error" only; an empty result makes Rows(0) throw,
            ' which the empty catch swallows, leaving the combo list unchanged.
            If InStr(dt.Rows(0).Item(0).ToString(), "error") > 0 Then
                MsgBox("Error in fetching Caste Category")
            Else
                Dim i As Integer
                ' The list is cleared before refilling so repeated Go clicks do not pile up
                ' duplicate categories.
                cmbCategory.Items.Clear()

                For i = 0 To dt.Rows.Count - 1
                    cmbCategory.Items.Add(dt.Rows(i).Item(0).ToString())
                Next
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Starts each lookup or entry: clears identifiers from the previous run, resets the
    ''' registration centre, then branches on the chosen option.
    ''' </summary>
    Private Sub btnGo_Click(sender As Object, e As EventArgs) Handles btnGo.Click
        txtSID.Text = ""
        txtRegID.Text = ""
        txtRegNo.Text = ""
        txtInvoiceNo.Text = ""
        ' Clearing txtTempSID means a mobile or email lookup always starts again from the handoff
        ' form.
        txtTempSID.Text = ""
        getCasteCategory()
        txtRegCentre.Text = DEFAULTRCCODE
        ' At least one option must be chosen; none means only the information message.
        If optFresh.Checked = False And optRNo.Checked = False And optENo.Checked = False And optSID.Checked = False And optRID.Checked = False And optMobile.Checked = False And optEMail.Checked = False And optReprint.Checked = False Then
            MsgBox("Please select any one option to proceed", MsgBoxStyle.Information)
        Else

            If optReprint.Checked = True Then
                Try

                    ' A reprint needs a 19 or 20 character registration number, the same lengths
                    ' accepted for a registration number lookup.
                    If txtStatus.Text <> "" And (Len(txtStatus.Text.ToString()) = 19 Or Len(txtStatus.Text.ToString()) = 20) Then
                        ' Every panel is disabled for a reprint so only the print button stays
                        ' usable.
                        DisableCommunicationDetails()
                        DisableFeeDetails()
                        DisableAllBeforeSID()
                        DisableProfileDetails()
                        DisableTestDetails()
                        DisableTestFee()
                        btnPrint.Enabled = True
                        Dim htdata = New DataTable
                        Dim rnos As String = txtStatus.Text
                        DisableAllStudentStatus()
                        htdata = ReprintHallticket(rnos)
                        ' A first cell of "2" from SR_P6_Reprint means the reprint was refused;
                        ' any other value continues to launching the hall ticket module.
                        If htdata.Rows(0).Item(0).ToString() <> "2" Then

                            Try
                                ' The module is started only when the release date in the hall
                                ' ticket DLL equals global1.htreldate, so a mismatched DLL stops
                                ' here with a message.
                                If hallticketWithSignDLL.Class1.reldate = global1.htreldate Then
                                    Try

                                        ' The executable is looked up in the hallticketModule
                                        ' folder under the application's startup path.
                                        If System.IO.File.Exists(IO.Path.Combine(Application.StartupPath, "hallticketModule", "SovHallTicketNew.exe")) Then
                                            Dim count As Integer = MsgBoxResult.Yes
                                            If count = MsgBoxResult.Yes Then
                                                Process.Start(IO.Path.Combine(Application.StartupPath, "hallticketModule", "SovHallTicketNew.exe"))
                                            End If
                                        Else
                                            MsgBox("Reprint Error: Can not find HallTicket Module.", MsgBoxStyle.OkOnly)
                                        End If

                                    Catch ex As Exception
                                        MsgBox("Reprint Error: Error in Accessing HallTicket Module.", MsgBoxStyle.OkOnly)
                                    End Try
                                Else
                                    MsgBox("Reprint Error: Invalid Hallticket DLL", MsgBoxStyle.OkOnly)
                                End If

                            Catch ex As Exception
                                ' Any exception from the DLL check itself ends the click here with
                                ' the exception text shown.
                                MsgBox("Reprint Error: Support file error open a ticket in solrenor_azure with code HT-1, screenshot and description of issue  " + ex.ToString)
                                Return
                            End Try
                        Else
                            MsgBox("Unable to Reprint for Registration No: " + rnos)
                            Return
                        End If

                    Else
                        MsgBox("Enter a valid 19 or 20 digits registration number.")
                        Return
                    End If

                Catch ex As Exception
                    MsgBox("Support file error open a ticket in solrenor_azure with code HT-2 Reprint, screenshot and description of issue  " + ex.ToString)
                    Return
                End Try

            Else
                ' A fresh entry has no lookup key, so txtStatus is cleared and disabled, profile
                ' and communication are opened, and test, fee, OTP and preferred contact controls
                ' stay off.
                If optFresh.Checked = True Then
                    cmbCategory.Enabled = True
                    txtStatus.Enabled = False
                    txtStatus.Clear()
                    btnSID.Text = "Generate SID"
                    EnableProfileDetails()
                    EnableCommunicationDetails()


                    DisableTestDetails()
                    DisableTestFee()
                    DisableFeeDetails()

                    txtPreOTP.Clear()
                    txtPreOTP.Enabled = False
                    txtPrefMob.Enabled = False
                    txtPrefMail.Enabled = False
                    cmbPrefMob.Enabled = False
                    cmbPrefMail.Enabled = False

                ElseIf optMobile.Checked = True Then
                    DisableProfileDetails()
                    DisableCommunicationDetails()

                    DisableTestDetails()
                    DisableTestFee()
                    DisableFeeDetails()

                    txtPreOTP.Clear()
                    txtPreOTP.Enabled = False
                    txtPrefMob.Enabled = False
                    txtPrefMail.Enabled = False
                    cmbPrefMob.Enabled = False
                    cmbPrefMail.Enabled = False
                    btnSID.Text = "Update Profile"
                ElseIf optEMail.Checked = True Then
                    DisableProfileDetails()
                    DisableCommunicationDetails()

                    DisableTestDetails()
                    DisableTestFee()
                    DisableFeeDetails()

                    txtPreOTP.Clear()
                    txtPreOTP.Enabled = False
                    txtPrefMob.Enabled = False
                    txtPrefMail.Enabled = False
                    cmbPrefMob.Enabled = False
                    cmbPrefMail.Enabled = False
                    btnSID.Text = "Update Profile"
                Else
                    btnSID.Text = "Update Profile"
                    EnableProfileDetails()
                    EnableTestDetails()
                    EnableTestFee()
                    EnableFeeDetails()
                    EnableCommunicationDetails()
                End If
                ' These options are validated inside getValuesForRNo_ENo_SID, which shows its own
                ' message for a bad key.
                If optRNo.Checked = True Or optENo.Checked = True Or optSID.Checked = True Then
                    getValuesForRNo_ENo_SID()
                End If
                If optRID.Checked = True Then
                    ' RID needs this emptiness check here because getValuesForRNo_ENo_SID accepts
                    ' RID without checking the text.
                    If String.IsNullOrEmpty(txtStatus.Text) = False Then
                        getValuesForRNo_ENo_SID()
                    Else
                        MsgBox("Please enter a valid RegID")
                        Return
                    End If
                End If
                If optMobile.Checked = True Then

                    ' The panels are cleared before handing off so no data from an earlier record
                    ' remains while the other form works.
                    clearpanel12()
                    clearpanel21()
                    clearpanel22()

                    ' MobileNo is set before Show so the mobile form can read the typed number
                    ' when it opens; EMailJ plays the same role below.
                    MobileNo = txtStatus.Text
                    RegNrlT_Mobile.Show()
                End If
                If optEMail.Checked = True Then

                    clearpanel12()
                    clearpanel21()
                    clearpanel22()

                    EMailJ = txtStatus.Text
                    RegNrlT_EMail.Show()
                End If
            End If

        End If


    End Sub


    ''' <summary>
    ''' Builds the same option 2 lookup as getOldRegisterationValues, sending the registration
    ''' number to SR_P1 through global1.enrcheckR.
    ''' </summary>
    Private Function UpdateOldRegisterationValues(ByVal RegNo) As DataTable
        Dim dt As New DataTable
        Dim params As SqlParameter() = New SqlParameter(1) {}
        params(0) = New SqlParameter("@Option", SqlDbType.SmallInt, 10)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = 2
        params(1) = New SqlParameter("@Input", SqlDbType.NVarChar, 120)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = RegNo
        dt = global1.enrcheckR("SR_P1", params)

        Return dt
    End Function
    ''' <summary>
    ''' Generic SR_P1 lookup used by getValuesForRNo_ENo_SID: Options selects the key type (2 to 5)
    ''' and Input carries the key, sent through global1.enrcheckRA.
    ''' </summary>
    Private Function getOldValues(ByVal Options, ByVal Input) As DataTable
        Dim dt As New DataTable
        Dim params As SqlParameter() = New SqlParameter(1) {}
        params(0) = New SqlParameter("@Option", SqlDbType.SmallInt, 10)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Options
        params(1) = New SqlParameter("@Input", SqlDbType.NVarChar, 120)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Input
        dt = global1.enrcheckRA("SR_P1", params)
        Return dt
    End Function
    Private Function ReprintHallticket(ByVal RegNo) As DataTable
        Dim dt As New DataTable
        Dim params As SqlParameter() = New SqlParameter(0) {}

        params(0) = New SqlParameter("@RNo", SqlDbType.NVarChar, 120)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = RegNo
        dt = global1.enrcheckRA("SR_P6_Reprint", params)
        Return dt
    End Function
    ''' <summary>
    ''' Option 3 lookup by enrollment number through global1.enrcheckR; builds the same parameters
    ''' as UpdateOldEnrolledValues.
    ''' </summary>
    Private Function getOldEnrolledValues(ByVal ENo) As DataTable
        Dim dt As New DataTable
        Dim params As SqlParameter() = New SqlParameter(1) {}
        params(0) = New SqlParameter("@Option", SqlDbType.SmallInt, 10)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = 3
        params(1) = New SqlParameter("@Input", SqlDbType.NVarChar, 120)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = ENo
        dt = global1.enrcheckR("SR_P1", params)

        Return dt
    End Function
    ''' <summary>
    ''' Builds the same option 3 request to SR_P1 as getOldEnrolledValues.
    ''' </summary>
    Private Function UpdateOldEnrolledValues(ByVal ENo) As DataTable
        Dim dt As New DataTable
        Dim params As SqlParameter() = New SqlParameter(1) {}
        params(0) = New SqlParameter("@Option", SqlDbType.SmallInt, 10)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = 3
        params(1) = New SqlParameter("@Input", SqlDbType.NVarChar, 120)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = ENo
        dt = global1.enrcheckR("SR_P1", params)

        Return dt
    End Function
    ''' <summary>
    ''' Option 2 lookup by registration number through global1.enrcheckR.
    ''' </summary>
    Private Function getOldRegisterationValues(ByVal RegNo) As DataTable
        Dim dt As New DataTable
        Dim params As SqlParameter() = New SqlParameter(1) {}
        params(0) = New SqlParameter("@Option", SqlDbType.SmallInt, 10)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = 2
        params(1) = New SqlParameter("@Input", SqlDbType.NVarChar, 120)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = RegNo
        dt = global1.enrcheckR("SR_P1", params)

        Return dt
    End Function
#Region "Name Keypress events"
    ''' <summary>
    ''' Lets only English letters, period and space into the first name; backspace passes, and any
    ''' other key is swallowed with a beep by setting Handled.
    ''' </summary>
    Private Sub txtFN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFN.KeyPress

        Dim allowedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "

        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            'if char is not in allowedChars then handle it
            If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank or whitespace-only first name gets its "First Name" placeholder back when focus
    ''' leaves.
    ''' </summary>
    Private Sub txtFN_LostFocus(sender As Object, e As EventArgs) Handles txtFN.LostFocus

        If Trim(txtFN.Text) = "" Then
            txtFN.Text = "First Name"
        End If
    End Sub
    ''' <summary>
    ''' Same letter, period and space filter as txtFN.
    ''' </summary>
    Private Sub txtFFN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFFN.KeyPress
        Dim allowedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            'if char is not in allowedChars then handle it
            If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other name boxes this handler restores no placeholder, so txtFFN keeps whatever
    ''' text it has when focus leaves.
    ''' </summary>
    Private Sub txtFFN_LostFocus(sender As Object, e As EventArgs) Handles txtFFN.LostFocus
    End Sub
    ''' <summary>
    ''' Same filter for txtMFN; its LostFocus below restores "First Name" like txtFN.
    ''' </summary>
    Private Sub txtMFN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMFN.KeyPress
        Dim allowedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            'if char is not in allowedChars then handle it
            If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtMFN_LostFocus(sender As Object, e As EventArgs) Handles txtMFN.LostFocus
        If Trim(txtMFN.Text) = "" Then
            txtMFN.Text = "First Name"
        End If
    End Sub

    ''' <summary>
    ''' Same filter for txtMN; a blank middle name gets "Middle Name" back on LostFocus.
    ''' </summary>
    Private Sub txtMN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMN.KeyPress
        Dim allowedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            'if char is not in allowedChars then handle it
            If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtMN_LostFocus(sender As Object, e As EventArgs) Handles txtMN.LostFocus
        If Trim(txtMN.Text) = "" Then
            txtMN.Text = "Middle Name"
        End If
    End Sub
    ''' <summary>
    ''' Same filter for txtFMN, with the same "Middle Name" placeholder restored when left blank.
    ''' </summary>
    Private Sub txtFMN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFMN.KeyPress
        Dim allowedChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz. "
        If allowedChars.IndexOf(e.KeyChar) = -1 Then
            'if char is not in allowedChars then handle it
            If e.KeyChar <> Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtFMN_LostFocus(sender As Object, e As EventArgs) Handles txtFMN.LostFocus
        If Trim(txtFMN.Text) = "" Then
            txtFMN.Text = "Middle Name"
        End If
    End Sub
#End Region
End Class
