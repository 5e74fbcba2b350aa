' Lays out a seating plan for one test date and test centre as a grid of rooms, then saves it and
' finalises it through stored procedures. The generate button validates the session and room
' counts and builds one numbered grid row per room. Save first reads the last set number from
' sp_getsetno, then inserts every grid row under the next set number with sp_insertseatingplan.
' Finalise prefixes numeric room names, runs savenow, and then calls sp_plan2. All three
' stored-procedure calls share the same date, centre, test name and Mode values taken from the
' selector controls.
Partial Public Class testschedule
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbtest As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Its text must be in dd-MM-yyyy form: it is parsed with ParseExact and also sliced at fixed
    ''' positions 0, 3 and 6.
    ''' </summary>
    Friend WithEvents cmbtdate As System.Windows.Forms.ComboBox
    Friend WithEvents class13 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Columns are read by index when saving: 0 row number, 1 capacity, 2 room name, 3 to 11 the
    ''' counts for classes 5 to 13, 12 allocated, 13 remaining, 14 pref, 15 pattern, 16 and 17 the
    ''' two OMR values.
    ''' </summary>
    Friend WithEvents board As System.Windows.Forms.DataGridView
    Friend WithEvents capacity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents roomname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pattern As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents omr1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents omr2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sessions As System.Windows.Forms.TextBox
    Friend WithEvents availroom As System.Windows.Forms.TextBox
    Friend WithEvents cmbTestName As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnrolled As System.Windows.Forms.CheckBox
    Friend WithEvents chkFresh As System.Windows.Forms.CheckBox

    Private Sub btnsave_Click(sender As System.Object, e As System.EventArgs) Handles btnsave.Click
        ' Nothing happens unless the grid has rows and both the date and the test centre are
        ' chosen; no message is shown in that case.
        If board.Rows.Count >= 1 And cmbtdate.Text <> "" And cmbtest.Text <> "" Then
            ' checkvalues returns an empty string when the counts are fine, so only a message
            ' containing "Error" stops the save.
            Dim err = checkvalues()
            If InStr(err, "Error") > 0 Then
                MsgBox(err.ToString)
                Exit Sub
            End If

            ' ParseExact throws on text that is not exactly dd-MM-yyyy, and it runs before either
            ' date branch below. For example, "05-03-2024" becomes "2024-03-05".
            Dim datee = DateTime.ParseExact(cmbtdate.Text.ToString, "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim testDate = datee.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            Dim dt2 As New DataTable

            Dim sqlparam1(3) As SqlClient.SqlParameter

            sqlparam1(0) = New SqlClient.SqlParameter("@testdate", SqlDbType.NVarChar, 20)
            sqlparam1(0).Direction = ParameterDirection.Input
            ' For these two DEFAULTRCCODE values the ISO date is built by slicing the text: year
            ' at 6, month at 3, day at 0. For a valid date this gives the same string as testDate.
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                sqlparam1(0).Value = cmbtdate.Text.Substring(6, 4).ToString + "-" + cmbtdate.Text.Substring(3, 2).ToString + "-" + cmbtdate.Text.Substring(0, 2).ToString
            Else
                sqlparam1(0).Value = testDate
            End If

            sqlparam1(1) = New SqlClient.SqlParameter("@testcentre", SqlDbType.NVarChar, 20)
            sqlparam1(1).Direction = ParameterDirection.Input
            sqlparam1(1).Value = cmbtest.Text.ToString.Substring(0, cmbtest.Text.IndexOf(":"))

            sqlparam1(2) = New SqlClient.SqlParameter("@TestName", SqlDbType.NVarChar, 190)
            sqlparam1(2).Direction = ParameterDirection.Input
            sqlparam1(2).Value = cmbTestName.Text.ToString

            sqlparam1(3) = New SqlClient.SqlParameter("@Mode", SqlDbType.NVarChar, 50)
            sqlparam1(3).Direction = ParameterDirection.Input

            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                sqlparam1(3).Value = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                sqlparam1(3).Value = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                sqlparam1(3).Value = "Enrolled"
            End If
            ' sp_getsetno is called with the same date, centre, test name and Mode as the inserts.
            ' Its first cell is the highest existing set number.
            dt2 = enrcheck("sp_getsetno", sqlparam1)
            Dim obj1 = 0
            ' The new set number is one past the returned value, or 1 when no row comes back. For
            ' example, a stored value of 4 gives set 5.
            If dt2.Rows.Count > 0 Then
                obj1 = dt2.Rows(0).Item(0) + 1
            Else
                obj1 = obj1 + 1
            End If
            Dim row = 0
            Dim count As Integer = 0
            ' Each grid row is inserted separately under the same set number obj1. If a later row
            ' fails, rows already inserted stay saved.
            For row = 0 To board.Rows.Count - 1
                Dim sqlparam(22) As SqlClient.SqlParameter

                sqlparam(0) = New SqlClient.SqlParameter("@slno", SqlDbType.Int)
                sqlparam(0).Direction = ParameterDirection.Input
                ' The row number was filled in by Button2_Click, starting at 1.
                sqlparam(0).Value = Trim(board.Item(0, row).Value)

                sqlparam(1) = New SqlClient.SqlParameter("@capacity", SqlDbType.Int)
                sqlparam(1).Direction = ParameterDirection.Input
                ' Empty cells are sent as DBNull so the stored procedure receives SQL NULL instead
                ' of an empty or zero value.
                If IsNothing(board.Item(1, row).Value) Then
                    sqlparam(1).Value = DBNull.Value
                Else
                    sqlparam(1).Value = Trim(board.Item(1, row).Value)
                End If

                sqlparam(2) = New SqlClient.SqlParameter("@roomname", SqlDbType.NVarChar, 250)
                sqlparam(2).Direction = ParameterDirection.Input
                If IsNothing(board.Item(2, row).Value) Then
                    sqlparam(2).Value = DBNull.Value
                Else
                    sqlparam(2).Value = Trim(board.Item(2, row).Value.ToString())
                End If

                ' Grid columns 3 to 11 map in order to @class5 to @class13. The column index plus
                ' 2 gives the class number, which checkvalues also uses in its message.
                sqlparam(3) = New SqlClient.SqlParameter("@class5", SqlDbType.Int)
                sqlparam(3).Direction = ParameterDirection.Input
                If IsNothing(board.Item(3, row).Value) Then
                    sqlparam(3).Value = DBNull.Value
                Else
                    sqlparam(3).Value = Trim(board.Item(3, row).Value)
                End If

                sqlparam(4) = New SqlClient.SqlParameter("@class6", SqlDbType.Int)
                sqlparam(4).Direction = ParameterDirection.Input
                If IsNothing(board.Item(4, row).Value) Then
                    sqlparam(4).Value = DBNull.Value
                Else
                    sqlparam(4).Value = Trim(board.Item(4, row).Value)
                End If

                sqlparam(5) = New SqlClient.SqlParameter("@class7", SqlDbType.Int)
                sqlparam(5).Direction = ParameterDirection.Input
                If IsNothing(board.Item(5, row).Value) Then
                    sqlparam(5).Value = DBNull.Value
                Else
                    sqlparam(5).Value = Trim(board.Item(5, row).Value)
                End If

                sqlparam(6) = New SqlClient.SqlParameter("@class8", SqlDbType.Int)
                sqlparam(6).Direction = ParameterDirection.Input
                If IsNothing(board.Item(6, row).Value) Then
                    sqlparam(6).Value = DBNull.Value
                Else
                    sqlparam(6).Value = Trim(board.Item(6, row).Value)
                End If

                sqlparam(7) = New SqlClient.SqlParameter("@class9", SqlDbType.Int)
                sqlparam(7).Direction = ParameterDirection.Input
                If IsNothing(board.Item(7, row).Value) Then
                    sqlparam(7).Value = DBNull.Value
                Else
                    sqlparam(7).Value = Trim(board.Item(7, row).Value)
                End If

                sqlparam(8) = New SqlClient.SqlParameter("@class10", SqlDbType.Int)
                sqlparam(8).Direction = ParameterDirection.Input
                If IsNothing(board.Item(8, row).Value) Then
                    sqlparam(8).Value = DBNull.Value
                Else
                    sqlparam(8).Value = Trim(board.Item(8, row).Value)
                End If

                sqlparam(9) = New SqlClient.SqlParameter("@class11", SqlDbType.Int)
                sqlparam(9).Direction = ParameterDirection.Input
                If IsNothing(board.Item(9, row).Value) Then
                    sqlparam(9).Value = DBNull.Value
                Else
                    sqlparam(9).Value = Trim(board.Item(9, row).Value)
                End If

                sqlparam(10) = New SqlClient.SqlParameter("@class12", SqlDbType.Int)
                sqlparam(10).Direction = ParameterDirection.Input
                If IsNothing(board.Item(10, row).Value) Then
                    sqlparam(10).Value = DBNull.Value
                Else
                    sqlparam(10).Value = Trim(board.Item(10, row).Value)
                End If

                sqlparam(11) = New SqlClient.SqlParameter("@class13", SqlDbType.Int)
                sqlparam(11).Direction = ParameterDirection.Input
                If IsNothing(board.Item(11, row).Value) Then
                    sqlparam(11).Value = DBNull.Value
                Else
                    sqlparam(11).Value = Trim(board.Item(11, row).Value)
                End If


                sqlparam(12) = New SqlClient.SqlParameter("@allocated", SqlDbType.Int)
                sqlparam(12).Direction = ParameterDirection.Input
                ' The allocated and remaining columns are read-only after generation. Both Nothing
                ' and DBNull are treated as empty here, so a DBNull cell is never passed to Trim.
                If IsNothing(board.Item(12, row).Value) Or IsDBNull(board.Item(12, row).Value) Then
                    sqlparam(12).Value = DBNull.Value
                Else
                    sqlparam(12).Value = Trim(board.Item(12, row).Value)
                End If

                sqlparam(13) = New SqlClient.SqlParameter("@remaining", SqlDbType.Int)
                sqlparam(13).Direction = ParameterDirection.Input
                If IsNothing(board.Item(13, row).Value) Or IsDBNull(board.Item(13, row).Value) Then
                    sqlparam(13).Value = DBNull.Value
                Else
                    sqlparam(13).Value = Trim(board.Item(13, row).Value)
                End If


                sqlparam(14) = New SqlClient.SqlParameter("@pref", SqlDbType.NVarChar, 100)
                sqlparam(14).Direction = ParameterDirection.Input

                If IsNothing(board.Item(14, row).Value) Then
                    sqlparam(14).Value = DBNull.Value
                Else
                    sqlparam(14).Value = Trim(board.Item(14, row).Value.ToString())
                End If

                sqlparam(15) = New SqlClient.SqlParameter("@pattern", SqlDbType.NVarChar, 100)
                sqlparam(15).Direction = ParameterDirection.Input

                If IsNothing(board.Item(15, row).Value) Then
                    sqlparam(15).Value = DBNull.Value
                Else
                    sqlparam(15).Value = Trim(board.Item(15, row).Value.ToString())
                End If

                ' The date is computed the same way as for sp_getsetno, so every inserted row
                ' matches the set number that was looked up.
                sqlparam(16) = New SqlClient.SqlParameter("@testdate", SqlDbType.NVarChar, 10)
                sqlparam(16).Direction = ParameterDirection.Input
                If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                    sqlparam(16).Value = cmbtdate.Text.Substring(6, 4).ToString + "-" + cmbtdate.Text.Substring(3, 2).ToString + "-" + cmbtdate.Text.Substring(0, 2).ToString
                Else
                    sqlparam(16).Value = testDate
                End If

                sqlparam(17) = New SqlClient.SqlParameter("@testcentre", SqlDbType.NVarChar, 10)
                sqlparam(17).Direction = ParameterDirection.Input
                sqlparam(17).Value = Trim(cmbtest.Text).ToString.Substring(0, cmbtest.Text.IndexOf(":"))


                sqlparam(18) = New SqlClient.SqlParameter("@setno", SqlDbType.Int)
                sqlparam(18).Direction = ParameterDirection.Input
                ' Every row of this save gets the same set number, which groups them as one plan.
                sqlparam(18).Value = obj1

                sqlparam(19) = New SqlClient.SqlParameter("@omr1", SqlDbType.NVarChar, 15)
                sqlparam(19).Direction = ParameterDirection.Input
                ' Grid columns 16 and 17 feed @omr1 and @omr2. Parameter index and column index
                ' differ here because parameters 16 to 18 are the date, centre and set number.
                If IsNothing(board.Item(16, row).Value) Then
                    sqlparam(19).Value = DBNull.Value
                Else
                    sqlparam(19).Value = Trim(board.Item(16, row).Value.ToString())
                End If

                sqlparam(20) = New SqlClient.SqlParameter("@omr2", SqlDbType.NVarChar, 15)
                sqlparam(20).Direction = ParameterDirection.Input
                If IsNothing(board.Item(17, row).Value) Then
                    sqlparam(20).Value = DBNull.Value
                Else
                    sqlparam(20).Value = Trim(board.Item(17, row).Value.ToString())
                End If

                sqlparam(21) = New SqlClient.SqlParameter("@TestName", SqlDbType.NVarChar, 190)
                sqlparam(21).Direction = ParameterDirection.Input
                sqlparam(21).Value = cmbTestName.Text.ToString

                sqlparam(22) = New SqlClient.SqlParameter("@Mode", SqlDbType.NVarChar, 50)
                sqlparam(22).Direction = ParameterDirection.Input

                If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                    sqlparam(22).Value = "All"
                ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                    sqlparam(22).Value = "Fresh"
                ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                    sqlparam(22).Value = "Enrolled"
                End If

                ' On the first failing row the method shows a message and exits, so "Saved."
                ' appears only when every row was inserted.
                Try
                    Dim dt4 As New DataTable
                    dt4 = enrcheck("sp_insertseatingplan", sqlparam)
                Catch ex As Exception
                    MsgBox("Error in saving")
                    Exit Sub
                End Try


            Next
            MsgBox("Saved.")
        End If

    End Sub

    ''' <summary>
    ''' Scans every cell in columns 3 to 11 and reports the first one whose style colour is red,
    ''' treating red as the marker of a bad class count. For example, a red cell in column 5 returns
    ''' "Error in count of class 7". An empty string means no red cell was found.
    ''' </summary>
    Private Function checkvalues()
        Dim errmsg = ""
        ' Declared as Object, so the loop counters and the j + 2 arithmetic use late binding.
        Dim i As Object, j As Object
        For i = 0 To board.RowCount - 1
            For j = 3 To 11
                If CType(board.Item(j, i).Style.ForeColor, Color) = Color.Red Then
                    errmsg = "Error in count of class " + (j + 2).ToString
                    Return errmsg
                End If
            Next
        Next
        Return errmsg
    End Function

    ''' <summary>
    ''' Rebuilds the grid from scratch, with one row per available room. Any values already entered
    ''' are lost because all rows are cleared first.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        ' Val returns 0 for non-numeric text, so text such as "abc" is rejected here. The session
        ' count is only validated in this method.
        If Val(Trim(sessions.Text)) <= 0 Then
            MsgBox("Invalid sessions")
            Exit Sub
        End If
        ' Accepted room counts run from 1 to 100 inclusive. For example, 100 passes and 101 is
        ' rejected.
        If Val(Trim(availroom.Text)) <= 0 Or Val(Trim(availroom.Text)) > 100 Then
            MsgBox("Invalid number of rooms")
            Exit Sub
        End If

        board.Rows.Clear()

        Dim i As Object
        ' Row i gets the number i + 1. With 3 rooms, the rows are numbered 1, 2 and 3.
        For i = 0 To Val(Trim(availroom.Text)) - 1 Step 1
            board.Rows.Add(1)
            board.Item(0, i).Value = i + 1
        Next
        ' After generation the user can no longer add, delete or reorder rows or columns, so the
        ' row numbers stay continuous for the save loop.
        board.AllowUserToAddRows = False
        board.AllowUserToDeleteRows = False
        board.AllowUserToOrderColumns = False
        board.RowHeadersVisible = False
        ' The row number, allocated, remaining and pattern columns are locked against editing.
        board.Columns(0).ReadOnly = True
        board.Columns(12).ReadOnly = True
        board.Columns(13).ReadOnly = True
        board.Columns(15).ReadOnly = True
    End Sub


    ''' <summary>
    ''' Finalises the plan, but only when the date and the test centre are both chosen.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As System.EventArgs) Handles Button4.Click
        If cmbtdate.Text <> "" And cmbtest.Text <> "" Then

            Dim i As Integer = 0
            For i = 0 To board.RowCount - 1 Step 1
                ' A room name entered as a plain number is rewritten with a prefix before saving.
                ' For example, "12" becomes "Room 12", while "Hall A" is left unchanged.
                If Not IsNothing(board.Item(2, i).Value) Then
                    If IsNumeric(board.Item(2, i).Value) Then board.Item(2, i).Value = "Room " + board.Item(2, i).Value.ToString
                End If
            Next

            ' savenow runs first; finalising stops if its result contains "Error", so sp_plan2 is
            ' reached only after that step succeeds.
            If InStr(savenow(), "Error") > 0 Then
                MsgBox("Error  in saving.")
                Exit Sub
            End If

            Dim datee = DateTime.ParseExact(cmbtdate.Text.ToString, "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim testDate = datee.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            Dim dt2 As New DataTable
            ' These four parameters are built exactly as in btnsave_Click, including the Mode
            ' choice, so sp_plan2 receives the same date, centre, test name and Mode.
            Dim sqlparam1(3) As SqlClient.SqlParameter


            sqlparam1(0) = New SqlClient.SqlParameter("@testdate", SqlDbType.NVarChar, 20)
            sqlparam1(0).Direction = ParameterDirection.Input
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                sqlparam1(0).Value = cmbtdate.Text.Substring(6, 4).ToString + "-" + cmbtdate.Text.Substring(3, 2).ToString + "-" + cmbtdate.Text.Substring(0, 2).ToString
            Else
                sqlparam1(0).Value = testDate
            End If
            sqlparam1(1) = New SqlClient.SqlParameter("@testcentre", SqlDbType.NVarChar, 20)
            sqlparam1(1).Direction = ParameterDirection.Input
            sqlparam1(1).Value = cmbtest.Text.ToString.Substring(0, cmbtest.Text.IndexOf(":"))

            sqlparam1(2) = New SqlClient.SqlParameter("@TestName", SqlDbType.NVarChar, 190)
            sqlparam1(2).Direction = ParameterDirection.Input
            sqlparam1(2).Value = cmbTestName.Text.ToString

            sqlparam1(3) = New SqlClient.SqlParameter("@Mode", SqlDbType.NVarChar, 50)
            sqlparam1(3).Direction = ParameterDirection.Input

            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                sqlparam1(3).Value = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                sqlparam1(3).Value = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                sqlparam1(3).Value = "Enrolled"
            End If

            ' The form is disabled while sp_plan2 runs so it cannot be clicked again during the
            ' call. It is re-enabled on both the success path and the error path.
            Me.Enabled = False
            Try
                dt2 = enrcheck("sp_plan2", sqlparam1)
                ' The confirmation is shown before the form is re-enabled, so the form stays
                ' disabled until the message is dismissed.
                MsgBox("Finalised.")
                Me.Enabled = True
            Catch ex As Exception
                MsgBox("Error in saving")
                Me.Enabled = True

                Exit Sub
            End Try

        End If

    End Sub

End Class
