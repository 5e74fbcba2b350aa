' Builds a registration request from this form's option buttons and text boxes, submits it, and
' handles the result; two helpers check a payment against an issued registration ID. The click
' handler on btnRID validates the required fields first. It then calls GenerateRID, which turns
' the form state into thirteen named parameters and passes them with the procedure name SR_P4 to
' enrcheckRA. The first row of the returned table carries the registration ID and the test fee;
' the handler locks the entry fields, then either reopens them on an error text or shows the ID
' and fee. CheckPayTMPayment and CheckQRCodePayment each pack their arguments into parameters for
' enrcheckRSA and return its table as they get it.
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Nothing without calling the procedure whenever a check inside fails after showing a
    ''' message box, and the caller treats that like an empty result. Parameters are created in the
    ''' order below, which differs from the order of the header list.
    ''' </summary>
    Private Function GenerateRID() As DataTable

        '''''''''''''''enr_check''''''''''''''''''''''''''''
        ' INPUT PARAMETER
        '*******************

        'sflag------N for New Reg, R for Re Reg, E for Enr No, S for SID
        'cdate-----YYYY-MM-DD
        'UserName
        'SID
        'testdate
        'Programcode
        'Studycentre
        'Testcentre
        'Class
        'RegNoOrEno
        'Remarks - For Re-registration purpose it's needed
        'RegCentre
        'Coupon
        '???????????????????????????????????????????????????
        'RESULT RETURNED
        '*******************
        'result Registration ID,Test Fee

        Dim params(12) As System.Data.SqlClient.SqlParameter
        params(0) = New System.Data.SqlClient.SqlParameter("@sflag", SqlDbType.NVarChar, 20)
        params(0).Direction = ParameterDirection.Input
        ' The first matching option decides the flag: a fresh entry sends N; a registration
        ' number, or a mobile or email lookup that has produced a temporary SID, sends R; an
        ' enrolment number sends E.
        If optFresh.Checked Then
            params(0).Value = "N"
        ElseIf optRNo.Checked Or ((optMobile.Checked Or optEMail.Checked) And (Not String.IsNullOrEmpty(txtTempSID.Text.ToString))) Then
            params(0).Value = "R"
        ElseIf optENo.Checked Then
            params(0).Value = "E"
        ElseIf optSID.Checked Then
            ' For an SID lookup the flag carries the typed text itself rather than a one-letter
            ' code, and an empty box stops the call.
            If String.IsNullOrEmpty(txtEnrOrRegNo.Text) Or txtEnrOrRegNo.Text = "" Then
                MsgBox("Unable to track your details. Please check your SID", vbOKOnly)
                Exit Function
            Else
                params(0).Value = txtEnrOrRegNo.Text
            End If
        End If


        ''''''''''''''''''''''''''''''''''''

        params(1) = New System.Data.SqlClient.SqlParameter("@cDate", SqlDbType.NVarChar, 20)
        ' A back date is sent only when the box is ticked and the ddMMyyyy placeholder has been
        ' replaced; otherwise the parameter is DBNull.
        If txtBD.Text <> "ddMMyyyy" And (chkBD.Checked) Then
            ' The trimmed text must be exactly eight digits in ddMMyyyy order.
            Dim datefrom As Date
            If Not DateTime.TryParseExact(Trim(txtBD.Text), "ddMMyyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, datefrom) Then
                MsgBox("Check your Back Date", MsgBoxStyle.Information)
                Exit Function
            End If
            Dim DT1 As New Date
            DT1 = Convert.ToDateTime(datefrom)
            ' Reformatted to the yyyy-MM-dd text the procedure receives, so eight digits in
            ' day-month-year order become year-month-day joined by hyphens.
            Dim stDF As String = DT1.ToString("yyyy-MM-dd")

            ' The limit is inclusive and open toward the future: a date seven days before today
            ' passes, eight days before is rejected, and any later date passes.
            If datefrom >= Today.AddDays(-7) Then
            Else
                MsgBox("Backdated allowed only for last 7 days")
                Exit Function
            End If
            params(1).Direction = ParameterDirection.Input
            params(1).Value = stDF
        Else
            params(1).Value = DBNull.Value
        End If

        params(2) = New System.Data.SqlClient.SqlParameter("@Username", SqlDbType.NVarChar, 20)
        params(2).Direction = ParameterDirection.Input
        ' Only a fresh registration sends a user name, taken from the SID box; registration and
        ' enrolment number modes send DBNull.
        If optFresh.Checked Then
            If txtSID.Text <> "" Then
                params(2).Value = txtSID.Text
            Else
                MsgBox("UserName not found")
                Exit Function
            End If

        ElseIf optRNo.Checked Or optENo.Checked Then
            params(2).Value = DBNull.Value
        End If


        params(3) = New System.Data.SqlClient.SqlParameter("@SID", SqlDbType.NVarChar, 20)
        params(3).Direction = ParameterDirection.Input
        ' Uses the same option test as btnRID_Click, so every mode that passed validation needs a
        ' non-empty SID box or the call stops here.
        If (optFresh.Checked) Or (optRNo.Checked) Or (optENo.Checked) Or (optSID.Checked) Or ((optMobile.Checked Or optEMail.Checked) And txtTempSID.Text <> "" And (Not String.IsNullOrEmpty(txtTempSID.Text.ToString))) Then

            If txtSID.Text <> "" Then
                params(3).Value = txtSID.Text
            Else
                MsgBox("ERROR:SID not found Open a ticket with screenshot mentioning regno/eno in description of ticket")
                Exit Function
            End If
        End If

        params(4) = New System.Data.SqlClient.SqlParameter("@Testdate", SqlDbType.NVarChar, 20)
        ' btnRID_Click already rejects an empty or placeholder test date before calling. Text
        ' not in ddMMyyyy order stops the call here.
        If txtTD.Text <> "ddMMyyyy" Then

            Dim dateto As Date
            If Not DateTime.TryParseExact(Trim(txtTD.Text), "ddMMyyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, dateto) Then
                MsgBox("Check your Test Date", MsgBoxStyle.Information)
                Exit Function
            End If
            Dim DT2 As New Date
            DT2 = Convert.ToDateTime(dateto)
            ' Same reformatting as the back date, giving the procedure year-month-day text.
            Dim stDT As String = DT2.ToString("yyyy-MM-dd")

            params(4).Direction = ParameterDirection.Input
            params(4).Value = stDT


        Else

            params(4).Value = DBNull.Value
        End If


        params(5) = New System.Data.SqlClient.SqlParameter("@programcode", SqlDbType.NVarChar, 20)
        ' An empty optional box becomes DBNull so the procedure receives null rather than an empty
        ' string; study centre, coupon, test centre and class follow the same pattern.
        If txtPrg.Text <> "" Then
            params(5).Direction = ParameterDirection.Input
            params(5).Value = txtPrg.Text
        Else
            params(5).Value = System.DBNull.Value
        End If

        params(6) = New System.Data.SqlClient.SqlParameter("@studycentre", SqlDbType.NVarChar, 20)
        If txtSC.Text <> "" Then
            params(6).Direction = ParameterDirection.Input
            params(6).Value = txtSC.Text
        Else
            params(6).Value = System.DBNull.Value
        End If

        params(7) = New System.Data.SqlClient.SqlParameter("@regcentre", SqlDbType.NVarChar, 20)
        params(7).Direction = ParameterDirection.Input
        ' The registration centre never comes from the form; it is always DEFAULTRCCODE.
        params(7).Value = DEFAULTRCCODE


        params(8) = New System.Data.SqlClient.SqlParameter("@Coupon", SqlDbType.NVarChar, 20)
        If txtCC.Text <> "" Then
            params(8).Direction = ParameterDirection.Input
            params(8).Value = txtCC.Text
        Else
            params(8).Value = System.DBNull.Value
        End If

        params(9) = New System.Data.SqlClient.SqlParameter("@testcentre", SqlDbType.NVarChar, 20)
        If txtTC.Text <> "" Then
            params(9).Direction = ParameterDirection.Input
            params(9).Value = txtTC.Text
        Else
            params(9).Value = System.DBNull.Value
        End If


        params(10) = New System.Data.SqlClient.SqlParameter("@Class", SqlDbType.NVarChar, 20)
        If txtCls.Text <> "" Then
            params(10).Direction = ParameterDirection.Input
            params(10).Value = txtCls.Text
        Else
            params(10).Value = System.DBNull.Value
        End If

        params(11) = New System.Data.SqlClient.SqlParameter("@RegNoOrEno", SqlDbType.NVarChar, 30)
        ' The txtStatus text is sent in registration number mode, or whenever the enrolment option
        ' is enabled and txtStatus is not empty; otherwise DBNull.
        If optRNo.Checked Or (optENo.Enabled And (Not String.IsNullOrEmpty(txtStatus.Text.ToString))) Then
            params(11).Direction = ParameterDirection.Input
            params(11).Value = txtStatus.Text.ToString
        Else
            params(11).Value = System.DBNull.Value
        End If


        params(12) = New System.Data.SqlClient.SqlParameter("@Remarks", SqlDbType.NVarChar, 150)
        ' Remarks follow the same rule as the previous parameter but read txtFNo.
        If optRNo.Checked Or (optENo.Enabled And (Not String.IsNullOrEmpty(txtFNo.Text.ToString))) Then
            params(12).Direction = ParameterDirection.Input
            params(12).Value = txtFNo.Text.ToString
        Else
            params(12).Value = System.DBNull.Value
        End If

        Dim dtResult = New DataTable()

        ' The table is returned unchanged; btnRID_Click reads column 0 of the first row as the ID
        ' and column 1 as the fee.
        dtResult = enrcheckRA("SR_P4", params)

        Return dtResult

    End Function

    Private Sub btnRID_Click(sender As System.Object, e As System.EventArgs) Handles btnRID.Click

        ' Validation runs only for the option combinations GenerateRID handles; fields are checked
        ' in order, and the first failure focuses that box and stops.
        If optFresh.Checked Or optRNo.Checked Or optENo.Checked Or optSID.Checked Or ((optMobile.Checked Or optEMail.Checked) And txtTempSID.Text <> "" And (Not String.IsNullOrEmpty(txtTempSID.Text.ToString))) Then
            If txtSC.Text = "" Then
                MsgBox("Check your Study centre", MsgBoxStyle.Information)
                txtSC.Focus()
                Exit Sub
            ElseIf txtCls.Text = "" Then
                MsgBox("Check your Class", MsgBoxStyle.Information)
                txtCls.Focus()
                Exit Sub
            ElseIf txtPrg.Text = "" Then
                MsgBox("Check your Program", MsgBoxStyle.Information)
                txtPrg.Focus()
                Exit Sub
            ElseIf txtTC.Text = "" Or (Len(txtTC.Text) < 3 Or Len(txtTC.Text) > 4) Then
                MsgBox("Check your Test centre", MsgBoxStyle.Information)
                txtTC.Focus()
                Exit Sub
            ElseIf txtTD.Text = "" Or txtTD.Text = "ddMMyyyy" Then
                MsgBox("Check your Test Date", MsgBoxStyle.Information)
                txtTD.Focus()
                Exit Sub
            ElseIf chkBD.Checked And (txtBD.Text = "" Or txtBD.Text = "ddMMyyyy") Then
                MsgBox("Check your Back Date", MsgBoxStyle.Information)
                txtBD.Focus()
                Exit Sub
            End If

            Dim dt As DataTable = New DataTable()
            dt = GenerateRID()

            ' Nothing from a failed check in GenerateRID, or a table with no rows, leaves the form
            ' as it was.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                ' The entry fields and the button are locked before the result is inspected; only
                ' the error branch below reopens six of the entry boxes.
                txtSC.Enabled = False
                txtCls.Enabled = False
                txtFNo.Enabled = False
                txtPrg.Enabled = False
                txtTC.Enabled = False
                txtTD.Enabled = False
                optCC.Enabled = False
                txtCC.Enabled = False
                txtTF.Enabled = False
                chkBD.Enabled = False
                txtBD.Enabled = False

                btnRID.Enabled = False
                optCC.Checked = False
                txtRegID.Text = ""
                ' The procedure reports failures as text in the ID column, so any value containing
                ' Error is shown to the user instead of being used as an ID.
                If (InStr(dt.Rows(0)(0).ToString(), "Error") > 0) Then
                    MsgBox(dt.Rows(0)(0).ToString(), vbOKOnly)
                    EnableTestFee()
                    txtSC.Enabled = True
                    txtCls.Enabled = True
                    txtFNo.Enabled = True
                    txtPrg.Enabled = True
                    txtTC.Enabled = True
                    txtTD.Enabled = True
                Else

                    txtRegID.Text = dt.Rows(0)(0).ToString().Trim()
                    txtTF.Text = dt.Rows(0)(1).ToString().Trim()
                    ' A zero fee, written as 0 or 0.00, turns off the QR code and payment link
                    ' options.
                    If txtTF.Text = "0" Or txtTF.Text = "0.00" Then
                        optQRCode.Enabled = False
                        optPaymentLink.Enabled = False
                    End If

                    ' An ID containing NA marks a repeat registration for this test: fee details,
                    ' email and print are turned off, but the ID and fee boxes keep the returned
                    ' text.
                    If InStr(dt.Rows(0)(0).ToString(), "NA") > 0 Then

                        MsgBox("This candidate has already registered for this test.", vbOKOnly)
                        DisableFeeDetails()
                        btnEMail.Enabled = False
                        btnPrint.Enabled = False


                    Else
                        EnableFeeDetails()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends four mobile numbers, a transaction or order ID, the registration ID and the fee as
    ''' text to sp_SR_CheckPayTM through enrcheckRSA.
    ''' </summary>
    Private Function CheckPayTMPayment(Mob1 As String, Mob2 As String, Mob3 As String, Mob4 As String, walletTxnId_Or_OrderID As String, RegID As String, TestFee As String) As DataTable
        Dim dt As DataTable = New DataTable()
        Dim params(6) As SqlParameter
        params(0) = New SqlParameter("@Mob1", SqlDbType.NVarChar, 120)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = Mob1

        params(1) = New SqlParameter("@Mob2", SqlDbType.NVarChar, 120)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Mob2

        params(2) = New SqlParameter("@Mob3", SqlDbType.NVarChar, 120)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = Mob3

        params(3) = New SqlParameter("@Mob4", SqlDbType.NVarChar, 120)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = Mob4

        params(4) = New SqlParameter("@walletTxnId_Or_OrderID", SqlDbType.NVarChar, 120)
        params(4).Direction = ParameterDirection.Input
        params(4).Value = walletTxnId_Or_OrderID

        params(5) = New SqlParameter("@RegID", SqlDbType.NVarChar, 120)
        params(5).Direction = ParameterDirection.Input
        params(5).Value = RegID

        params(6) = New SqlParameter("@TestFee", SqlDbType.NVarChar, 120)
        params(6).Direction = ParameterDirection.Input
        ' The fee gets .00 appended, so a fee of 500 is sent as 500.00.
        params(6).Value = TestFee + ".00"

        dt = enrcheckRSA("sp_SR_CheckPayTM", params)
        Return dt
    End Function

    ''' <summary>
    ''' Sends the fixed option VerifyPayment with one mobile number, the fee and the registration ID
    ''' to SR_P4_QRCode; unlike the PayTM check, the fee is passed without a suffix.
    ''' </summary>
    Private Function CheckQRCodePayment(Mob1 As String, RegID As String, TestFee As String) As DataTable
        Dim dt As DataTable = New DataTable()
        Dim params(3) As SqlParameter

        params(0) = New SqlParameter("@Option", SqlDbType.NVarChar, 120)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = "VerifyPayment"

        params(1) = New SqlParameter("@MobileNo", SqlDbType.NVarChar, 40)
        params(1).Direction = ParameterDirection.Input
        params(1).Value = Mob1

        params(2) = New SqlParameter("@TxnAmount", SqlDbType.NVarChar, 120)
        params(2).Direction = ParameterDirection.Input
        params(2).Value = TestFee

        params(3) = New SqlParameter("@RegID", SqlDbType.NVarChar, 120)
        params(3).Direction = ParameterDirection.Input
        params(3).Value = RegID

        dt = enrcheckRSA("SR_P4_QRCode", params)
        Return dt
    End Function


End Class
