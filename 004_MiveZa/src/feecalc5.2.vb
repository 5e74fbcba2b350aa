' Handles end-of-edit on the dgschol1 payment grid: editing column 5 re-totals every row's
' collected amount, editing column 6 (the payment mode) blanks the row's payment cells and then
' fills, verifies or hands them off by mode, and editing column 7 validates and normalises an
' instrument date. NEFT and Online modes compute the row's amount and a Book/Edfora/fee category
' and embed an NEFT form in Eform1's left panel. Wallet mode looks the wallet up through a stored
' procedure and embeds a showwallet form the same way. PG and PaymentGateway modes query stored
' procedures over OpenConnection4 and either toggle Button2 or copy confirmed payment details into
' the row. Values for the embedded forms are published through Public Shared fields, and each is
' set before its form is shown.
Imports System.Data.SqlClient
Partial Public Class feecalc5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the gateway name from the PaymentGateway lookup, with a "Payment gateway: " prefix
    ''' only on the Already Used and Not Available paths.
    ''' </summary>
    Friend WithEvents lblPaymentGateway As System.Windows.Forms.Label

    ''' <summary>
    ''' NEFT values written in NEFT mode just before the NEFT form is embedded: neft_type is Book,
    ''' Edfora or fee and neft_amt is the row's column 1 amount. Online mode writes neft_type and
    ''' neft_amt too. Being Shared, each holds one value for the whole application rather than one
    ''' per form.
    ''' </summary>
    Public Shared neft_type As String
    Public Shared neft_amt As Integer
    Public Shared neft_slno As Integer
    ''' <summary>
    ''' Row index of the cell just edited, refreshed on every edit and copied into REPORTNUMBER
    ''' before the wallet form is shown.
    ''' </summary>
    Public Shared rowval As Integer
    Public Shared neft_date As DateTime
    ''' <summary>
    ''' Wallet id typed in Wallet mode; emptied at the start of every edit.
    ''' </summary>
    Public Shared wcode As String
    ''' <summary>
    ''' Gateway name from an Available confirmation lookup; cleared at the start of every edit and
    ''' on every failed lookup.
    ''' </summary>
    Public Shared PaymentGatewayName As String
    ''' <summary>
    ''' Inputs to the PG status check: the row amount, a company derived from column 4 text, and
    ''' Upfront Payment or eNACH depending on the row's date.
    ''' </summary>
    Public Shared Amount As Long
    Public Shared Company As String
    Public Shared PaymentType As String
    ''' <summary>
    ''' Online-mode counterparts of the NEFT values, reset before the NEFT form is embedded in
    ''' Online mode.
    ''' </summary>
    Public Shared Online_Amt As Integer
    Public Shared Online_slno As Integer
    Public Shared Online_date As DateTime
    ''' <summary>
    ''' Dispatches on the edited column index; edits to any other column do nothing beyond the
    ''' resets at the top. Exit Sub and Exit Select inside the branches skip every remaining step,
    ''' so cells blanked earlier in the branch stay blank.
    ''' </summary>
    Private Sub dgschol1_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgschol1.CellEndEdit
        ' Double so fractional amounts such as 2500.5 survive the sum.
        Dim totalCollected As Double
        Dim i As Integer
        Dim colidx As Integer
        ' Clears values from the previous edit so a stale wallet id, order id or gateway name
        ' cannot carry into this row.
        wcode = ""
        OrderID = ""
        OrderId_Or_PaymentConfirmationNo = ""
        PaymentGatewayName = ""
        colidx = dgschol1.CurrentCell.ColumnIndex
        rowval = dgschol1.CurrentCell.RowIndex
        ' Re-enabled when the payment mode changes. Only a gateway-check error in the PG branch
        ' disables it again.
        If colidx = 6 Then Button2.Enabled = True
        Select Case colidx
            Case 5
                totalCollected = 0
                ' Sums column 5 over all rows. Val reads the leading number and gives 0 for
                ' non-numeric text, so rows holding 1500, an empty cell and 2500.5 total 4000.5.
                For i = 0 To dgschol1.RowCount - 1
                    ' Cells that are Nothing or empty are skipped rather than converted.
                    If dgschol1(5, i).Value <> Nothing Then

                        If dgschol1(5, i).Value.ToString <> "" Then

                            totalCollected = totalCollected + Val(dgschol1(5, i).Value.ToString)
                        End If
                    End If

                Next
                lstat3.Text = "Total amount collected " & totalCollected.ToString
            Case 6
                ' Any change of payment mode first blanks the amount, date and number cells and
                ' the order id and gateway name cells (17 and 18), so values from the previous
                ' mode do not survive.
                dgschol1(5, rowval).Value = ""
                dgschol1(7, rowval).Value = ""
                dgschol1(8, rowval).Value = ""
                dgschol1(17, rowval).Value = ""
                dgschol1(18, rowval).Value = ""
                If dgschol1(6, rowval).Value = "NEFT" Then
                    ' The grid is disabled while the embedded NEFT form is open; this handler does
                    ' not turn it back on.
                    dgschol1.Enabled = False
                    neft_payment_found = 0
                    dgschol1(5, rowval).Value = ""
                    dgschol1(7, rowval).Value = ""
                    dgschol1(8, rowval).Value = ""
                    dgschol1(9, rowval).Value = ""
                    dg = dgschol1
                    neft_type = ""
                    neft_amt = 0
                    neft_slno = 0
                    ' Today has no time part, so neft_date is midnight of the current day.
                    neft_date = Convert.ToDateTime(Today)
                    ' neft_amt is Integer, so the Double from Val is rounded on assignment, with
                    ' halves going to the even number: 2500.5 becomes 2500.
                    neft_amt = Val(UCase(Microsoft.VisualBasic.Trim(dgschol1(1, rowval).Value.ToString)))
                    ' Category comes from column 4 text, compared in upper case. BOOKS or MEGA is
                    ' tested first, so text containing both MEGA and EDFORA counts as Book.
                    If InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "BOOKS") > 0 Or InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "MEGA") > 0 Then
                        neft_type = "Book"
                    Else
                        If InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "EDFORA") > 0 Then
                            neft_type = "Edfora"
                        Else
                            neft_type = "fee"
                        End If
                    End If
                    clearpanel21()
                    Dim f21 As New NEFT
                    ' TopLevel must be False before the form is added to a control collection,
                    ' because WinForms throws when a top-level form is added as a child control.
                    f21.TopLevel = False
                    Eform1.SplitContainer2.Panel1.Controls.Add(f21)
                    f21.FormBorderStyle = FormBorderStyle.None
                    f21.Dock = DockStyle.Fill
                    f21.Show()
                ElseIf dgschol1(6, rowval).Value = "Deferred" Then
                    ' Deferred rows are settled from the row itself: the collected amount comes
                    ' from column 1 and the instrument date from column 3.
                    dgschol1(5, rowval).Value = dgschol1(1, rowval).Value
                    dgschol1(7, rowval).Value = dgschol1(3, rowval).Value
                    ' Zero-pads the running DefInsNo counter to six digits. For example, 42 has
                    ' length 2, so it becomes "0000" & "42" = "000042".
                    If Microsoft.VisualBasic.Len(DefInsNo.ToString) = 1 Then
                        DeferedInsNo = "00000" & DefInsNo.ToString
                    End If

                    If Microsoft.VisualBasic.Len(DefInsNo.ToString) = 2 Then
                        DeferedInsNo = "0000" & DefInsNo.ToString
                    End If

                    If Microsoft.VisualBasic.Len(DefInsNo.ToString) = 3 Then
                        DeferedInsNo = "000" & DefInsNo.ToString
                    End If

                    If Microsoft.VisualBasic.Len(DefInsNo.ToString) = 4 Then
                        DeferedInsNo = "00" & DefInsNo.ToString
                    End If

                    If Microsoft.VisualBasic.Len(DefInsNo.ToString) = 5 Then
                        DeferedInsNo = "0" & DefInsNo.ToString
                    End If

                    If Microsoft.VisualBasic.Len(DefInsNo.ToString) = 6 Then
                        DeferedInsNo = DefInsNo.ToString
                    End If

                    dgschol1(8, rowval).Value = DeferedInsNo
                    dgschol1(9, rowval).Value = "Deferred"
                    ' The counter advances only after its value is written, so each Deferred
                    ' selection uses up one number, even if the mode is changed again later.
                    DefInsNo = DefInsNo + 1
                    ' Locks the filled cells so the generated values cannot be typed over.
                    dgschol1(5, rowval).ReadOnly = True
                    dgschol1(7, rowval).ReadOnly = True
                    dgschol1(8, rowval).ReadOnly = True
                    dgschol1(9, rowval).ReadOnly = True

                ElseIf dgschol1(6, rowval).Value = "PG" Then
                    dgschol1(5, rowval).Value = ""
                    dgschol1(7, rowval).Value = ""
                    dgschol1(8, rowval).Value = ""
                    dgschol1(17, rowval).Value = ""
                    dgschol1(18, rowval).Value = ""
                    ' Applies the same column 4 test as the NEFT category, mapped to the company
                    ' names passed to the PG procedure.
                    If InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "BOOKS") > 0 Or InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "MEGA") > 0 Then
                        Company = "Megacosm"
                    Else
                        If InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "EDFORA") > 0 Then
                            Company = "Edfora"
                        Else
                            Company = "SOLRENOR"
                        End If
                    End If
                    ' A row date equal to today means Upfront Payment, and any other date, earlier
                    ' or later, means eNACH. Column 3 must convert to a date, or this line throws
                    ' before the Try below.
                    If Convert.ToDateTime(dgschol1(3, rowval).Value) = Convert.ToDateTime(Today) Then
                        PaymentType = "Upfront Payment"
                    Else
                        PaymentType = "eNACH"
                    End If

                    ' Implicit conversion to Long, so a fractional amount is rounded.
                    Amount = dgschol1(1, rowval).Value
                    Dim Dt_PG As New DataTable
                    'With Command object 
                    Dim Cmd_PG As New SqlCommand("sp_Sov_Feecalc5_PG")
                    Cmd_PG.CommandType = CommandType.StoredProcedure
                    Cmd_PG.Parameters.Clear()
                    Cmd_PG.Parameters.AddWithValue("@Option", "CheckPaymentStatusPG")
                    Cmd_PG.Parameters.AddWithValue("@RegNo", current_regno)
                    Cmd_PG.Parameters.AddWithValue("@PaymentType", PaymentType)
                    Cmd_PG.Parameters.AddWithValue("@Company", Company)
                    Cmd_PG.Parameters.AddWithValue("@Amount", Amount)
                    Dim da As New SqlDataAdapter(Cmd_PG)
                    Try
                        ' The connection is opened inside the Try, so an open failure is caught
                        ' and disables Button2. The Finally closes the connection on every path.
                        Cmd_PG.Connection = OpenConnection4()
                        da.Fill(Dt_PG)
                        If Dt_PG.Rows.Count > 0 Then
                            ' A first-column text containing Error counts as failure. Any other
                            ' first row enables Button2, and an empty result leaves Button2 as set
                            ' at the top of the handler.
                            If InStr(Dt_PG.Rows(0).Item(0).ToString, "Error") > 0 Then
                                MsgBox(Dt_PG.Rows(0).Item(0).ToString)
                                Button2.Enabled = False
                            Else
                                Button2.Enabled = True
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox("Error " + ex.Message)
                        Button2.Enabled = False
                    Finally
                        CloseConnection(Cmd_PG.Connection)
                    End Try
                ElseIf dgschol1(6, rowval).Value = "PaymentGateway" Then
                    dgschol1(5, rowval).Value = ""
                    dgschol1(7, rowval).Value = ""
                    dgschol1(8, rowval).Value = ""
                    dgschol1(17, rowval).Value = ""
                    dgschol1(18, rowval).Value = ""
                    ' InputBox returns an empty string when cancelled, so both cancel and blank
                    ' input skip the lookup.
                    OrderID = InputBox("Enter the Orderid / Payment Confirmation No", "PaymentGateway")
                    If Microsoft.VisualBasic.Trim(OrderID) <> "" Then
                        Dim dt_check_Orderid As New DataTable
                        Dim cmd_check_Orderid As New SqlCommand("sp_Check_PaymentGatewayConfirmation")
                        cmd_check_Orderid.CommandType = CommandType.StoredProcedure
                        cmd_check_Orderid.Parameters.Clear()
                        cmd_check_Orderid.Parameters.AddWithValue("@OrderId_Or_ConfirmationNo", Microsoft.VisualBasic.Trim(OrderID))
                        Dim da_check_Orderid As New SqlDataAdapter(cmd_check_Orderid)
                        Try
                            cmd_check_Orderid.Connection = OpenConnection4()
                            da_check_Orderid.Fill(dt_check_Orderid)
                            ' In the first result row, column 0 holds a status and column 1 the
                            ' gateway name. For Available, columns 2 to 4 hold the amount, date
                            ' and number. A status that matches none of the four checks changes
                            ' nothing.
                            If dt_check_Orderid.Rows.Count > 0 Then
                                If InStr(dt_check_Orderid.Rows(0).Item(0).ToString, "Error") > 0 Then
                                    MsgBox(dt_check_Orderid.Rows(0).Item(0).ToString)
                                    ' Exit Sub inside the Try still runs the Finally, so the
                                    ' connection is closed on every early return.
                                    Exit Sub
                                End If
                                If dt_check_Orderid.Rows(0).Item(0).ToString = "Already Used" Then
                                    dgschol1(17, rowval).Value = ""
                                    PaymentGatewayName = ""
                                    lblPaymentGateway.Text = "Payment gateway: " & dt_check_Orderid.Rows(0).Item(1).ToString
                                    MsgBox("This Order id /  Payment Confirmation No : " & OrderID & " has already been used. Please check.")
                                    Exit Sub
                                End If
                                If dt_check_Orderid.Rows(0).Item(0).ToString = "Not Available" Then
                                    dgschol1(17, rowval).Value = ""
                                    PaymentGatewayName = ""
                                    lblPaymentGateway.Text = "Payment gateway: " & dt_check_Orderid.Rows(0).Item(1).ToString
                                    MsgBox("This Order id /  Payment Confirmation No : " & OrderID & " does not exist. Please check.")
                                    Exit Sub
                                End If
                                If dt_check_Orderid.Rows(0).Item(0).ToString = "Available" Then
                                    ' The confirmed amount, date and number are locked after
                                    ' copying so they cannot be edited by hand.
                                    dgschol1(5, rowval).Value = dt_check_Orderid.Rows(0).Item(2).ToString
                                    dgschol1(7, rowval).Value = dt_check_Orderid.Rows(0).Item(3).ToString
                                    dgschol1(8, rowval).Value = dt_check_Orderid.Rows(0).Item(4).ToString
                                    dgschol1(17, rowval).Value = Microsoft.VisualBasic.Trim(OrderID)
                                    dgschol1(18, rowval).Value = dt_check_Orderid.Rows(0).Item(1).ToString
                                    dgschol1(5, rowval).ReadOnly = True
                                    dgschol1(7, rowval).ReadOnly = True
                                    dgschol1(8, rowval).ReadOnly = True
                                    PaymentGatewayName = dt_check_Orderid.Rows(0).Item(1).ToString
                                    lblPaymentGateway.Text = dt_check_Orderid.Rows(0).Item(1).ToString
                                End If
                            Else
                                ' When no row comes back, the gateway cells are cleared and cells
                                ' 5, 7 and 8 are unlocked so the row can be filled in manually.
                                dgschol1(17, rowval).Value = ""
                                dgschol1(18, rowval).Value = ""
                                dgschol1(5, rowval).ReadOnly = False
                                dgschol1(7, rowval).ReadOnly = False
                                dgschol1(8, rowval).ReadOnly = False
                                dgschol1(5, rowval).Value = ""
                                dgschol1(7, rowval).Value = ""
                                dgschol1(8, rowval).Value = ""
                                PaymentGatewayName = ""
                                MsgBox("No record is found. Please check.")
                                Exit Sub
                            End If
                        Catch ex As Exception
                            ' On an exception, the gateway cells and name are cleared so a partly
                            ' checked order id is not kept.
                            dgschol1(17, rowval).Value = ""
                            dgschol1(18, rowval).Value = ""
                            PaymentGatewayName = ""
                            dt_check_Orderid.Columns.Add("desc", Type.GetType("System.String"))
                            dt_check_Orderid.Rows.Add(New Object() {"Error " + ex.ToString})
                            MsgBox("Error " + ex.Message)
                        Finally
                            CloseConnection(cmd_check_Orderid.Connection)
                        End Try
                    End If
                ElseIf dgschol1(6, rowval).Value = "Online" Then
                    ' Online mode mirrors NEFT mode but also sets current_screen and resets the
                    ' Online fields. It still fills neft_type and neft_amt and embeds the same
                    ' NEFT form.
                    current_screen = "Online"
                    dgschol1.Enabled = False
                    Online_payment_found = 0
                    dgschol1(5, rowval).Value = ""
                    dgschol1(7, rowval).Value = ""
                    dgschol1(8, rowval).Value = ""
                    dgschol1(9, rowval).Value = ""
                    dg = dgschol1
                    neft_type = ""
                    Online_Amt = 0
                    Online_slno = 0
                    Online_date = Convert.ToDateTime(Today)
                    neft_amt = Val(UCase(Microsoft.VisualBasic.Trim(dgschol1(1, rowval).Value.ToString)))
                    If InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "BOOKS") > 0 Or InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "MEGA") > 0 Then
                        neft_type = "Book"
                    Else
                        If InStr(UCase(Microsoft.VisualBasic.Trim(dgschol1(4, rowval).Value.ToString)), "EDFORA") > 0 Then
                            neft_type = "Edfora"
                        Else
                            neft_type = "fee"
                        End If
                    End If
                    clearpanel21()
                    Dim f21 As New NEFT
                    f21.TopLevel = False
                    Eform1.SplitContainer2.Panel1.Controls.Add(f21)
                    f21.FormBorderStyle = FormBorderStyle.None
                    f21.Dock = DockStyle.Fill
                    f21.Show()
                ElseIf dgschol1(6, rowval).Value = "Wallet" Then
                    ' Cancelling the prompt returns an empty string and skips the wallet lookup.
                    wcode = InputBox("Please enter the wallet id", "Wallet code")
                    If Microsoft.VisualBasic.Trim(wcode) <> "" Then

                        Dim dres As New DataTable
                        Dim cmdWallet As SqlCommand
                        cmdWallet = New SqlCommand("sp_getwalletN")
                        cmdWallet.CommandType = CommandType.StoredProcedure
                        cmdWallet.Parameters.Clear()
                        ' The trimmed wallet id is a string given to a BigInt parameter.
                        ' Non-numeric input fails when the command runs, inside the Try, and turns
                        ' into an error row.
                        Dim wcode1 As New SqlParameter("@wcode", SqlDbType.BigInt)
                        wcode1.Direction = ParameterDirection.Input
                        wcode1.Value = Microsoft.VisualBasic.Trim(wcode)
                        cmdWallet.Parameters.Add(wcode1)

                        Dim amt As New SqlParameter("@amt", SqlDbType.BigInt)
                        amt.Direction = ParameterDirection.Input
                        amt.Value = dgschol1(1, rowval).Value
                        cmdWallet.Parameters.Add(amt)

                        Dim trantype As New SqlParameter("@trantype", SqlDbType.NVarChar, 50)
                        trantype.Direction = ParameterDirection.Input
                        trantype.Value = "Enrollment"
                        cmdWallet.Parameters.Add(trantype)

                        Dim user As New SqlParameter("@user", SqlDbType.NVarChar, 50)
                        user.Direction = ParameterDirection.Input
                        ' Only the text before the first hyphen of DEFAULTUSER is sent: ab-12
                        ' gives ab, and a value with no hyphen is sent whole.
                        Dim auser() As String = DEFAULTUSER.Split("-"c)
                        If auser.Length > 0 Then
                            user.Value = auser(0)
                        End If
                        cmdWallet.Parameters.Add(user)

                        Dim rno As New SqlParameter("@rno", SqlDbType.NVarChar, 50)
                        rno.Direction = ParameterDirection.Input
                        rno.Value = ""
                        cmdWallet.Parameters.Add(rno)

                        Dim tdate As New SqlParameter("@tdate", SqlDbType.NVarChar, 10)
                        tdate.Direction = ParameterDirection.Input
                        ' Today's date as a yyyy-MM-dd string, which fits the 10-character
                        ' parameter.
                        tdate.Value = Convert.ToDateTime(Today).ToString("yyyy-MM-dd")

                        cmdWallet.Parameters.Add(tdate)

                        Dim infavor As New SqlParameter("@Infavour", SqlDbType.NVarChar, 250)
                        infavor.Direction = ParameterDirection.Input
                        infavor.Value = dgschol1(4, rowval).Value
                        cmdWallet.Parameters.Add(infavor)

                        Dim duedate As New SqlParameter("@duedate", SqlDbType.NVarChar, 25)
                        duedate.Direction = ParameterDirection.Input
                        duedate.Value = dgschol1(3, rowval).Value
                        cmdWallet.Parameters.Add(duedate)

                        Dim da1 As New SqlDataAdapter(cmdWallet)
                        cmdWallet.Connection = OpenConnection4()
                        Try

                            da1.Fill(dres)
                        Catch ex As Exception
                            ' Turns an exception into a one-row table whose first cell starts with
                            ' Error, so the single check below reports procedure errors and
                            ' exceptions alike.
                            dres.Columns.Add("desc", Type.GetType("System.String"))
                            dres.Rows.Add(New Object() {"Error " + ex.ToString})
                        End Try
                        CloseConnection(cmdWallet.Connection)
                        ' Columns of the first result row map onto the wallet form's text boxes by
                        ' position; column 9 is the balance before this charge.
                        If dres.Rows.Count > 0 Then
                            If InStr(dres.Rows(0).Item(0).ToString, "Error") > 0 Then
                                MsgBox(dres.Rows(0).Item(0).ToString)
                                Exit Sub
                            End If

                            clearpanel21()
                            Dim f21 As New showwallet
                            f21.TopLevel = False
                            Eform1.SplitContainer2.Panel1.Controls.Add(f21)
                            f21.FormBorderStyle = FormBorderStyle.None
                            f21.Dock = DockStyle.Fill
                            With f21
                                .twc.Text = dres.Rows(0).Item(0).ToString
                                .tinsno.Text = dres.Rows(0).Item(5).ToString
                                .tinsdate.Text = dres.Rows(0).Item(6).ToString
                                .tamount.Text = dres.Rows(0).Item(8).ToString
                                .tbank.Text = dres.Rows(0).Item(7).ToString
                                .tvalid.Text = dres.Rows(0).Item(11).ToString
                                .tcanbe.Text = dres.Rows(0).Item(12).ToString
                                .tcat.Text = dres.Rows(0).Item(13).ToString
                                .tsplfee.Text = dres.Rows(0).Item(16).ToString
                                .tcentre.Text = dres.Rows(0).Item(14).ToString
                                .twho.Text = dres.Rows(0).Item(2).ToString
                                .trefno.Text = dres.Rows(0).Item(15).ToString
                                .tbalb.Text = dres.Rows(0).Item(9).ToString
                                .treq.Text = dgschol1(1, rowval).Value.ToString
                                ' The remaining balance is column 9 minus the required amount. For
                                ' example, a balance of 5000 against 6000 required gives -1000.
                                .tbala.Text = dres.Rows(0).Item(9) - dgschol1(1, rowval).Value
                                .tmode.Text = dres.Rows(0).Item(4).ToString
                                ' A negative remainder disables OK and leaves the Select before
                                ' REPORTNUMBER is set and before Show, so the form stays hidden in
                                ' the panel.
                                If dres.Rows(0).Item(9) - dgschol1(1, rowval).Value >= 0 Then
                                    .OK_Button.Enabled = True
                                Else
                                    MsgBox("Total amount collected exceeds total amount in wallet")
                                    .OK_Button.Enabled = False
                                    Exit Select
                                End If
                            End With

                            dg = dgschol1
                            ' REPORTNUMBER receives the wallet row index just before the form is
                            ' shown.
                            REPORTNUMBER = rowval
                            f21.Show()
                        Else
                            ' An empty result means no wallet matched the id.
                            MsgBox("No valid Wallet found")
                            Exit Select
                        End If
                    End If
                Else
                    ' Any other mode value unlocks the amount, date and number cells for manual
                    ' entry, undoing locks left by Deferred or PaymentGateway.
                    dgschol1(5, rowval).ReadOnly = False
                    dgschol1(7, rowval).ReadOnly = False
                    dgschol1(8, rowval).ReadOnly = False
                End If

            Case 7
                ' Column 7 is typed as ddMMyyyy and rewritten as yyyy-MM-dd once accepted; an
                ' empty cell is skipped.
                If dgschol1(7, rowval).Value <> "" Then
                    Dim MaxValidDay As String
                    Dim MinValidDay As String
                    Dim maxdatecheck As Date
                    Dim mindatecheck As Date
                    Dim chqdate As Date
                    Dim tdate As Date
                    Dim diff1 As Integer
                    Dim diff2 As Integer
                    Dim diff21 As Integer
                    Dim diff3 As Integer
                    Dim diff4 As Integer

                    Try
                        ' Formatting today and 60 days ago as ddMMyyyy and parsing them back drops
                        ' the time of day, so the DateDiff day counts below compare whole dates.
                        MaxValidDay = Format(Date.Now, "ddMMyyyy")
                        MinValidDay = Format(Date.Now.AddDays(-60), "ddMMyyyy")

                        maxdatecheck = Date.ParseExact(MaxValidDay, "ddMMyyyy",
                                       System.Globalization.CultureInfo.InvariantCulture)
                        mindatecheck = Date.ParseExact(MinValidDay, "ddMMyyyy",
                                      System.Globalization.CultureInfo.InvariantCulture)
                        chqdate = Date.ParseExact(dgschol1(7, rowval).Value, "ddMMyyyy",
                                      System.Globalization.CultureInfo.InvariantCulture)
                        ' Column 3 must already be in yyyy-MM-dd form. A mismatch in either parse
                        ' lands in the Catch and leaves the cell as typed.
                        tdate = Date.ParseExact(dgschol1(3, rowval).Value, "yyyy-MM-dd",
                                      System.Globalization.CultureInfo.InvariantCulture)
                        ' diff1 counts days from the instrument date to the row date, diff3 from
                        ' the instrument date to today, and diff4 from the earliest allowed date
                        ' to the instrument date.
                        diff1 = DateDiff(DateInterval.Day, chqdate, tdate)
                        diff2 = DateDiff(DateInterval.Day, maxdatecheck, chqdate)
                        diff21 = DateDiff(DateInterval.Day, maxdatecheck, tdate)
                        diff3 = DateDiff(DateInterval.Day, chqdate, maxdatecheck)
                        diff4 = DateDiff(DateInterval.Day, mindatecheck, chqdate)

                        ' Accepts the instrument date if it equals the row date, or falls on or
                        ' before the row date and no more than 60 days before today, or falls on
                        ' or after the row date and no later than today. With today as day 0 and
                        ' the row date at day +10, day -5 passes, day -70 fails the 60-day limit,
                        ' and day +12 fails both.
                        If diff1 = 0 Or (diff1 >= 0 And diff3 <= 0 And diff4 >= 0) Or (diff1 >= 0 And diff3 >= 0 And diff4 >= 0) Or (diff1 <= 0 And diff3 >= 0) Then
                            ' After this rewrite, a second edit of the same cell must be retyped
                            ' as ddMMyyyy, or the parse fails.
                            dgschol1(7, rowval).Value = Convert.ToDateTime(chqdate).ToString("yyyy-MM-dd")
                        Else
                            ' A rejected date is left in the cell as typed.
                            MsgBox("Please check your instrument date")
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MsgBox("Date format Error." + ex.Message)
                    End Try


                End If
        End Select
    End Sub
End Class
