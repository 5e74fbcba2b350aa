' Lets a user look up an NEFT credit by its UTR and split its amount across the other companies'
' accounts. B_proceed_Click fetches the credit through a stored procedure. loadneftdetails shows
' it in the first grid and keeps the registration number, company, amount and account number in
' fields. LoadOtherCompanies then fills the second grid with the other companies. Every cell edit
' in that grid reruns the required-field checks, account verification and balance sum, and these
' decide whether Save is enabled. Saving takes one transfer ID and inserts a row for each selected
' company, plus one row returning any remaining balance to the source account.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class NEFTInterCompanyTransfer
    ''' <summary>
    ''' Company from the third result column. It is empty until a lookup succeeds, and it is the
    ''' source company sent to verification, transfer ID and insert calls.
    ''' </summary>
    Private CurrentCompany As String = ""
    Private CurrentCompanyAmount As Int64
    ''' <summary>
    ''' Account number from the sixth result column, used as the destination account when a
    ''' remaining balance is booked back to the source company.
    ''' </summary>
    Private CurrentCompanyAcNo As String = ""
    Private CreatedOn As DateTime
    Private RegNo As String
    ''' <summary>
    ''' Sizes the border panels from the first entry of Screen.AllScreens: the top and bottom ones
    ''' to 1% of its height, the side ones to 2% of its width. For a 1920 by 1080 screen that gives
    ''' 10.8, stored as 11, and 38.4, stored as 38.
    ''' </summary>
    Private Sub adjustscreen()
        Dim scrs As Screen() = Screen.AllScreens
        Dim scrh As Int32 = scrs(0).Bounds.Height
        Dim scrw As Int32 = scrs(0).Bounds.Width
        Panel1.Height = scrh * 0.01
        Panel2.Height = scrh * 0.01
        Panel3.Width = scrw * 0.02
        Panel4.Width = scrw * 0.02
    End Sub
    ''' <summary>
    ''' Hides both grids and the split panel and disables Save, so nothing can be saved before a
    ''' lookup has filled the fields.
    ''' </summary>
    Private Sub NEFTModification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        adjustscreen()
        t_neft.Text = ""
        DataGridView1.Visible = False
        DataGridView2.Visible = False
        Panel9.Visible = False
        btnSave.Enabled = False
    End Sub

    Private Sub B_proceed_Click(sender As Object, e As EventArgs) Handles B_proceed.Click
        ' A UTR box that is blank or holds only spaces does nothing.
        If Trim(t_neft.Text) <> "" Then
            Dim dtr As DataTable = New DataTable
            Dim cmd As New SqlCommand("sp_NEFT_InterCompanyTransfer")
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Clear()

            Dim p1 As SqlParameter  'paramter1 object
            p1 = New SqlParameter("@SourceUTR", SqlDbType.VarChar, 200)
            p1.Direction = ParameterDirection.Input
            p1.Value = Trim(t_neft.Text)
            cmd.Parameters.Add(p1)

            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            ' The adapter fills through the command's connection, so the connection must be set
            ' before Fill runs.
            cmd.Connection = OpenConnection()
            Try
                da.Fill(dtr)
                ' An empty result makes Rows(0) throw, so control goes to the Catch below rather
                ' than to the No Data branch of loadneftdetails.
                If InStr(dtr.Rows(0)(0).ToString(), "ERROR") > 0 Then
                    MsgBox("Error in finding details. Please check your UTR Number.")
                    DataGridView1.Visible = False
                    DataGridView2.Visible = False
                    Panel9.Visible = False
                    ' Closed here because Exit Sub skips the CloseConnection call after the Try
                    ' block.
                    CloseConnection(cmd.Connection)
                    Exit Sub
                End If
                loadneftdetails(dtr)


                DataGridView1.Visible = True

            Catch ex As Exception
                ' Clearing CurrentCompany makes the check below skip LoadOtherCompanies after a
                ' failed fill or load.
                MsgBox("Error in finding details")
                CurrentCompany = ""
                DataGridView1.Visible = False
                DataGridView2.Visible = False
                Panel9.Visible = False
                btnSave.Enabled = False
            End Try
            ' Reached after both a successful lookup and a caught failure, so the connection is
            ' closed on either path.
            CloseConnection(cmd.Connection)
            Try
                ' CurrentCompany is empty until the first successful lookup, and is reset when a
                ' lookup fails.
                If CurrentCompany <> "" Then
                    LoadOtherCompanies(CurrentCompany)
                End If
            Catch ex As Exception
                MsgBox("Error in other Accounts")
            End Try
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds DataGridView1 with six text columns, copies every result cell into it as text, and
    ''' sets the lookup fields from the first row. The result needs exactly six columns. With fewer,
    ''' reading index 5 throws. With more, the copy writes past the grid's last column. Either way
    ''' the exception goes to B_proceed_Click's Catch.
    ''' </summary>
    Private Sub loadneftdetails(ByRef dtr)
        If dtr.Rows.Count > 0 Then
            ' When the first cell holds ERROR, the grid is left as it was and only made read-only.
            If InStr(dtr.rows(0)(0).ToString(), "ERROR") = 0 Then
                Dim textboxcolumn As DataGridViewTextBoxColumn
                DataGridView1.Columns.Clear()
                DataGridView1.Rows.Clear()
                textboxcolumn = New DataGridViewTextBoxColumn()
                textboxcolumn.Name = "dc1"
                textboxcolumn.HeaderText = "StudentName"
                DataGridView1.Columns.Insert(0, textboxcolumn)
                textboxcolumn = New DataGridViewTextBoxColumn()
                textboxcolumn.Name = "dc2"
                textboxcolumn.HeaderText = "App Number"
                DataGridView1.Columns.Insert(1, textboxcolumn)
                textboxcolumn = New DataGridViewTextBoxColumn()
                textboxcolumn.Name = "dc3"
                textboxcolumn.HeaderText = "Current Company"
                DataGridView1.Columns.Insert(2, textboxcolumn)
                textboxcolumn = New DataGridViewTextBoxColumn()
                textboxcolumn.Name = "dc4"
                textboxcolumn.HeaderText = "Amount"
                DataGridView1.Columns.Insert(3, textboxcolumn)
                textboxcolumn = New DataGridViewTextBoxColumn()
                textboxcolumn.Name = "dc5"
                textboxcolumn.HeaderText = "Credited On"
                DataGridView1.Columns.Insert(4, textboxcolumn)
                textboxcolumn = New DataGridViewTextBoxColumn()
                textboxcolumn.Name = "dc6"
                textboxcolumn.HeaderText = "Current Company Ac"
                DataGridView1.Columns.Insert(5, textboxcolumn)
                DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                DataGridView1.Rows.Clear()
                DataGridView1.RowCount = 0
                ' Rows are added one at a time so each row index exists before its cells are
                ' written.
                For row As Short = 0 To dtr.Rows.Count - 1 Step +1
                    DataGridView1.RowCount = DataGridView1.RowCount + 1
                    For col As Short = 0 To dtr.Columns.Count - 1 Step 1
                        DataGridView1(col, row).Value = dtr.rows(row)(col).ToString()
                        ' The fields always come from row 0, so with several result rows only the
                        ' first row sets them. They are assigned again for every cell, but the
                        ' values do not change.
                        RegNo = dtr.rows(0)(1).ToString()
                        CurrentCompany = dtr.rows(0)(2).ToString()
                        CurrentCompanyAmount = dtr.rows(0)(3).ToString()
                        CurrentCompanyAcNo = dtr.rows(0)(5).ToString()
                    Next
                Next
            End If
            DataGridView1.ReadOnly = True
        Else
            ' B_proceed_Click reads Rows(0) before calling here, so on that path an empty table
            ' throws before this message can show.
            MsgBox("No Data found.")
        End If
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Builds the split grid with a Select checkbox, a read-only Company column, and editable
    ''' Account Number, Amount and Remarks columns. It always has three rows, whose Company cells
    ''' name the three companies other than the source. The parameter hides the field of the same
    ''' name. The method also resets the balance label to 0 and shows the grid and its panel.
    ''' </summary>
    Private Sub LoadOtherCompanies(CurrentCompany)
        Dim checkboxcolumn As DataGridViewCheckBoxColumn
        Dim textboxcolumn As DataGridViewTextBoxColumn
        DataGridView2.Columns.Clear()
        DataGridView2.Rows.Clear()
        checkboxcolumn = New DataGridViewCheckBoxColumn()
        checkboxcolumn.Name = "dc1"
        checkboxcolumn.HeaderText = "Select"
        DataGridView2.Columns.Insert(0, checkboxcolumn)
        textboxcolumn = New DataGridViewTextBoxColumn()
        textboxcolumn.Name = "dc2"
        textboxcolumn.HeaderText = "Company"
        DataGridView2.Columns.Insert(1, textboxcolumn)
        DataGridView2.Columns.Item(1).ReadOnly = True
        textboxcolumn = New DataGridViewTextBoxColumn()
        textboxcolumn.Name = "dc3"
        textboxcolumn.HeaderText = "Account Number"
        DataGridView2.Columns.Insert(2, textboxcolumn)
        textboxcolumn = New DataGridViewTextBoxColumn()
        textboxcolumn.Name = "dc4"
        textboxcolumn.HeaderText = "Amount"
        DataGridView2.Columns.Insert(3, textboxcolumn)
        textboxcolumn = New DataGridViewTextBoxColumn()
        textboxcolumn.Name = "dc5"
        textboxcolumn.HeaderText = "Remarks"
        DataGridView2.Columns.Insert(4, textboxcolumn)
        DataGridView2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DataGridView2.Rows.Clear()
        DataGridView2.RowCount = 0
        ' The three rows match the three names each branch below fills in, one per row in column
        ' 1.
        For row As Short = 0 To 2 Step +1
            DataGridView2.RowCount = DataGridView2.RowCount + 1
            For col As Short = 0 To 4 Step 1
                ' Checks run in this order and the first match wins. The test for "SOLRENOR Ltd"
                ' has no trailing period, so it matches the displayed "SOLRENOR Ltd." as well. If
                ' no name matches, the three company cells stay empty.
                If CurrentCompany.ToString().Contains("Tablet") Then
                    If row = 0 And col = 1 Then
                        DataGridView2(col, row).Value = "SOLRENOR Ltd."
                    End If
                    If row = 1 And col = 1 Then
                        DataGridView2(col, row).Value = "PelvaVex"
                    End If
                    If row = 2 And col = 1 Then
                        DataGridView2(col, row).Value = "Elnotor"
                    End If
                Else
                    If CurrentCompany.ToString().Contains("SOLRENOR Ltd") Then
                        If row = 0 And col = 1 Then
                            DataGridView2(col, row).Value = "PelvaVex"
                        End If
                        If row = 1 And col = 1 Then
                            DataGridView2(col, row).Value = "Elnotor"
                        End If
                        If row = 2 And col = 1 Then
                            DataGridView2(col, row).Value = "Tablet"
                        End If
                    Else
                        If CurrentCompany.ToString().Contains("PelvaVex") Then
                            If row = 0 And col = 1 Then
                                DataGridView2(col, row).Value = "SOLRENOR Ltd."
                            End If
                            If row = 1 And col = 1 Then
                                DataGridView2(col, row).Value = "Elnotor"
                            End If
                            If row = 2 And col = 1 Then
                                DataGridView2(col, row).Value = "Tablet"
                            End If
                        Else
                            If CurrentCompany.ToString().Contains("Elnotor") Then
                                If row = 0 And col = 1 Then
                                    DataGridView2(col, row).Value = "SOLRENOR Ltd."
                                End If
                                If row = 1 And col = 1 Then
                                    DataGridView2(col, row).Value = "PelvaVex"
                                End If
                                If row = 2 And col = 1 Then
                                    DataGridView2(col, row).Value = "Tablet"
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' The balance shows 0 until the first edit recalculates it. Save keeps its current state
        ' here.
        lblBAmt.Text = "0"
        DataGridView2.Visible = True
        Panel9.Visible = True
    End Sub
    ''' <summary>
    ''' Sends the destination company, account number, trimmed UTR and CurrentCompany to
    ''' sp_NEFT_InterCompanyAcVerification through enrcheck. Returns OK when the first cell of the
    ''' first row contains OK anywhere, and NA otherwise, including for an empty result.
    ''' </summary>
    Private Function VerifyCompany(AccNo, DestCompany) As String
        Dim dtr As DataTable
        ' Visual Basic array bounds are upper indexes, so (3) holds the four parameters filled
        ' below.
        Dim Sqlprm(3) As SqlParameter
        Sqlprm(0) = New SqlParameter("@Companyname", SqlDbType.VarChar, 50)
        Sqlprm(0).Direction = ParameterDirection.Input
        Sqlprm(0).Value = DestCompany
        Sqlprm(1) = New SqlParameter("@AcNo", SqlDbType.VarChar, 50)
        Sqlprm(1).Direction = ParameterDirection.Input
        Sqlprm(1).Value = AccNo
        Sqlprm(2) = New SqlParameter("@UTRNo", SqlDbType.VarChar, 100)
        Sqlprm(2).Direction = ParameterDirection.Input
        Sqlprm(2).Value = Trim(t_neft.Text)
        Sqlprm(3) = New SqlParameter("@SourceCompany", SqlDbType.VarChar, 50)
        Sqlprm(3).Direction = ParameterDirection.Input
        Sqlprm(3).Value = CurrentCompany
        dtr = New DataTable
        dtr = enrcheck("sp_NEFT_InterCompanyAcVerification", Sqlprm)
        If dtr.Rows.Count > 0 Then
            If InStr(dtr.Rows(0)(0).ToString(), "OK") > 0 Then
                Return "OK"
            Else
                Return "NA"
            End If
        Else
            Return "NA"
        End If
    End Function
    ''' <summary>
    ''' Runs after each cell edit in the split grid and decides whether Save is enabled, in three
    ''' passes. The first checks required fields in selected rows, the second verifies every filled
    ''' account number, and the third sums the balance. Each pass stops at its first failure, so the
    ''' later passes are skipped and the balance label keeps its old value.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        Dim curRow As Integer = 0
        Dim costsum As Long
        Dim SelectCount As Integer = 0
        For Myrow = 0 To DataGridView2.RowCount - 1 Step +1
            ' A checkbox cell never touched holds Nothing, and Nothing = True is False, so
            ' untouched rows count as unselected.
            If DataGridView2.Item(0, Myrow).Value = True Then
                SelectCount += 1
                ' An untouched cell's Nothing equals "" in Visual Basic string comparison, so
                ' empty and never-edited cells both fail this check.
                If DataGridView2.Item(2, Myrow).Value = "" Then
                    MsgBox("Enter the Account number")
                    Exit Sub
                End If
                If DataGridView2.Item(3, Myrow).Value = "" Then
                    MsgBox("Enter the Amount")
                    Exit Sub
                End If
                If DataGridView2.Item(4, Myrow).Value = "" Then
                    MsgBox("Enter the Remarks")
                    Exit Sub
                End If

            End If
        Next
        ' Verification covers every row that has an account number, whether selected or not, and
        ' calls the database once per such row on every edit.
        For RC = 0 To DataGridView2.RowCount - 1 Step +1
            If DataGridView2.Item(2, RC).Value <> Nothing Then
                If DataGridView2.Item(2, RC).Value.ToString <> "" Then
                    Dim AcNo As String
                    Dim CompanyName As String
                    Dim VerifiedAcNo As String
                    AcNo = DataGridView2.Item(2, RC).Value.ToString
                    CompanyName = DataGridView2.Item(1, RC).Value.ToString
                    VerifiedAcNo = VerifyCompany(AcNo, CompanyName)
                    ' Each account that passes turns Save on, but the first NA turns it off and
                    ' ends the handler.
                    btnSave.Enabled = True
                    If VerifiedAcNo = "NA" Then
                        MsgBox("Invalid Account number. Please check your account number")
                        btnSave.Enabled = False
                        Exit Sub
                    End If
                End If
            End If
        Next
        'TO get the balance amount
        costsum = CurrentCompanyAmount
        ' The balance counts the amount in every selected row. Example:
        ' CurrentCompanyAmount 10000 with amounts 4000 and 3500 gives 2500. With 7000 and 4000 it
        ' reaches -1000, which disables Save.
        For RC = 0 To DataGridView2.RowCount - 1 Step +1
            If DataGridView2.Item(0, RC).Value = True And DataGridView2.Item(3, RC).Value <> Nothing Then
                If DataGridView2.Item(3, RC).Value.ToString <> "" Then
                    ' A non-numeric amount is wiped from its cell, so the user must enter it again
                    ' before the sum can finish.
                    If Not IsNumeric(DataGridView2.Item(3, RC).Value) Then
                        DataGridView2.Item(3, RC).Value = ""
                        btnSave.Enabled = False
                        MsgBox("Enter the Amount in Numeric")
                        Exit Sub
                    End If
                    costsum = costsum - Val(DataGridView2.Item(3, RC).Value.ToString)
                    If costsum < 0 Then
                        MsgBox("Invalid amount. Please check your amount")
                        btnSave.Enabled = False
                        Exit Sub
                    End If
                End If
            End If
        Next
        ' The label keeps the final balance, and btnSave_Click later reads that value.
        lblBAmt.Text = costsum.ToString
        ' Once all passes succeed, Save depends only on at least one row being selected. An edit
        ' that unchecks every row disables it.
        If SelectCount > 0 Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Gets a transfer ID for CurrentCompany through enrcheck and returns the first cell as text.
    ''' An empty result reaches End Function without a Return, so the String result is Nothing.
    ''' </summary>
    Private Function GetTransferID() As String
        Dim dtr As DataTable
        Dim Sqlprm(0) As SqlParameter
        Sqlprm(0) = New SqlParameter("@SourceCompany", SqlDbType.VarChar, 50)
        Sqlprm(0).Direction = ParameterDirection.Input
        Sqlprm(0).Value = CurrentCompany
        dtr = New DataTable
        dtr = enrcheck("sp_get_NEFT_InterCompany_TransferID", Sqlprm)
        If dtr.Rows.Count > 0 Then
            Return dtr.Rows(0)(0).ToString()
        End If
    End Function
    ''' <summary>
    ''' Sends the split through sp_Insert_NEFT_InterCompanyTransfer: one call for each selected row,
    ''' then one for a positive balance, all with the same transfer ID. Every call carries the same
    ''' UTR, registration number, source company and full source amount. The first reply containing
    ''' Error is shown and ends the handler, and no call here undoes the rows already sent.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim SuccessFlag As String = "NA"
        Dim UTRTransferID As String = GetTransferID()
        ' String.Contains is case-sensitive, so only the exact spelling Error counts as a failure
        ' here.
        If UTRTransferID.Contains("Error") Then
            MsgBox("Error in getting TransferID")
        Else
            For RC = 0 To DataGridView2.RowCount - 1 Step +1
                If DataGridView2.Item(0, RC).Value = True Then
                    Dim dtr As DataTable
                    Dim Sqlprm(11) As SqlParameter
                    Sqlprm(0) = New SqlParameter("@SourceUTR", SqlDbType.VarChar, 200)
                    Sqlprm(0).Direction = ParameterDirection.Input
                    Sqlprm(0).Value = Trim(t_neft.Text)
                    Sqlprm(1) = New SqlParameter("@RegNo", SqlDbType.VarChar, 20)
                    Sqlprm(1).Direction = ParameterDirection.Input
                    Sqlprm(1).Value = RegNo
                    Sqlprm(2) = New SqlParameter("@SourceCompany", SqlDbType.VarChar, 200)
                    Sqlprm(2).Direction = ParameterDirection.Input
                    Sqlprm(2).Value = CurrentCompany
                    Sqlprm(3) = New SqlParameter("@SourceAmt", SqlDbType.BigInt)
                    Sqlprm(3).Direction = ParameterDirection.Input
                    Sqlprm(3).Value = CurrentCompanyAmount
                    Sqlprm(4) = New SqlParameter("@DestinationCompany", SqlDbType.VarChar, 200)
                    Sqlprm(4).Direction = ParameterDirection.Input
                    Sqlprm(4).Value = DataGridView2.Item(1, RC).Value
                    Sqlprm(5) = New SqlParameter("@DestinationAcNo", SqlDbType.VarChar, 200)
                    Sqlprm(5).Direction = ParameterDirection.Input
                    Sqlprm(5).Value = DataGridView2.Item(2, RC).Value
                    Sqlprm(6) = New SqlParameter("@Amount", SqlDbType.BigInt)
                    Sqlprm(6).Direction = ParameterDirection.Input
                    ' The amount goes as the cell's own value. SqlClient converts it to BigInt
                    ' when the command runs, and CellEndEdit's IsNumeric check is the only check
                    ' on it before then.
                    Sqlprm(6).Value = DataGridView2.Item(3, RC).Value
                    Sqlprm(7) = New SqlParameter("@Remarks", SqlDbType.VarChar, 200)
                    Sqlprm(7).Direction = ParameterDirection.Input
                    Sqlprm(7).Value = DataGridView2.Item(4, RC).Value
                    Sqlprm(8) = New SqlParameter("@BalSourceAmt", SqlDbType.BigInt)
                    Sqlprm(8).Direction = ParameterDirection.Input
                    ' Every row carries the balance left after the whole split, read from the
                    ' label set by the last CellEndEdit.
                    Sqlprm(8).Value = Val(lblBAmt.Text)
                    Sqlprm(9) = New SqlParameter("@RaisedBy", SqlDbType.VarChar, 200)
                    Sqlprm(9).Direction = ParameterDirection.Input
                    Sqlprm(9).Value = DEFAULTUSER
                    Sqlprm(10) = New SqlParameter("@Insertedvia", SqlDbType.VarChar, 200)
                    Sqlprm(10).Direction = ParameterDirection.Input
                    Sqlprm(10).Value = "NEFTInterCompanyTransfer.vb"
                    Sqlprm(11) = New SqlParameter("@TransferID", SqlDbType.VarChar, 50)
                    Sqlprm(11).Direction = ParameterDirection.Input
                    Sqlprm(11).Value = UTRTransferID
                    dtr = New DataTable
                    dtr = enrcheck("sp_Insert_NEFT_InterCompanyTransfer", Sqlprm)
                    If dtr.Rows.Count > 0 Then
                        If InStr(dtr.Rows(0)(0).ToString(), "Error") > 0 Then
                            MsgBox(dtr.Rows(0)(0).ToString())
                            Exit Sub
                        Else
                            SuccessFlag = "OK"
                        End If
                    End If
                End If
            Next
            ' Only a positive remainder is booked back. For 10000 split as 4000 and 3500, a 2500
            ' row goes to CurrentCompanyAcNo with the remark Balance Amount and @BalSourceAmt 0.
            If Val(lblBAmt.Text) > 0 Then
                'for the balance amount insert into the same source account
                Dim dtr As DataTable
                Dim Sqlprm(11) As SqlParameter
                Sqlprm(0) = New SqlParameter("@SourceUTR", SqlDbType.VarChar, 200)
                Sqlprm(0).Direction = ParameterDirection.Input
                Sqlprm(0).Value = Trim(t_neft.Text)
                Sqlprm(1) = New SqlParameter("@RegNo", SqlDbType.VarChar, 20)
                Sqlprm(1).Direction = ParameterDirection.Input
                Sqlprm(1).Value = RegNo
                Sqlprm(2) = New SqlParameter("@SourceCompany", SqlDbType.VarChar, 200)
                Sqlprm(2).Direction = ParameterDirection.Input
                Sqlprm(2).Value = CurrentCompany
                Sqlprm(3) = New SqlParameter("@SourceAmt", SqlDbType.BigInt)
                Sqlprm(3).Direction = ParameterDirection.Input
                Sqlprm(3).Value = CurrentCompanyAmount
                Sqlprm(4) = New SqlParameter("@DestinationCompany", SqlDbType.VarChar, 200)
                Sqlprm(4).Direction = ParameterDirection.Input
                Sqlprm(4).Value = CurrentCompany
                Sqlprm(5) = New SqlParameter("@DestinationAcNo", SqlDbType.VarChar, 200)
                Sqlprm(5).Direction = ParameterDirection.Input
                Sqlprm(5).Value = CurrentCompanyAcNo
                Sqlprm(6) = New SqlParameter("@Amount", SqlDbType.BigInt)
                Sqlprm(6).Direction = ParameterDirection.Input
                Sqlprm(6).Value = Val(lblBAmt.Text)
                Sqlprm(7) = New SqlParameter("@Remarks", SqlDbType.VarChar, 200)
                Sqlprm(7).Direction = ParameterDirection.Input
                Sqlprm(7).Value = "Balance Amount"
                Sqlprm(8) = New SqlParameter("@BalSourceAmt", SqlDbType.BigInt)
                Sqlprm(8).Direction = ParameterDirection.Input
                ' The text "0" is converted to BigInt when the command runs.
                Sqlprm(8).Value = "0"
                Sqlprm(9) = New SqlParameter("@RaisedBy", SqlDbType.VarChar, 200)
                Sqlprm(9).Direction = ParameterDirection.Input
                Sqlprm(9).Value = DEFAULTUSER
                Sqlprm(10) = New SqlParameter("@Insertedvia", SqlDbType.VarChar, 200)
                Sqlprm(10).Direction = ParameterDirection.Input
                Sqlprm(10).Value = "NEFTInterCompanyTransfer.vb"
                Sqlprm(11) = New SqlParameter("@TransferID", SqlDbType.VarChar, 50)
                Sqlprm(11).Direction = ParameterDirection.Input
                Sqlprm(11).Value = UTRTransferID
                dtr = New DataTable
                dtr = enrcheck("sp_Insert_NEFT_InterCompanyTransfer", Sqlprm)
                If dtr.Rows.Count > 0 Then
                    If InStr(dtr.Rows(0)(0).ToString(), "Error") > 0 Then
                        MsgBox(dtr.Rows(0)(0).ToString())
                        Exit Sub
                    Else
                        SuccessFlag = "OK"
                    End If
                End If
            End If
            ' SuccessFlag becomes OK only when some call returned a row without Error. Calls that
            ' return no rows leave it as NA, and then no message appears. Disabling Save and
            ' clearing the grid's columns stop the same split from being sent again until a new
            ' lookup rebuilds the grid.
            If SuccessFlag = "OK" Then
                btnSave.Enabled = False
                MsgBox("Successfully Inserted")
                DataGridView2.Columns.Clear()
            End If
        End If
    End Sub
End Class
