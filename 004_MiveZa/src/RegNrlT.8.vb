Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole registration in a fixed order: general input checks, then Demand Draft (DD)
    ''' details, then PayTM or QR verification, then the search-option and category gate, then the
    ''' test-mode look-up, and only then number generation and saving. Any failed check shows a
    ''' message and exits before a registration number exists.
    ''' </summary>
    Private Sub btnRNo_Click(sender As Object, e As EventArgs) Handles btnRNo.Click
        Dim inputs As String = checkinputs()
        ' checkinputs returns an empty string when every field passes; any other text is the
        ' message shown to the user, and processing stops.
        If inputs <> "" Then MsgBox(inputs) : Exit Sub
        ' The date box still holding its "ddMMyyyy" prompt counts as no date. A DD payment needs
        ' all three of instrument number, date and bank.
        If (optDD.Checked = True And (txtInsNo.Text = "" Or txtInsDate.Text = "ddMMyyyy" Or cmbBank.Text = "")) Then
            MsgBox("Check Instrument number / Date / Bank")
            Exit Sub
        End If

        If (optPayTM.Checked = True) Then
            ' The PayTM check reuses the registration ID box as the wallet transaction ID and the
            ' test-fee box as the order ID, so both must be filled before any lookup.
            If ((Not String.IsNullOrEmpty(txtRegID.Text.ToString())) And (Not String.IsNullOrEmpty(txtTF.Text.ToString()))) Then
                Dim PaytmMobNos As String
                Dim PaytmMobNos1 As String
                Dim PaytmMobNos2 As String
                Dim PaytmMobNos3 As String
                Dim WalletVal As String
                Dim SingleOrderId As String
                Dim WalletTxnID As String
                Dim PayTmStatus As String
                MobNos = ""
                ' Each of the four numbers (preferred, student, father, mother) is used only when
                ' its text is exactly 10 characters long; a 9-character entry or a leftover prompt
                ' becomes "NA".
                If (Len(txtPrefMob.Text.ToString()) = 10) Then
                    PaytmMobNos = txtPrefMob.Text.ToString()
                Else
                    PaytmMobNos = "NA"
                End If
                If (Len(txtSMN.Text.ToString()) = 10) Then
                    PaytmMobNos1 = txtSMN.Text.ToString()
                Else
                    PaytmMobNos1 = "NA"
                End If

                If (Len(txtFMob.Text.ToString()) = 10) Then
                    PaytmMobNos2 = txtFMob.Text.ToString()
                Else
                    PaytmMobNos2 = "NA"
                End If
                If (Len(txtMMob.Text.ToString()) = 10) Then
                    PaytmMobNos3 = txtMMob.Text.ToString()
                Else
                    PaytmMobNos3 = "NA"
                End If

                ' At least one of the four numbers must be usable; otherwise PayTM cannot be
                ' matched and the click ends here.
                If (PaytmMobNos = "NA" And PaytmMobNos1 = "NA" And PaytmMobNos2 = "NA" And PaytmMobNos3 = "NA") Then
                    MsgBox("You cannot use paytm as your mobile number is invalid")
                    Exit Sub
                End If
                WalletVal = PayTMWalid
                WalletTxnID = txtRegID.Text.ToString()
                SingleOrderId = txtTF.Text.ToString()
                ' Only the first column of the first returned row is read as the status. Nothing
                ' but the exact text "Success" passes; an empty result becomes "NA" and is
                ' rejected.
                Dim tbl As DataTable = CheckPayTMPayment(PaytmMobNos, PaytmMobNos1, PaytmMobNos2, PaytmMobNos3, txtInsNo.Text, WalletTxnID, SingleOrderId)
                If (tbl.Rows.Count > 0) Then
                    PayTmStatus = tbl.Rows(0)(0).ToString()
                Else
                    PayTmStatus = "NA"
                End If
                If (PayTmStatus <> "Success") Then
                    MsgBox("Invalid Mobile Number / Wallet Transaction ID / Order ID.")
                    Exit Sub
                End If
            Else
                MsgBox("Invalid RegID / Test Fee. Please contact solrenor_azure Team.")
                Exit Sub

            End If

        End If
        If (optQRCode.Checked = True) Then
            If ((Not String.IsNullOrEmpty(txtRegID.Text.ToString())) And (Not String.IsNullOrEmpty(txtTF.Text.ToString()))) Then
                Dim QRCodeMobNos As String
                Dim SingleOrderId As String
                Dim WalletTxnID As String
                Dim PayTmStatus As String
                MobNos = ""
                ' QR payments are matched on the preferred mobile number alone, with the same
                ' 10-character rule.
                If (Len(txtPrefMob.Text.ToString()) = 10) Then
                    QRCodeMobNos = txtPrefMob.Text.ToString()
                Else
                    QRCodeMobNos = "NA"
                End If
                If (QRCodeMobNos = "NA") Then
                    MsgBox("You cannot use QR Code as your preferred mobile number is invalid")
                    Exit Sub
                End If
                WalletTxnID = txtRegID.Text.ToString()
                SingleOrderId = txtTF.Text.ToString()
                Dim tbl1 As DataTable = CheckQRCodePayment(QRCodeMobNos, WalletTxnID, SingleOrderId)
                If (tbl1.Rows.Count > 0) Then
                    ' The status text is tested with Contains, and "Error" is checked before
                    ' "Success", so a message holding both is treated as an error. Any other text
                    ' becomes "Fail", no rows becomes "NA", and only "Success" lets registration
                    ' continue.
                    Dim DataChk As String = tbl1.Rows(0)(0).ToString()
                    If (DataChk.Contains("Error")) Then
                        MsgBox("Error occured due to QRCode payment. Please check your QRCode Payment status. " & tbl1.Rows(0)(0).ToString(), MsgBoxStyle.OkOnly, Nothing)
                        Exit Sub
                    ElseIf (DataChk.Contains("Success")) Then
                        PayTmStatus = "Success"
                    Else
                        PayTmStatus = "Fail"
                    End If

                Else
                    PayTmStatus = "NA"
                End If
                If (PayTmStatus = "Success") Then
                Else
                    MsgBox("Payment is yet realised. Contact Sovereign Team.")
                    Exit Sub
                End If
            Else
                MsgBox("Invalid RegID / Test Fee. Please Contact Sovereign Team.")
                Exit Sub

            End If

        End If

        ' Because And binds tighter than Or, the Mobile and eMail options qualify only with a
        ' non-empty temporary SID. The Fresh, RNo, ENo, SID and RID options qualify on their own.
        ' The outer parentheses then require a caste category for every option.
        If ((optFresh.Checked = True Or optRNo.Checked = True Or optENo.Checked = True Or optSID.Checked = True Or
                (optMobile.Checked = True Or optEMail.Checked = True) And txtTempSID.Text <> "" And Not String.IsNullOrEmpty(txtTempSID.Text.ToString()) Or optRID.Checked = True) And Not String.IsNullOrEmpty(cmbCategory.Text.ToString())) Then
            Dim INO As String = "false"
            ' The test mode is sent with the registration, so a failed look-up stops here, before
            ' the registration is saved.
            Dim CentreMode As String = TMode
            ' A preset TMode is used as it is. Otherwise the mode is looked up by test-centre
            ' code. A database error is rethrown by CheckTestCentre and shown here, so nothing is
            ' generated without a mode.
            If String.IsNullOrEmpty(CentreMode) Then
                Try
                    CentreMode = CheckTestCentre(txtTC.Text)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End If
            Dim DTgenRegNoAndInvoice As New DataTable()
            ' Column 0 of the first row carries any error text; on success columns 1 and 2 hold
            ' the registration and invoice numbers.
            DTgenRegNoAndInvoice = GenerateRegNoAndInvoice()

            If (DTgenRegNoAndInvoice.Rows.Count > 0) Then
                txtRegNo.Text = ""
                ' The payment controls are locked as soon as any row comes back, even when that
                ' row reports an error. This keeps the payment details from changing after a
                ' number has been requested.
                txtInsNo.Enabled = False
                txtInsDate.Enabled = False
                cmbBank.Enabled = False
                optCash.Enabled = False
                optQRCode.Enabled = False
                optPaymentLink.Enabled = False
                optPayTM.Enabled = False
                optNeft.Enabled = False
                optWallet.Enabled = False
                optDD.Enabled = False
                optCredit.Enabled = False
                optPayTM.Checked = False

                ' InStr returns a 1-based position and 0 when the text is absent, so > 0 means the
                ' result contains "Error". Printing and e-mailing are then disabled.
                If (InStr((DTgenRegNoAndInvoice.Rows(0)(0).ToString()), "Error") > 0) Then
                    MsgBox(DTgenRegNoAndInvoice.Rows(0)(0).ToString())
                    btnPrint.Enabled = False
                    btnEMail.Enabled = False
                Else
                    txtRegNo.Text = DTgenRegNoAndInvoice.Rows(0)(1).ToString.Trim()
                    txtInvoiceNo.Text = DTgenRegNoAndInvoice.Rows(0)(2).ToString.Trim()
                    btnPrint.Enabled = True
                    btnEMail.Enabled = True
                    DisableStatus()

                    Dim RegNr, TC, SC, SCID, TD, FN, MN, LN, DOB, GCN, Eco, R, AN, ASM, ASPIN, SCN, SchoolName, ASCT, ASSTT, ASCNT, INEW, PSM, CADDL1, CADDL2, CCJ, CSTT, CCNT, CPIN, AADL1, AADL2, ACT, ASTT, ACNT, APIN, ACAT, MYRC, AADNO, ENA, APD, AED, AMD, ACF, ATD, PM, AADH, JFR, CFD, DBYC, TF, CFA, CMS, tch, FSD, GEM, ANE, SID, SMSC, Rel, AYr

                    RegNr = txtRegNo.Text
                    TC = txtTC.Text
                    SC = txtSC.Text
                    SCID = txtSchID.Text
                    TD = txtTD.Text

                    ' The ddMMyyyy text is parsed exactly and re-emitted as yyyy-MM-dd for saving.
                    ' Text not in that form makes ParseExact throw.
                    Dim TDD As Date = DateTime.ParseExact(Trim(txtTD.Text), "ddMMyyyy", CultureInfo.InvariantCulture)
                    Dim TDDC As Date = Convert.ToDateTime(TDD)
                    TD = TDDC.ToString("yyyy-MM-dd")

                    FN = txtFN.Text
                    ' Unfilled boxes still hold their prompts. If the middle name is filled but
                    ' the last name is not, the middle name becomes the last name. If only the
                    ' first name is filled, it becomes the last name and the first name is
                    ' blanked. Otherwise the boxes are taken as typed.
                    MN = txtMN.Text.ToString.Replace("Middle Name", "")
                    If Not txtMN.Text.ToString = "Middle Name" And txtLN.Text.ToString = "Last Name" Then
                        LN = txtMN.Text.ToString
                        MN = ""
                    Else
                        If Not txtFN.Text.ToString = "First Name" And txtLN.Text.ToString = "Last Name" Then
                            LN = txtFN.Text.ToString
                            FN = ""
                        Else
                            LN = txtLN.Text.ToString
                        End If
                    End If

                    ' This only clears the text box; MN was already captured above.
                    If txtMN.Text.ToString = txtLN.Text.ToString Then
                        txtMN.Text = ""
                    End If
                    Dim DOB1 As Date = DateTime.ParseExact(Trim(txtDOB.Text), "ddMMyyyy", CultureInfo.InvariantCulture)
                    Dim DOBC As Date = Convert.ToDateTime(DOB1)
                    DOB = DOBC.ToString("yyyy-MM-dd")

                    GCN = cmbGender.Text
                    Eco = "Indian"

                    ' A student number box still showing "Mobile" means no separate number, so the
                    ' preferred mobile is used. The e-mail falls back the same way to the
                    ' preferred address, then to an empty string.
                    If txtSMN.Text.ToString = "Mobile" Then
                        R = txtPrefMob.Text
                    Else
                        R = txtSMN.Text
                    End If
                    If txtSEM.Text.ToString = "eMailID" Then
                        If Not txtPrefMail.Text = "Preferred eMailID" Then
                            AN = txtPrefMail.Text
                        Else
                            AN = ""
                        End If
                    Else
                        AN = txtSEM.Text
                    End If

                    ASM = ""
                    ASPIN = txtSchPIN.Text.Replace("Pin to search", "")
                    ' With the search prompt still in place, the school name comes from
                    ' global1.SchName.
                    If txtSchName.Text.Contains("School name to search") Then
                        SCN = global1.SchName
                        SchoolName = global1.SchName
                    Else
                        SCN = txtSchName.Text
                        SchoolName = txtSchName.Text
                    End If
                    ASCT = txtSchCity.Text.Replace("City to search", "")
                    ASSTT = cmbstate.Text
                    ASCNT = "India"
                    INEW = ""
                    PSM = txtPrg.Text
                    CADDL1 = txtAddL1.Text
                    CADDL2 = txtAddL2.Text
                    CCJ = txtCity.Text
                    ' The state text is cut at "::" and the part before it is stored. Without
                    ' "::", IndexOf gives -1 and Substring throws.
                    CSTT = cmbstate.Text.Substring(0, cmbstate.Text.IndexOf("::"))
                    CCNT = "India"
                    CPIN = txtPIN.Text
                    AADL1 = txtAddL1.Text
                    AADL2 = txtAddL2.Text
                    ACT = txtCity.Text
                    ASTT = cmbstate.Text.Substring(0, cmbstate.Text.IndexOf("::"))
                    ACNT = "India"
                    APIN = txtPIN.Text
                    ACAT = cmbCategory.Text
                    MYRC = "Registration-Offline"
                    AADNO = ""
                    ENA = ""
                    ' The parents' fields have their prompts stripped, so an untouched box is
                    ' saved as an empty string.
                    APD = txtFFN.Text.ToString.Replace("First Name", "")
                    AED = txtFMob.Text.ToString.Replace("Mobile", "")
                    AMD = txtFEM.Text.ToString.Replace("eMailID", "")
                    ACF = ""
                    ATD = txtMFN.Text.ToString.Replace("First Name", "")
                    PM = txtMMob.Text.ToString.Replace("Mobile", "")
                    AADH = txtMEM.Text.ToString.Replace("eMailID", "")
                    JFR = ""
                    ' CurrentDate, when set, overrides the clock for both date fields; otherwise
                    ' the local time is used as yyyy-MM-dd HH:mm.
                    If CurrentDate <> "" Then
                        CFD = CurrentDate
                    Else
                        CFD = Now.ToString("yyyy-MM-dd HH:mm")
                    End If

                    ' The tests run in order, and "13" is checked first, so "13" maps to "Class 12
                    ' Pass". Any class without 10–13 in its text is prefixed with "Class", so "9"
                    ' gives "Class 9".
                    If txtCls.Text.ToString.Contains("13") Then
                        DBYC = "Class 12 Pass"
                    Else
                        If txtCls.Text.ToString.Contains("12") Then
                            DBYC = "Class 12"
                        ElseIf txtCls.Text.ToString.Contains("11") Then
                            DBYC = "Class 11"
                        ElseIf txtCls.Text.ToString.Contains("10") Then
                            DBYC = "Class 10"
                        Else
                            DBYC = "Class " & txtCls.Text.ToString
                        End If

                    End If
                    TF = txtTF.Text
                    CFA = "Cash"
                    If CurrentDate <> "" Then
                        CMS = CurrentDate
                    Else
                        CMS = Now.ToString("yyyy-MM-dd HH:mm")
                    End If
                    tch = CentreMode
                    FSD = ""
                    ' Only the ENo search option marks the record "Enrolled"; every other path
                    ' saves it as "Registered".
                    If optENo.Checked = True Then
                        GEM = "Enrolled"
                    Else
                        GEM = "Registered"
                    End If
                    ANE = ""
                    SID = txtSID.Text
                    SMSC = ""
                    Rel = ""
                    AYr = AY
                    If Not String.IsNullOrEmpty(txtRegNo.Text.ToString()) Then
                        ' Numbers starting with "3000" set the INO flag to "true". Substring(0, 4)
                        ' needs at least four characters in the number.
                        If RegNr.ToString.Substring(0, 4) = "3000" Then
                            INO = "true"
                        Else
                            INO = "false"
                        End If
                        ' All values are passed by position, so their order must match
                        ' Registration's parameter list exactly.
                        Registration(INO, RegNr, TC, SC, SCID, TD, FN, MN, LN, DOB, GCN, Eco, R, AN, ASM, ASPIN, SCN, SchoolName, ASCT, ASSTT, ASCNT, INEW, PSM, CADDL1, CADDL2, CCJ, CSTT, CCNT, CPIN, AADL1, AADL2, ACT, ASTT, ACNT, APIN, ACAT, MYRC, AADNO, ENA, APD, AED, AMD, ACF, PM, ATD, AADH, JFR, CFD, DBYC, TF, CFA, CMS, tch, FSD, GEM, ANE, SID, SMSC, Rel, "Sovereign - Registration", AYr)
                    End If
                End If

            End If
            ' The button is disabled whenever the option and category gate passed, whatever the
            ' generation result, so each form allows one attempt.
            btnRNo.Enabled = False
        Else
            ' When a category is chosen but no search option qualifies, no message is shown.
            If String.IsNullOrEmpty(cmbCategory.Text.ToString()) Then
                MsgBox("Select the Caste Category")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the stored procedure sp_Check_OnlineTestcentre with the centre code and returns the
    ''' first column of its first row, or an empty string when no row matches. It replaces the
    ''' shared sqlCon and cmd fields on each call. Finally closes and disposes both, even when the
    ''' rethrown error reaches the caller.
    ''' </summary>
    Private Function CheckTestCentre(ByVal TCC) As String
        Dim dr As SqlDataReader
        Dim TCM As String = ""
        Dim dt As New DataTable

        sqlCon = New SqlConnection(Conn)
        cmd = New SqlCommand("sp_Check_OnlineTestcentre", sqlCon)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@TCC", TCC)
        Try
            sqlCon.Open()
            dr = cmd.ExecuteReader()
            dt.Load(dr)
            If dt.Rows.Count > 0 Then
                TCM = dt.Rows(0)(0).ToString()
            End If

        Catch
            Throw
        Finally
            sqlCon.Close()
            sqlCon.Dispose()
            cmd.Dispose()
        End Try
        Return TCM

    End Function

    ''' <summary>
    ''' Encrypts with the fixed key text passed to EncryptFunctionDetail.
    ''' </summary>
    Public Function EncryptRegwithkey(ByVal strText) As String
        Return EncryptFunctionDetail(strText, "ENCRYPTION_KEY")
    End Function

    ''' <summary>
    ''' Uses DES with the provider's defaults (CBC mode, PKCS7 padding) and a fixed 8-byte IV,
    ''' returning the cipher bytes as Base64. For example, a 10-byte input pads to 16 bytes, which
    ''' gives 24 Base64 characters.
    ''' </summary>
    Public Function EncryptFunctionDetail(ByVal strText, ByVal strEncrKey) As String
        Dim byKey() As Byte = {}
        Dim IV() As Byte = {&H12, &H34, &H56, &H78, &H90, &HAB, &HCD, &HEF}
        Dim inputByteArray() As Byte
        Try

            ' The key is the UTF-8 bytes of the key text's first 8 characters. Text shorter than
            ' that, or a key of the wrong byte length, throws; the empty Catch then leaves the
            ' result as Nothing.
            byKey = System.Text.Encoding.UTF8.GetBytes(strEncrKey.Substring(0, 8))
            Dim des As New DESCryptoServiceProvider()
            inputByteArray = Encoding.UTF8.GetBytes(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            ' FlushFinalBlock writes the last padded block; without it, ms would be missing the
            ' final 8 bytes of cipher text.
            cs.FlushFinalBlock()
            EncryptFunctionDetail = Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception

        End Try
    End Function
End Class
