' Lets the user pick a scholarship type and name, checks whether the student is eligible through
' stored procedures, and applies the scholarship as negative fee rows. On load the border panels
' are sized, the per-student counters are reset and ClearMoreScholarship runs. Choosing a type
' fills the name list. Choosing a name runs a sibling or Beti check, then loads fee heads and
' values into TextBox2 and TextBox1 and checks program and centre. Button4 then asks
' CheckMoreScholarship, whose gender-based limits rely on counters that build up across clicks.
' Button1 separately copies discounted rows into dg from theads and tvalues.
Imports System.Data.SqlClient

Public Class feecalc2A

    ''' <summary>
    ''' RetVal holds the last CheckMoreScholarship result ("OK", "NA" or "Not Beti"), and Gender and
    ''' OutMsg hold the first two cells of its result row.
    ''' </summary>
    Dim RetVal As String = "NA"
    Dim Gender As String = "NA"
    Dim OutMsg As String = "NA"

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    Private Sub feecalc2A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Four 5-pixel strips are sized to Eform1's Panel2 height or width, so the form gets a
        ' thin border that matches the host panel.
        Dim heightset, widthset As Integer
        heightset = Eform1.SplitContainer1.Panel2.Height
        widthset = Eform1.SplitContainer1.Panel2.Width
        Dim first As Color = Color.Gainsboro
        Dim last As Color = Color.FromArgb(206, 0, 0)
        Panel1.Size = New Size(5, heightset)
        Panel1.BackColor = first
        Panel2.Size = New Size(widthset, 5)
        Panel2.BackColor = first
        Panel3.Size = New Size(5, heightset)
        Panel3.BackColor = first
        Panel4.Size = New Size(widthset, 5)
        Panel4.BackColor = first
        Panel5.BackColor = Color.FromArgb(255, 255, 255)
        Panel5.ForeColor = Color.FromArgb(0, 0, 0)

        ' All scholarship counters are reset here, so the limits in CheckMoreScholarship count
        ' only scholarships chosen since this form opened.
        global1.schol_head = ""
        global1.schol_per = ""
        global1.schol_type = ""
        rb_applyA.Checked = True

        BetiCnt = 0
        global1.SiblingCnt = 0
        lblScholCnt.Text = ""

        BetiMoreScholarshipCnt = 0
        MoreScholarshipCnt = 0
        ScholarshipCnt = 0

        ' Runs the counting procedure in "Clear" mode for the value in tr before any scholarship
        ' is chosen.
        ClearMoreScholarship()
    End Sub

    ''' <summary>
    ''' Calls the same procedure as CheckMoreScholarship, but only with the number from tr and the
    ''' "Clear" marker. The returned table and any exception are discarded, and the function returns
    ''' Nothing, so the caller sees no outcome.
    ''' </summary>
    Private Function ClearMoreScholarship() As String
        Dim dt As New DataTable
        Dim sqlComm As New SqlCommand("sp_Check_Sov_CheckNoOfMorescholarships")
        sqlComm.CommandType = CommandType.StoredProcedure

        sqlComm.Parameters.Clear()
        sqlComm.Parameters.AddWithValue("@RegOrENo", (tr.Text.ToString))
        sqlComm.Parameters.AddWithValue("@InsertedVia", "Clear")
        Dim adp As New SqlDataAdapter(sqlComm)
        sqlComm.Connection = OpenConnection4()
        Try
            adp.Fill(dt)
        Catch ex As Exception

        Finally
            ' Finally closes the connection whether or not the fill throws.
            CloseConnection(sqlComm.Connection)
        End Try

    End Function


    ''' <summary>
    ''' Any of the three text boxes left blank ends the handler silently; only the percent or amount
    ''' choice gets a message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(tscholname.Text) = "" Then Exit Sub
        If Trim(theads.Text) = "" Then Exit Sub
        If Trim(tvalues.Text) = "" Then Exit Sub
        If rbamount.Checked = False And rbpercent.Checked = False Then
            MsgBox("Please check whether the values are in percentage or amount.")
            Return
        End If
        Dim schn As Int32 = 0
        ' Heads and values are paired by position. For example, "Tuition,Lab" with "50,10" gives
        ' Tuition 50 and Lab 10, so both lists must have the same count.
        Dim proname() As String = Trim(theads.Text).Split(",")
        Dim vals() As String = Trim(tvalues.Text).Split(",")

        If proname.Length <> vals.Length Then
            MsgBox("Number of feeheads not matching with number of values")
            Exit Sub
        End If

        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim lastrow As Integer = 0

        lastrow = dg.RowCount
        ' For each head, rows 0 to RowCount-3 whose column 4 equals the head and whose column 5 is
        ' nonzero get a copy added at the end. The copy keeps every column except 5, 9 and 10,
        ' which are filled in below.
        For j = 0 To proname.Length - 1
            For i = 0 To dg.RowCount - 3
                If dg.Item(4, i).Value.ToString = proname(j) And Val(dg.Item(5, i).Value.ToString) <> 0 Then
                    dg.Rows.Insert(lastrow, 1)
                    For C As Integer = 0 To dg.ColumnCount - 1
                        If C = 5 Then
                            If rbpercent.Checked = True Then
                                ' Percent mode negates a share of the source amount. For example,
                                ' 10000 at 25 gives -2500.
                                dg.Item(C, lastrow).Value = -1 * (dg.Item(C, i).Value * (CDbl(vals(j)) / 100))
                                dg.Item(9, lastrow).Value = " - " & Trim(tscholname.Text)
                                dg.Item(10, lastrow).Value = vals(j)
                                schn = schn + 1
                            ElseIf rbamount.Checked = True Then
                                ' Amount mode accepts the value only if it does not exceed the
                                ' source amount. For example, 10000 with 3000 gives -3000, while
                                ' 2000 with 3000 shows "Invalid amount" and leaves at once. Rows
                                ' added before that stay in dg, and the totals below are not
                                ' updated.
                                If Val(dg.Item(5, i).Value.ToString) >= Val(vals(j)) Then
                                    dg.Item(C, lastrow).Value = -1 * (CDbl(vals(j)))
                                    dg.Item(9, lastrow).Value = " - " & Trim(tscholname.Text)
                                    dg.Item(10, lastrow).Value = vals(j)
                                    schn = schn + 1
                                Else
                                    MsgBox("Invalid amount ...")
                                    Exit Sub
                                End If
                            End If
                        ElseIf C = 9 Or C = 10 Then
                        Else
                            dg.Item(C, lastrow).Value = dg.Item(C, i).Value
                        End If
                    Next C
                    lastrow = lastrow + 1
                End If
            Next i
        Next j
        ' "OSA" is appended to enr_STATUS only when at least one discount row was added.
        If schn > 0 Then
            enr_STATUS = enr_STATUS & "OSA"
        End If
        MsgBox("Schol applied for " & schn & " records.")

        ' The sum covers every row, including the new negative ones. Because sum is an Integer,
        ' each addition is rounded to a whole number.
        Dim sum As Integer = 0
        For i = 0 To dg.Rows.Count - 1
            sum = sum + dg.Item(5, i).Value
        Next
        lsc.Text = "Total rows " & dg.Rows.Count
        lfp.Text = "Total amount (WO tax) " & sum
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refills the name list from e_getschol for the chosen type. If the first cell contains
    ''' "Error", that text is shown and the old list stays.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScholType.SelectedIndexChanged
        If cmbScholType.SelectedItem.ToString <> "" Then
            Dim sqlParams(0) As SqlParameter

            sqlParams(0) = New SqlParameter("@scholtype", SqlDbType.VarChar, 50)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = cmbScholType.SelectedItem.ToString
            Dim dt11 As New DataTable
            dt11 = enrcheck("e_getschol", sqlParams)

            If dt11.Rows.Count > 0 Then
                If InStr(dt11.Rows(0).Item(0).ToString, "Error") > 0 Then
                    MsgBox(dt11.Rows(0).Item(0).ToString)
                    Return
                End If

                cmbScholName.Items.Clear()
                For i As Int16 = 0 To dt11.Rows.Count - 1
                    cmbScholName.Items.Add(dt11.Rows(i).Item(0).ToString)

                Next i
            End If
        End If
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScholName.SelectedIndexChanged
        If cmbScholName.SelectedItem.ToString <> "" Then

            ' A name containing "SIBLNG" needs a sibling check and a name containing "BETI" needs
            ' a gender check. Any other name enables Button4 straight away, before the rule lookup
            ' below.
            If cmbScholName.SelectedItem.ToString.ToUpper.Contains("SIBLNG") Then

                SiblingCnt = 0
                SiblingENo = InputBox("Enter your Sibling Enrollment No", "Sibling Verification") ' input ok or cancel

                ' The sibling number must be exactly 13 characters, and it is sent as a BigInt.
                ' The input box returns an empty string on Cancel, which fails this test.
                If Trim(SiblingENo) <> "" And Len(SiblingENo) = 13 Then

                    Dim dt As New DataTable
                    Dim sqlComm As New SqlCommand("sp_SiblingVerification")
                    sqlComm.CommandType = CommandType.StoredProcedure

                    sqlComm.Parameters.Clear()

                    Dim paramNo As New SqlParameter("@ENo", SqlDbType.BigInt)
                    paramNo.Direction = ParameterDirection.Input
                    paramNo.Value = Trim(SiblingENo)
                    sqlComm.Parameters.Add(paramNo)

                    Dim adp As New SqlDataAdapter(sqlComm)
                    sqlComm.Connection = OpenConnection4()
                    ' An Exit Sub inside this Try still runs Finally, so the connection is closed
                    ' on every path.
                    Try
                        adp.Fill(dt)
                        ' The procedure signals failure by putting "Error" in the first cell. That
                        ' disables Button4 and clears SiblingENo.
                        If InStr(dt.Rows(0).Item(0).ToString, "Error") > 0 Then
                            MsgBox(dt.Rows(0).Item(0).ToString)
                            Button4.Enabled = False
                            SiblingENo = ""
                            Exit Sub
                        Else
                            Button4.Enabled = True
                        End If

                    Catch ex As Exception
                        SiblingENo = ""
                        Button4.Enabled = False
                        dt.Columns.Add("desc", GetType(System.String))
                        dt.Rows.Add("Error " & ex.ToString)
                        MsgBox("Error " & ex.ToString)
                        Exit Sub
                    Finally
                        CloseConnection(sqlComm.Connection)
                    End Try
                Else
                    Button4.Enabled = False
                    SiblingENo = ""
                    MsgBox("Enter a valid Sibling Enrollment No")
                    Exit Sub
                End If
            ElseIf cmbScholName.SelectedItem.ToString.ToUpper.Contains("BETI") Then

                BetiCnt = 0
                Dim dt1 As New DataTable
                Dim sqlComm As New SqlCommand("sp_BetiVerification")
                sqlComm.CommandType = CommandType.StoredProcedure

                sqlComm.Parameters.Clear()

                Dim paramNo As New SqlParameter("@RegOrENo", SqlDbType.BigInt)
                paramNo.Direction = ParameterDirection.Input
                ' The registration number is used unless it is DBNull, in which case the
                ' enrollment number is sent.
                If Not IsDBNull(current_regno) Then
                    paramNo.Value = current_regno
                Else
                    paramNo.Value = current_eno
                End If
                sqlComm.Parameters.Add(paramNo)

                Dim adp As New SqlDataAdapter(sqlComm)
                sqlComm.Connection = OpenConnection4()
                Try
                    adp.Fill(dt1)
                    ' Any first cell containing "F" counts as a girl. If the call throws, the
                    ' empty Catch leaves Button4 as it was and the rule lookup still runs.
                    If InStr(dt1.Rows(0).Item(0).ToString, "F") > 0 Then
                        Button4.Enabled = True
                    Else
                        MsgBox("This student is not a girl as per the registration data. Please contact corporate office.")
                        Button4.Enabled = False
                        Exit Sub
                    End If

                Catch ex As Exception

                Finally
                    CloseConnection(sqlComm.Connection)
                End Try

            Else
                Button4.Enabled = True
            End If

            Dim sqlParams(1) As SqlParameter

            sqlParams(0) = New SqlParameter("@scholtype", SqlDbType.VarChar, 50)
            sqlParams(0).Direction = ParameterDirection.Input
            sqlParams(0).Value = cmbScholType.SelectedItem.ToString

            sqlParams(1) = New SqlParameter("@scholgroup", SqlDbType.VarChar, 250)
            sqlParams(1).Direction = ParameterDirection.Input
            sqlParams(1).Value = cmbScholName.SelectedItem.ToString

            Dim dt11 As New DataTable
            ' e_getschol1 returns one row per fee head. Column 0 is the head, 1 is the PER marker,
            ' 2 is the value, 3 lists programs and 4 lists centres.
            dt11 = enrcheck("e_getschol1", sqlParams)

            If dt11.Rows.Count > 0 Then
                If InStr(dt11.Rows(0).Item(0).ToString, "Error") > 0 Then
                    MsgBox(dt11.Rows(0).Item(0).ToString)
                    Return
                End If
                Dim schol_head As String = ""
                Dim schol_per As String = ""
                For i As Int16 = 0 To dt11.Rows.Count - 1
                    schol_head = schol_head + dt11.Rows(i).Item(0).ToString + ","
                    schol_per = schol_per + dt11.Rows(i).Item(2).ToString + ","

                    ' This is set for each row, so the PER marker of the last row decides between
                    ' RadioButton1 (percent) and RadioButton2.
                    If UCase(Trim(dt11.Rows(i).Item(1).ToString)) = "PER" Then
                        RadioButton1.Checked = True
                    Else
                        RadioButton2.Checked = True
                    End If


                    ' "*" allows every program. Otherwise the current program only has to appear
                    ' as a substring of the list. If a row fails, the handler leaves before the
                    ' text boxes are updated, so they keep their earlier contents.
                    If dt11.Rows(i).Item(3).ToString = "*" Or InStr(dt11.Rows(i).Item(3).ToString, current_program) > 0 Then
                    Else
                        MsgBox("Selected Schol/Waiver/Concession not eligible for current program.")
                        Button4.Enabled = False
                        Exit Sub
                    End If

                    If dt11.Rows(i).Item(4).ToString = "*" Or InStr(dt11.Rows(i).Item(4).ToString, current_centre) > 0 Then
                    Else
                        MsgBox("Selected Schol/Waiver/Concession not eligible for current study centre.")
                        Button4.Enabled = False
                        Exit Sub
                    End If

                Next i
                ' Heads and values are built with a trailing comma that is trimmed here. For
                ' example, rows (Tuition, 50) and (Lab, 10) give "Tuition,Lab" and "50,10".
                TextBox2.Text = schol_head.TrimEnd(",")
                TextBox1.Text = schol_per.TrimEnd(",")
            End If

        Else
            MsgBox("Please select a Name")
        End If
    End Sub

    ''' <summary>
    ''' All scholarship counters change inside CheckMoreScholarship, so every click that returns
    ''' "OK" uses up one slot of the limit.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim schn As Int32 = 0
        RetVal = CheckMoreScholarship()

        If RetVal = "Not Beti" Then
            MsgBox("Candidate is not eligible for BETI Scholarship.")
        ElseIf RetVal.ToUpper = "OK" Then
            schn = schn + 1
            schol_head = TextBox2.Text & ","
            schol_per = TextBox1.Text & ","
            If RadioButton1.Checked = True Then
                schol_type = "P"
            ElseIf RadioButton2.Checked = True Then
                schol_type = "N"
            End If

            ' Compares comma counts, so "Tuition,Lab," against "50," gives 2 against 1 and is
            ' rejected before splitting.
            If (Len(schol_head) - Len(Replace(schol_head, ",", ""))) <> (Len(schol_per) - Len(Replace(schol_per, ",", ""))) Then
                MsgBox("Fee heads and values not matching.")
                Exit Sub
            End If
            ' The trailing comma added above makes each split end with an empty element, so both
            ' arrays are one longer than the number of heads.
            Dim proname() As String = schol_head.Split(",")
            Dim val() As String = schol_per.Split(",")
            If proname.Length <> val.Length Then
                MsgBox("Fee head and schol per mismatch")
                Return
            Else
            End If
        ElseIf RetVal.Contains("Exc1") Then
            MsgBox("Excep: " & RetVal)
        Else
            MsgBox("Sorry, the number of scholarship is exceeded / Invalid Scholarship selected.")
        End If
    End Sub

    ''' <summary>
    ''' Sends the chosen scholarship and the values from TextBox1 and TextBox2 to the counting
    ''' procedure. Its first row gives gender and status, and this form's counters then decide the
    ''' result.
    ''' </summary>
    Private Function CheckMoreScholarship() As String
        Dim dt As New DataTable
        Dim sqlComm As New SqlCommand("sp_Check_Sov_CheckNoOfMorescholarships")
        sqlComm.CommandType = CommandType.StoredProcedure

        sqlComm.Parameters.Clear()

        Dim paramNo As New SqlParameter("@RegOrENo", SqlDbType.VarChar)
        paramNo.Direction = ParameterDirection.Input
        paramNo.Value = tr.Text.ToString
        sqlComm.Parameters.Add(paramNo)

        sqlComm.Parameters.AddWithValue("@ScholType", cmbScholType.Text.ToString)
        sqlComm.Parameters.AddWithValue("@ScholName", cmbScholName.Text.ToString)
        sqlComm.Parameters.AddWithValue("@OtherScholarship", txtOtherSchol.Text.ToString)
        sqlComm.Parameters.AddWithValue("@ScholValues", TextBox1.Text.ToString)
        sqlComm.Parameters.AddWithValue("@Feeheads", TextBox2.Text.ToString)
        sqlComm.Parameters.AddWithValue("@LoginUser", DEFAULTUSER)

        ' @PerOrVal is sent only when one of the two radio buttons is checked; otherwise the
        ' parameter is left out.
        If RadioButton1.Checked Then
            sqlComm.Parameters.AddWithValue("@PerOrVal", "Per")
        ElseIf RadioButton2.Checked Then
            sqlComm.Parameters.AddWithValue("@PerOrVal", "Val")
        End If


        sqlComm.Parameters.AddWithValue("@InsertedVia", "Online Eno - Sov-Feecal2A More Schol")

        Dim adp As New SqlDataAdapter(sqlComm)
        sqlComm.Connection = OpenConnection4()
        ' Gender and OutMsg are fields; they are reset here so a failed fill gives "NA".
        Gender = "NA"
        OutMsg = "NA"
        Try
            adp.Fill(dt)
            Gender = dt.Rows(0).Item(0).ToString
            OutMsg = dt.Rows(0).Item(1).ToString
        Catch ex As Exception

        Finally
            CloseConnection(sqlComm.Connection)
        End Try

        ' Girls may take up to 3 in total, at most one each of sibling, Beti and other. Status
        ' must be exactly "Ok", matched case-sensitively. For example, sibling, then Beti, then
        ' one other gives ScholarshipCnt 3, and a fourth gives "NA".
        If Gender = "F" And ScholarshipCnt < 3 And OutMsg = "Ok" Then
            If SiblingCnt = 0 And cmbScholName.SelectedItem.ToString.ToUpper.Contains("SIBLNG") Then
                ScholarshipCnt = ScholarshipCnt + 1
                SiblingCnt = SiblingCnt + 1
                RetVal = "OK"
            ElseIf BetiCnt = 0 And cmbScholName.SelectedItem.ToString.ToUpper.Contains("BETI") Then
                ScholarshipCnt = ScholarshipCnt + 1
                BetiCnt = BetiCnt + 1
                RetVal = "OK"
            ElseIf BetiMoreScholarshipCnt = 0 And Not cmbScholName.SelectedItem.ToString.ToUpper.Contains("SIBLNG") And Not cmbScholName.SelectedItem.ToString.ToUpper.Contains("BETI") Then
                ScholarshipCnt = ScholarshipCnt + 1
                BetiMoreScholarshipCnt = BetiMoreScholarshipCnt + 1
                RetVal = "OK"
            Else
                RetVal = "NA"
            End If
        ElseIf Gender = "M" And ScholarshipCnt < 2 And OutMsg = "Ok" Then
            If SiblingCnt = 0 And cmbScholName.SelectedItem.ToString.ToUpper.Contains("SIBLNG") Then
                ScholarshipCnt = ScholarshipCnt + 1
                MoreScholarshipCnt = MoreScholarshipCnt + 1
                SiblingCnt = SiblingCnt + 1
                RetVal = "OK"
            ElseIf MoreScholarshipCnt < 2 And Not cmbScholName.SelectedItem.ToString.ToUpper.Contains("SIBLNG") Then
                ScholarshipCnt = ScholarshipCnt + 1
                MoreScholarshipCnt = MoreScholarshipCnt + 1
                RetVal = "OK"
            Else
                RetVal = "NA"
            End If
        Else
            RetVal = "NA"
        End If

        ' A boy choosing a Beti name passes the "other" branch above. The increments are undone
        ' here and "Not Beti" is returned instead.
        If Gender = "M" And cmbScholName.SelectedItem.ToString.ToUpper.Contains("BETI") Then
            If RetVal = "OK" And ScholarshipCnt > 0 Then
                ScholarshipCnt = ScholarshipCnt - 1
            End If
            If RetVal = "OK" And MoreScholarshipCnt > 0 Then
                MoreScholarshipCnt = MoreScholarshipCnt - 1
            End If
            RetVal = "Not Beti"
        ElseIf RetVal = "OK" Then
            ' Each accepted name is appended on a new line, and the count label shows the running
            ' ScholarshipCnt.
            If lblScholNames.Text = "" Then
                lblScholNames.Text = cmbScholName.Text
            Else
                lblScholNames.Text = lblScholNames.Text & Environment.NewLine & cmbScholName.Text
            End If
            lblScholCnt.Text = "No. of Scholarship applied " & ScholarshipCnt.ToString
        End If

        Return RetVal
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Percent mode selects rb_applyA and disables GroupBox3. Leaving percent mode clears rb_applyA
    ''' and enables GroupBox3.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            rb_applyA.Checked = True
            GroupBox3.Enabled = False
        Else
            rb_applyA.Checked = False
            GroupBox3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' rb_apply1 is set in both branches, so only the GroupBox3 state follows RadioButton2.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            rb_apply1.Checked = True
            GroupBox3.Enabled = True
        Else
            rb_apply1.Checked = True
            GroupBox3.Enabled = False
        End If
    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub
End Class
