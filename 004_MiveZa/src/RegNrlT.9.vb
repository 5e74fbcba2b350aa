' Registration form logic that validates a student's entries and turns the chosen payment option
' and fee details into stored procedure parameters to get a registration number and invoice. It
' then records the hall ticket and starts an external hall ticket program. Database results come
' back as DataTables, and a failure shows up as a first cell whose text contains "Error", which
' callers check before going on. checkinputs fills the shared v_dob value, and the wallet handler
' fills wallmode, walid and balamt and may overwrite the fee box that later becomes @TestFee.
Imports System.IO
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Imaging
Imports System.Globalization

Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Services
Imports System.Xml.Serialization


Partial Public Class RegNrlT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the nine SR_P5 parameters from the form and returns the table from enrcheckRA
    ''' unchanged. On either early exit (QR code payment not confirmed, or no payment option chosen)
    ''' it shows a message and returns Nothing instead of a table.
    ''' </summary>
    Private Function GenerateRegNoAndInvoice() As DataTable

        ' Only a first cell containing "Error" blocks generation; an empty result table from
        ' CheckQRCodePayment lets it go ahead.
        If optQRCode.Checked Then
            Dim CheckPayment As DataTable = CheckQRCodePayment(txtPrefMob.Text.ToString, txtRegID.Text.ToString, txtTF.Text.ToString)
            If CheckPayment.Rows.Count > 0 Then
                If CheckPayment.Rows(0)(0).ToString.Contains("Error") Then
                    MsgBox("Please make payment through QRCode then proceed to generate Registration number.")
                    Exit Function
                End If
            End If
        End If

        ' param(8) declares indices 0 to 8 in VB, which gives the nine parameters filled below.
        Dim param(8) As SqlParameter
        param(0) = New SqlParameter("@Regid", SqlDbType.NVarChar, 20)
        param(0).Direction = ParameterDirection.Input
        ' An empty registration id is sent as database null rather than as an empty string.
        If Not txtRegID.Text = "" Then
            param(0).Value = txtRegID.Text
        Else
            param(0).Value = DBNull.Value
        End If

        param(1) = New SqlParameter("@regcentre", SqlDbType.NVarChar, 20)
        param(1).Direction = ParameterDirection.Input
        ' The registration centre comes from DEFAULTRCCODE, not from any field on the form.
        param(1).Value = DEFAULTRCCODE

        param(2) = New SqlParameter("@paymentmethod", SqlDbType.NVarChar, 20)
        ' The options are tested in the order below and the first checked one wins. For example,
        ' with DD selected @paymentmethod receives the text "11". optPaymentLink and optCredit
        ' have no branch here, so with only one of them checked the code falls into the message
        ' and exit.
        param(2).Direction = ParameterDirection.Input
        'Cash -8,PayTM -9,NEFT -7,Wallet -10,DD-11,CC-12,QRCode-13
        If optCash.Checked Then
            param(2).Value = "8"
        ElseIf optPayTM.Checked Then
            param(2).Value = "9"
        ElseIf optNeft.Checked Then
            param(2).Value = "7"
        ElseIf optWallet.Checked Then
            param(2).Value = "10"
        ElseIf optDD.Checked Then
            param(2).Value = "11"
        ElseIf optCC.Checked Then
            param(2).Value = "12"
        ElseIf optQRCode.Checked Then
            param(2).Value = "13"
        Else
            MsgBox("Please select any one Payment option")
            Exit Function
        End If
        'feehead info
        param(3) = New SqlParameter("@TestFee", SqlDbType.NVarChar, 20)
        param(3).Direction = ParameterDirection.Input
        ' The fee is sent as the raw text of txtTF, which the wallet handler may have replaced
        ' with the fee returned for the wallet.
        param(3).Value = txtTF.Text
        'paymentInfo
        param(4) = New SqlParameter("@Insdated", SqlDbType.NVarChar, 20)
        param(4).Direction = ParameterDirection.Input
        Dim InstrumentDate As Date
        ' VB's And does not short-circuit, so TryParseExact runs even for empty or placeholder
        ' text, but it fails on both and they end up as null.
        If Not txtInsDate.Text = "" And Not txtInsDate.Text = "ddMMyyyy" And Date.TryParseExact(Trim(txtInsDate.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, InstrumentDate) Then

            ' Text that is not a real ddMMyyyy date is sent as null, as checkinputs checks it
            ' only when DD is selected. A valid value is sent as yyyy-MM-dd text.
            Dim VarInstrumentDate1 = Convert.ToDateTime(InstrumentDate)
            Dim VarInstrumentDate As String = VarInstrumentDate1.ToString("yyyy-MM-dd")
            param(4).Value = VarInstrumentDate
        Else
            param(4).Value = DBNull.Value
        End If

        param(5) = New SqlParameter("@Bank", SqlDbType.NVarChar, 20)
        ' Direction is set only when a value exists; SqlParameter defaults to Input, so the null
        ' branch is still sent as an input.
        If Not cmbBank.Text = "" Then
            param(5).Direction = ParameterDirection.Input
            param(5).Value = cmbBank.Text
        Else
            param(5).Value = DBNull.Value
        End If
        param(6) = New SqlParameter("@InsNo", SqlDbType.NVarChar, 20)
        If Not txtInsNo.Text = "" Then
            param(6).Direction = ParameterDirection.Input
            param(6).Value = txtInsNo.Text
        Else
            param(6).Value = DBNull.Value
        End If
        param(7) = New SqlParameter("@Regby", SqlDbType.NVarChar, 20)
        If Not txtRegby.Text = "" Then
            param(7).Direction = ParameterDirection.Input
            param(7).Value = txtRegby.Text
        Else
            param(7).Value = DBNull.Value
        End If

        ' Category allows 100 characters, while every other parameter here allows 20.
        param(8) = New SqlParameter("@CastCategory", SqlDbType.NVarChar, 100)
        If cmbCategory.Text.ToString() <> "" Then
            param(8).Direction = ParameterDirection.Input
            param(8).Value = cmbCategory.Text.ToString()
        Else
            param(8).Value = DBNull.Value
        End If

        Dim ds As New DataTable
        ds = enrcheckRA("SR_P5", param)
        Return ds
    End Function

    ''' <summary>
    ''' Runs sp_checkeligibilityN for the current schedule, class and academic year and returns the
    ''' first cell of the first row as text. An exception becomes a one-row table whose text is
    ''' "Error " followed by the exception details.
    ''' </summary>
    Private Function eligibilitycheck() As String
        Dim dt As New DataTable
        Dim param(2) As SqlParameter
        Dim sda As SqlDataAdapter
        Dim comm As SqlCommand
        comm = New SqlCommand("sp_checkeligibilityN")
        comm.CommandType = CommandType.StoredProcedure
        comm.Parameters.Clear()

        param(0) = New SqlParameter("@schid", SqlDbType.BigInt)
        param(0).Direction = ParameterDirection.Input
        param(0).Value = v_scheduleid
        comm.Parameters.Add(param(0))

        param(1) = New SqlParameter("@class", SqlDbType.Int)
        param(1).Direction = ParameterDirection.Input
        ' Val returns 0 for blank or non-numeric text, so a missing class is sent as 0.
        param(1).Value = Val(txtCls.Text)
        comm.Parameters.Add(param(1))

        param(2) = New SqlParameter("@ay", SqlDbType.Int)
        param(2).Direction = ParameterDirection.Input
        ' The year is the first four characters of finday() text, passed to an Int parameter that
        ' ADO.NET converts when sending.
        param(2).Value = finday().ToString().Substring(0, 4)
        comm.Parameters.Add(param(2))

        sda = New SqlDataAdapter(comm)
        ' The connection is attached after the adapter is built, and it is closed after Fill
        ' whether Fill succeeds or is caught.
        comm.Connection = OpenConnection4()
        Try
            sda.Fill(dt)
        Catch ex As Exception
            ' The error table gets a single string column named desc so that the Rows(0)(0) read
            ' below still finds text.
            dt.Columns.Add("desc", System.Type.GetType("System.String"))
            dt.Rows.Add("Error " & ex.ToString)
        End Try
        Call CloseConnection(comm.Connection)
        Return dt.Rows(0)(0).ToString

    End Function


    ''' <summary>
    ''' Sends the registration number, invoice number, class, findfy() year and registration id to
    ''' SR_P6 through enrcheck4A and returns its table for btnPrint_Click to inspect.
    ''' </summary>
    Private Function SaveAndPrintHallticket() As DataTable

        Dim parama(4) As SqlParameter
        parama(0) = New SqlParameter("@rno", SqlDbType.NVarChar, 22)
        parama(0).Direction = ParameterDirection.Input
        parama(0).Value = txtRegNo.Text.ToString
        parama(1) = New SqlParameter("@invoiceno", SqlDbType.NVarChar, 20)
        parama(1).Direction = ParameterDirection.Input
        parama(1).Value = txtInvoiceNo.Text.ToString
        parama(2) = New SqlParameter("@CurrentClass", SqlDbType.NVarChar, 20)
        parama(2).Direction = ParameterDirection.Input
        parama(2).Value = txtCls.Text.ToString
        parama(3) = New SqlParameter("@CYear", SqlDbType.NVarChar, 20)
        parama(3).Direction = ParameterDirection.Input
        parama(3).Value = findfy()
        parama(4) = New SqlParameter("@RegID", SqlDbType.NVarChar, 20)
        parama(4).Direction = ParameterDirection.Input
        parama(4).Value = txtRegID.Text.ToString
        Dim ds As DataTable = New DataTable
        ds = enrcheck4A("SR_P6", parama)
        SaveAndPrintHallticket = ds

    End Function
    ''' <summary>
    ''' A non-empty registration number must be 19 or 20 characters long, or the click stops before
    ''' any database call; an empty one passes. The SR_P6 result must then have a row free of
    ''' "Error" before the hall ticket module is started.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim rno As String
        If Not txtRegNo.Text = "" Then
            If txtRegNo.Text.ToString.Length <> 19 And txtRegNo.Text.ToString.Length <> 20 Then
                MsgBox("Error in creating regno.")
                Exit Sub
            Else
                rno = txtRegNo.Text.ToString
            End If
        Else
            rno = ""
        End If
        ' SR_P6 runs before the library check below, so the hall ticket record is saved even if
        ' the external module later cannot be started.
        Dim rcountData As DataTable = SaveAndPrintHallticket()
        If rcountData.Rows.Count > 0 Then 'Modified here on 31 Aug 2017 - Added this check
            If InStr(rcountData.Rows(0)(0).ToString, "Error") > 0 Then 'Modified here on 31 Aug 2017 - Added this check
                MsgBox(rcountData.Rows(0)(0).ToString)

                Exit Sub
            End If
        Else
            MsgBox("Error in generation Hallticket")
            Exit Sub
        End If

        Try
            ' reldate from hallticketWithSignDLL must equal HTRELDATE before anything is launched.
            ' The outer Try catches exceptions raised while reading that value from the library.
            If hallticketWithSignDLL.Class1.reldate = HTRELDATE Then
                Try
                    ' The program is expected at
                    ' StartupPath\hallticketModule\SovHallTicketNew.exe. Process.Start does not
                    ' wait, so this handler returns while the program keeps running.
                    If System.IO.File.Exists(IO.Path.Combine(Application.StartupPath, "hallticketModule", "SovHallTicketNew.exe")) Then
                        Dim app As Integer
                        ' app is set to Yes directly, so no question is shown and the start
                        ' follows whenever the file is found.
                        app = MsgBoxResult.Yes
                        If app = MsgBoxResult.Yes Then
                            System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "hallticketModule", "SovHallTicketNew.exe"))
                        End If
                    Else
                        MsgBox("Can not find HallTicket Module.")
                    End If
                Catch ex As Exception
                    MsgBox("Error in Accessing HallTicket Module.")
                End Try
            Else
                MsgBox("Invalid Hallticket DLL")
            End If
        Catch ex As Exception
            MsgBox("Support file error open a ticket in solrenor_azure with code HT-1, screenshot and description of issue  " + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Returns an empty string when every check passes, or the first failing message otherwise.
    ''' Each GoTo 101 jumps straight to the return, skipping later checks. v_dob is cleared first so
    ''' that a failed call does not leave an earlier date behind.
    ''' </summary>
    Private Function checkinputs() As String
        Dim createreg As String = ""
        v_dob = ""
        '********Begin validations ***************
        If txtDOB.Text <> "ddMMyyyy" Then
            Try
                ' ParseExact with the invariant culture accepts only eight characters in day,
                ' month, four-digit year order. On success, v_dob holds the date as yyyy-MM-dd
                ' text.
                Dim birthDate As Date = Date.ParseExact(Trim(txtDOB.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim varbirthDate1 = Convert.ToDateTime(birthDate)
                Dim varbirthdate As String = varbirthDate1.ToString("yyyy-MM-dd")
                v_dob = varbirthdate
            Catch ex As Exception
                createreg = "Invalid Date of birth"
                GoTo 101
            End Try
        Else
            createreg = "Please enter date of birth."
            GoTo 101
        End If
        ' In this ElseIf chain only the first failing check among gender, school, fee and the
        ' three first names is reported. The Else branch with the payment and contact checks runs
        ' only when all of them pass.
        If cmbGender.Text = "" Then
            createreg = "Error Gender not selected."
            cmbGender.Focus()
        ElseIf txtSchID.Text = "School ID" Or txtSchID.Text = "" Then
            createreg = "Error School details not entered."

        ElseIf txtTF.Text = "" Then
            createreg = "Error in finding txtTF."
        ElseIf Trim(txtFN.Text) = "" Or Not IsValidalphabet(Trim(txtFN.Text)) Then
            createreg = "Error invalid Student First name"
        ElseIf Trim(txtFFN.Text) = "" Or Not IsValidalphabet(Trim(txtFFN.Text)) Then
            createreg = "Error invalid Father First name"
        ElseIf Trim(txtMFN.Text) = "" Or Not IsValidalphabet(Trim(txtMFN.Text)) Then
            createreg = "Error invalid Mother First name"

        Else
            ' Instrument number, date and bank are required only for DD. The parsed date is
            ' discarded here, and GenerateRegNoAndInvoice parses it again when building @Insdated.
            If optDD.Checked = True Then
                If Trim(txtInsNo.Text) = "" Then
                    createreg = "Error instrument number can not be empty."
                    GoTo 101
                End If
                Try
                    Dim InstrumentDate As Date = Date.ParseExact(Trim(txtInsDate.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)
                    Dim VarInstrumentDate1 = Convert.ToDateTime(InstrumentDate)
                    Dim VarInstrumentDate As String = VarInstrumentDate1.ToString("yyyy-MM-dd")

                Catch ex As Exception
                    createreg = "Error in instrument date"
                    GoTo 101
                End Try
                If cmbBank.Text = "" Then
                    createreg = "Error select the name of bank"
                    GoTo 101
                End If
            End If
            ' Email addresses are optional: blank or placeholder text is skipped, and any other
            ' text must pass IsValidEmail1.
            If txtSEM.Text <> "" And txtSEM.Text <> "eMailID" Then
                If Not IsValidEmail1(txtSEM.Text) Then
                    createreg = "Error invalid Student mailid"
                    GoTo 101
                End If
            End If
            If txtFEM.Text <> "" And txtFEM.Text <> "eMailID" Then
                If Not IsValidEmail1(txtFEM.Text) Then
                    createreg = "Error invalid Father Mailid"
                    GoTo 101
                End If
            End If
            If txtMEM.Text <> "" And txtMEM.Text <> "eMailID" Then
                If Not IsValidEmail1(txtMEM.Text) Then
                    createreg = "Error invalid Mother Mailid"
                    GoTo 101
                End If
            End If

            ' The preferred mobile is the only required number; after trimming it must be numeric
            ' and exactly 10 characters long.
            If txtPrefMob.Text <> "" And txtPrefMob.Text <> "Preferred Mobile" Then
                If Not IsNumeric(Trim(txtPrefMob.Text)) Or Not Trim(txtPrefMob.Text).Length = 10 Then
                    createreg = "Error invalid Preferred Mobile"
                    GoTo 101
                End If
            Else
                createreg = "Error preferred mobile number for communication not entered."
                GoTo 101
            End If
            ' The student, father and mother numbers are optional but follow the same numeric,
            ' 10-character rule when filled in.
            If txtSMN.Text <> "" And txtSMN.Text <> "Mobile" Then
                If Not IsNumeric(Trim(txtSMN.Text)) Or Not Trim(txtSMN.Text).Length = 10 Then
                    createreg = "Error invalid Student Mobile"
                    GoTo 101
                End If
            End If

            If txtFMob.Text <> "" And txtFMob.Text <> "Mobile" Then
                If Not IsNumeric(Trim(txtFMob.Text)) Or Not Trim(txtFMob.Text).Length = 10 Then
                    createreg = "Error invalid Father Mobile"
                    GoTo 101
                End If
            End If
            If txtMMob.Text <> "" And txtMMob.Text <> "Mobile" Then
                If Not IsNumeric(Trim(txtMMob.Text)) Or Not Trim(txtMMob.Text).Length = 10 Then
                    ' This is the last check, so without a GoTo it still reaches the return with
                    ' this message.
                    createreg = "Error invalid Mother Mobile"
                End If
            End If
        End If
        '********* ENd
101:
        Return createreg
    End Function

    ''' <summary>
    ''' Reprint mode renames the Go button and disables print and email. Unchecking restores only
    ''' the label and leaves both buttons disabled.
    ''' </summary>
    Private Sub optReprint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optReprint.CheckedChanged

        If optReprint.Checked = True Then
            btnGo.Text = "Reprint"
            btnPrint.Enabled = False
            btnEMail.Enabled = False
        Else
            btnGo.Text = "Go"

        End If

    End Sub

    ''' <summary>
    ''' Clears the ddMMyyyy placeholder so that typing starts in an empty box; LostFocus puts it
    ''' back if nothing was typed.
    ''' </summary>
    Private Sub txtBD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBD.GotFocus
        If txtBD.Text = "ddMMyyyy" Then
            txtBD.Text = ""
        End If
    End Sub

    Private Sub txtBD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBD.LostFocus
        If txtBD.Text = "" Then
            txtBD.Text = "ddMMyyyy"
        End If

        ' The collected date must parse as ddMMyyyy and be earlier than today; when back-dating is
        ' ticked it must also be within the last 7 days. For example, with back-dating ticked, 3
        ' days ago is accepted, 8 days ago is rejected and today is rejected. Failures only show a
        ' message and leave the text in place.
        If txtBD.Text <> "ddMMyyyy" Then
            Try
                Dim backDate As Date = Date.ParseExact(Trim(txtBD.Text), "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim varbirthDate1 = Convert.ToDateTime(backDate)
                Dim varbirthdate As String = varbirthDate1.ToString("yyyy-MM-dd")
                If chkBD.Checked = True Then
                    If backDate >= Today.AddDays(-7) Then

                    Else
                        MsgBox("Backdated allowed only for last 7 days")
                        Exit Sub
                    End If
                End If
                If backDate >= Today Then
                    MsgBox("Collected date is Invalid")
                    Exit Sub
                End If


            Catch ex As Exception
                MsgBox("Error in collected date")
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Choosing the wallet asks for a wallet id, looks up its balance and fee, and keeps the option
    ''' checked only if the balance covers the fee. Otherwise it unchecks the option, and wallmode
    ''' becomes "E" for a failed lookup.
    ''' </summary>
    Private Sub optWallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWallet.Click
        If optWallet.Checked Then
            ' The other payment options and instrument fields are locked and cleared while the
            ' wallet lookup runs.
            optCash.Enabled = False
            optQRCode.Enabled = False
            optPaymentLink.Enabled = False
            optPayTM.Enabled = False
            optNeft.Enabled = False
            optDD.Enabled = False
            optCredit.Enabled = False
            txtInsNo.Enabled = False
            txtInsDate.Enabled = False
            cmbBank.Enabled = False
            wallmode = ""
            txtInsNo.Text = ""
            txtInsDate.Text = "ddMMyyyy"
            cmbBank.Text = ""
            ' With no fee entered, the wallet option is unchecked without asking for an id.
            If Not Trim(txtTF.Text.ToString) = "" Then
                Dim wallno As String = InputBox("Please enter the wallet id", "Wallet code")
                If Not Trim(wallno) = "" Then
                    walid = Trim(wallno)
                    ' getwallet receives the id, the fee and today's date as yyyy-MM-dd. Column 0
                    ' is read as the balance, column 2 as a replacement fee and column 3 as the
                    ' wallet mode.
                    Dim dt As DataTable = getwallet(wallno, txtTF.Text, Convert.ToDateTime(Today).ToString("yyyy-MM-dd"))
                    If dt.Rows.Count > 0 Then
                        If InStr(dt.Rows(0)(0).ToString, "Error") = 0 Then
                            txtInsNo.Text = walid
                            wallmode = dt.Rows(0)(3).ToString
                            balamt = Val(dt.Rows(0)(0).ToString)
                            Dim wallstatus As String = dt.Rows(0)(1).ToString
                            ' A positive column 2 value replaces the fee box, so the balance check
                            ' below and @TestFee later both use the wallet's fee.
                            If Val(dt.Rows(0)(2).ToString) > 0 Then
                                txtTF.Text = dt.Rows(0)(2)
                            End If
                            ' For example, a balance of 500 with a fee of 300 leaves balamt at 200
                            ' and keeps the wallet checked. A fee of 600 sets wallmode to "E" and
                            ' unchecks it.
                            If (balamt - Val(txtTF.Text)) >= 0 Then
                                balamt = balamt - Val(txtTF.Text)
                            Else
                                wallmode = "E"
                                MsgBox("Wallet is has no enough funds")
                                optWallet.Checked = False
                            End If
                        Else
                            wallmode = "E"
                            MsgBox(dt.Rows(0)(0).ToString)
                            optWallet.Checked = False
                        End If
                    Else
                        wallmode = "E"
                        MsgBox("Error in finding Wallet.")
                        optWallet.Checked = False
                    End If
                Else
                    wallmode = "E"
                    optWallet.Checked = False
                End If
            Else
                wallmode = ""
                optWallet.Checked = False
            End If
            ' When the wallet ends up unchecked, this re-enables cash, QR code, payment link, DD
            ' and the instrument fields only; PayTM, NEFT and optCredit stay disabled.
            If Not optWallet.Checked Then
                optCash.Enabled = True
                optQRCode.Enabled = True
                optPaymentLink.Enabled = True
                optDD.Enabled = True
                txtInsNo.Enabled = True
                txtInsDate.Enabled = True
                cmbBank.Enabled = True
            End If
        Else
            ' This branch runs when the click leaves the wallet unchecked; it unlocks the same
            ' options as above and sets the wallet back to checked.
            optCash.Enabled = True
            optQRCode.Enabled = True
            optPaymentLink.Enabled = True
            optDD.Enabled = True
            wallmode = ""
            optWallet.Checked = True
            txtInsNo.Enabled = True
            txtInsDate.Enabled = True
            cmbBank.Enabled = True
        End If

    End Sub

End Class
