' Recalculates a schedule grid (board) and a status grid (dgstatus) whenever a board cell edit
' ends, and opens report views from three buttons. The edit handler parses the From and To codes
' in columns 16 and 17 and carries them down the rows. It keeps each row's total and difference in
' columns 12 and 13 and checks column totals against dgstatus. Typing MATRIC in column 14 fills
' columns 3 to 11 of that row from the sp_matric procedure through enrcheck. Each button passes
' the chosen date, centre code, test name and mode to viewrepl, sets REPORTNUMBER and a title, and
' then hosts viewrepl inside Home.Panel7.
Imports System.Data.SqlClient
Partial Public Class testschedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Board columns 3 to 11 map to dgstatus columns 1 to 9. Row 0 minus row 1 is the ceiling for a
    ''' board column's total. Row 2 holds the accepted total and row 3 the remainder. Column 10 of
    ''' row 2 holds the total of columns 1 to 9.
    ''' </summary>
    Friend WithEvents dgstatus As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel

    ''' <summary>
    ''' The row and column come from CurrentCell. Both code columns are parsed on every edit, before
    ''' the handler branches on the edited column, so editing either column recomputes both
    ''' sequences.
    ''' </summary>
    Private Sub board_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles board.CellEndEdit
        Dim x As Integer = board.CurrentCell.ColumnIndex
        Dim y As Integer = board.CurrentCell.RowIndex
        Dim i, j, k, m, n, ii As Integer
        Dim Fspacer As String = ""
        Dim TOspacer As String = ""
        Dim FValue As Integer = 0
        Dim TOValue As Integer = 0
        Dim Flength As Integer
        Dim Tolength As Integer
        ' IsNothing is checked first so that an empty cell is never compared with "".
        If Not IsNothing(board.Item(16, y).Value) Then
            If Not board.Item(16, y).Value = "" Then
                Flength = board.Item(16, y).Value.ToString().Length()
                ' Non-digits are gathered to the front as the prefix and the digits form the
                ' number. For example "AB0042" gives prefix "AB", value 42 and a width of 4
                ' digits. A text with no digits gives a value of 0.
                FValue = Val(System.Text.RegularExpressions.Regex.Replace(board.Item(16, y).Value.ToString(), "[^\d]", ""))
                Fspacer = System.Text.RegularExpressions.Regex.Replace(board.Item(16, y).Value.ToString(), "[\d]", "")
                Flength = Flength - Fspacer.ToString().Length()
            End If
        End If
        If Not IsNothing(board.Item(17, y).Value) Then
            If Not board.Item(17, y).Value = "" Then
                ' The To code is split the same way: its non-digit prefix, its numeric value, and
                ' its digit count as the padding width.
                Tolength = board.Item(17, y).Value.ToString().Length()
                TOValue = Val(System.Text.RegularExpressions.Regex.Replace(board.Item(17, y).Value.ToString(), "[^\d]", ""))
                TOspacer = System.Text.RegularExpressions.Regex.Replace(board.Item(17, y).Value.ToString(), "[\d]", "")
                Tolength = Tolength - TOspacer.ToString().Length()
            End If
        End If
        Select Case (x)
            Case 16, 17
                ' A code with no digits, or only zeros, has a value of 0, so nothing is carried
                ' down the rows.
                If (FValue > 0) Then
                    For i = y + 1 To board.RowCount - 1
                        ' Each row below gets the previous row's value plus the previous row's
                        ' column 12. For example, a value of 42 with 30 in column 12 of row y
                        ' gives 72 for row y+1.
                        FValue = FValue + board.Item(12, i - 1).Value
                        ' "00000" & "72" is "0000072", and its last 4 characters give "0072", so
                        ' the cell becomes "AB0072". If the width is more than five greater than
                        ' the value's digit count, the start index is negative and Substring
                        ' throws.
                        board.Item(16, i).Value = Fspacer & ("00000" & FValue.ToString()).ToString().Substring(("00000" & FValue.ToString()).ToString().Length() - Flength)
                    Next
                End If
                If (TOValue > 0) Then
                    For i = y + 1 To board.RowCount - 1
                        ' The To sequence advances by column 12 less columns 3 and 4 of the
                        ' previous row. For example, 30 - (5 + 3) adds 22.
                        TOValue = TOValue + (board.Item(12, i - 1).Value - (Val(board.Item(3, i - 1).Value) + Val(board.Item(4, i - 1).Value)))
                        board.Item(17, i).Value = TOspacer & ("00000" & TOValue.ToString()).ToString().Substring(("00000" & TOValue.ToString()).ToString().Length() - Tolength)
                    Next
                End If
            ' An edit to the row's base figure (column 1) or to any part column (3 to 11)
            ' refreshes that row's total and difference.
            Case 1, 3, 4, 5, 6, 7, 8, 9, 10, 11
                ' Val treats a blank or non-numeric cell as 0, so empty parts don't break the sum.
                board.Item(12, y).Value = Val(board.Item(3, y).Value) + Val(board.Item(4, y).Value) + Val(board.Item(5, y).Value) + Val(board.Item(6, y).Value) + Val(board.Item(7, y).Value) + Val(board.Item(8, y).Value) + Val(board.Item(9, y).Value) + Val(board.Item(10, y).Value) + Val(board.Item(11, y).Value)

                ' Column 13 is column 1 minus the total. For example, 50 - 45 = 5 is shown green,
                ' 0 royal blue, and a negative value red.
                board.Item(13, y).Value = Val(board.Item(1, y).Value) - Val(board.Item(12, y).Value)
                If Val(board.Item(13, y).Value) > 0 Then
                    board.Item(13, y).Style.ForeColor = Color.Green
                ElseIf Val(board.Item(13, y).Value) = 0 Then
                    board.Item(13, y).Style.ForeColor = Color.RoyalBlue
                ElseIf Val(board.Item(13, y).Value) < 0 Then
                    board.Item(13, y).Style.ForeColor = Color.Red
                Else
                    board.Item(13, y).Style.ForeColor = Color.Black
                End If
                ' Column 1 is excluded here, so only part-column edits touch dgstatus.
                If x = 3 Or x = 4 Or x = 5 Or x = 6 Or x = 7 Or x = 8 Or x = 9 Or x = 10 Or x = 11 Then
                    Dim sum As Integer = 0
                    ' The whole column is summed across all rows, not just the edited row.
                    For j = 0 To board.Rows.Count - 1 Step 1
                        sum = sum + Val(board.Item(x, j).Value())
                    Next


                    ' Board column x is checked against dgstatus column x-2. With 100 in row 0 and
                    ' 20 in row 1, a total of 75 is stored in row 2. A total of 85 only turns the
                    ' edited cell red, and row 2 keeps its old value.
                    If (sum <= Val(dgstatus.Item(x - 2, 0).Value) - Val(dgstatus.Item(x - 2, 1).Value)) Then
                        dgstatus.Item(x - 2, 2).Value() = sum
                        ' Setting the whole column back to black also clears red marks left by
                        ' earlier rejected edits.
                        For k = 0 To board.Rows.Count - 1 Step 1
                            board.Item(x, k).Style.ForeColor = Color.Black
                        Next
                    Else
                        board.Item(x, y).Style.ForeColor = Color.Red
                    End If

                    ' Row 3 becomes row 0 - (row 1 + row 2) for every status column from 1 onward.
                    For i = 1 To dgstatus.Columns.Count - 1 Step 1
                        dgstatus.Item(i, 3).Value() = Val(dgstatus.Item(i, 0).Value()) - (Val(dgstatus.Item(i, 1).Value()) + Val(dgstatus.Item(i, 2).Value()))
                    Next
                    ' Column 10 of row 2 is rebuilt as the sum of the accepted totals in columns 1
                    ' to 9.
                    dgstatus.Item(10, 2).Value() = Val(dgstatus.Item(1, 2).Value()) + Val(dgstatus.Item(2, 2).Value()) + Val(dgstatus.Item(3, 2).Value()) + Val(dgstatus.Item(4, 2).Value()) + Val(dgstatus.Item(5, 2).Value()) + Val(dgstatus.Item(6, 2).Value()) + Val(dgstatus.Item(7, 2).Value()) + Val(dgstatus.Item(8, 2).Value()) + Val(dgstatus.Item(9, 2).Value())
                End If
        End Select
        Dim current_testdate As DateTime
        If x = 14 Then
            'Enrollment Number Check 

            If Trim(board.Item(14, y).Value) = "" Then

            Else
                ' The text is trimmed and upper-cased, so "matric " also matches. Any other text
                ' does nothing.
                Select Case UCase(Trim(board.Item(14, y).Value))
                    Case "MATRIC"
                        ' The date box must hold a dd-MM-yyyy date here, or ParseExact throws.
                        current_testdate = DateTime.ParseExact(cmbtdate.Text.ToString(), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
                        Dim current_dates = current_testdate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
                        Dim enrmtable As New DataTable
                        Dim parameters(1) As SqlParameter
                        parameters(0) = New SqlParameter("@testdate", SqlDbType.NVarChar, 20)
                        parameters(0).Direction = ParameterDirection.Input
                        ' Both branches produce a yyyy-MM-dd string. ParseExact has already
                        ' accepted the text as dd-MM-yyyy, so the fixed Substring positions (year
                        ' at 6, month at 3, day at 0) are within range.
                        If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                            parameters(0).Value = cmbtdate.Text.Substring(6, 4).ToString() & "-" & cmbtdate.Text.Substring(3, 2).ToString() & "-" & cmbtdate.Text.Substring(0, 2).ToString()
                        Else
                            parameters(0).Value = current_dates
                        End If

                        parameters(1) = New SqlParameter("@testcentre", SqlDbType.NVarChar, 20)
                        parameters(1).Direction = ParameterDirection.Input
                        ' The centre code is the text before the first colon. Text without a colon
                        ' gives IndexOf -1, and Substring then throws.
                        parameters(1).Value = cmbtest.Text.ToString().Substring(0, cmbtest.Text.IndexOf(":"))


                        enrmtable = enrcheck("sp_matric", parameters)
                        If enrmtable.Rows.Count > 0 Then
                            ' An error is detected only from the first column of the first
                            ' returned row. Its text is shown as is, and the board is left
                            ' unchanged.
                            If InStr(enrmtable.Rows(0).Item(0).ToString(), "Error") > 0 Then
                                MsgBox(enrmtable.Rows(0).Item(0).ToString())
                            Else
                                Dim slot As Integer = 0
                                Dim flag As Integer = 3
                                ' Each returned row pairs a code with a value. Codes "05" to "13"
                                ' go to board columns 3 to 11 of the edited row, so "05" fills
                                ' column 3 and "13" fills column 11. Unknown codes are ignored,
                                ' and a repeated code keeps the last row's value.
                                For slot = 0 To enrmtable.Rows.Count - 1
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "05" Then board.Item(3, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "06" Then board.Item(4, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "07" Then board.Item(5, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "08" Then board.Item(6, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "09" Then board.Item(7, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "10" Then board.Item(8, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "11" Then board.Item(9, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "12" Then board.Item(10, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                    If enrmtable.Rows.Item(slot).Item(0).ToString() = "13" Then board.Item(11, y).Value = enrmtable.Rows.Item(slot).Item(1)
                                Next
                            End If

                        End If

                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the consolidated sheet view as report 2.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim current_testdate As DateTime
        ' The date is parsed after the emptiness check, and must then be a valid dd-MM-yyyy
        ' date.
        ' The centre text needs at least three characters.
        If cmbtdate.Text.ToString() <> "" AndAlso cmbtest.Text.ToString().Length >= 3 Then
            current_testdate = DateTime.ParseExact(cmbtdate.Text.ToString(), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim current_dates = current_testdate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            ' The date is built the same way as in the MATRIC lookup, so the view receives a
            ' yyyy-MM-dd string in both branches.
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = cmbtdate.Text.Substring(6, 4).ToString() & "-" & cmbtdate.Text.Substring(3, 2).ToString() & "-" & cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = current_dates
            End If
            ' A centre text of three or more characters passes the guard, but it still needs a
            ' colon or Substring throws.
            viewrepl.current_testcentre = cmbtest.Text.ToString().Substring(0, cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = cmbTestName.Text.ToString()
            ' The three branches cover all four checkbox states: both or neither checked give
            ' "All", and exactly one checked gives that mode.
            If (chkFresh.Checked And chkEnrolled.Checked) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf chkFresh.Checked And chkEnrolled.Checked = False Then
                viewrepl.Mode = "Fresh"
            ElseIf chkFresh.Checked = False And chkEnrolled.Checked Then
                viewrepl.Mode = "Enrolled"
            End If
            REPORTNUMBER = 2
            viewrepl.Label1.Text = "View - Consolidated Main Door Sheet"
            ' TopLevel must be False before the form is added to another control's Controls
            ' collection, because WinForms refuses to add a top-level form as a child. Clearing
            ' the panel first removes whatever view was hosted there before.
            viewrepl.TopLevel = False
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()
        End If
    End Sub
    ''' <summary>
    ''' Follows the same steps as Button6_Click. Only the report number (3) and the title differ.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim current_testdate As DateTime
        Dim current_dates As String
        If cmbtdate.Text.ToString() <> "" AndAlso cmbtest.Text.ToString().Length >= 3 Then
            current_testdate = DateTime.ParseExact(cmbtdate.Text.ToString(), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            current_dates = current_testdate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = cmbtdate.Text.Substring(6, 4).ToString() & "-" & cmbtdate.Text.Substring(3, 2).ToString() & "-" & cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = current_dates
            End If
            viewrepl.current_testcentre = cmbtest.Text.ToString().Substring(0, cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = cmbTestName.Text.ToString()
            If (chkFresh.Checked And chkEnrolled.Checked) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf chkFresh.Checked And chkEnrolled.Checked = False Then
                viewrepl.Mode = "Fresh"
            ElseIf chkFresh.Checked = False And chkEnrolled.Checked Then
                viewrepl.Mode = "Enrolled"
            End If
            ' Set before the view is shown, so the hosted view is displayed with this report
            ' number already in place.
            REPORTNUMBER = 3
            viewrepl.Label1.Text = "View - Main Door Sheets"
            viewrepl.TopLevel = False
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()

        End If
    End Sub
    ''' <summary>
    ''' Follows the same steps as Button6_Click, with report number 4 and the room sheet title.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click


        Dim current_testdate As DateTime
        If cmbtdate.Text.ToString() <> "" AndAlso cmbtest.Text.ToString().Length >= 3 Then
            current_testdate = DateTime.ParseExact(cmbtdate.Text.ToString(), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim current_dates = current_testdate.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                viewrepl.current_testdate = cmbtdate.Text.Substring(6, 4).ToString() & "-" & cmbtdate.Text.Substring(3, 2).ToString() & "-" & cmbtdate.Text.Substring(0, 2).ToString()
            Else
                viewrepl.current_testdate = current_dates
            End If
            viewrepl.current_testcentre = cmbtest.Text.ToString().Substring(0, cmbtest.Text.IndexOf(":"))
            viewrepl.TestName = cmbTestName.Text.ToString()
            If (chkFresh.Checked And chkEnrolled.Checked) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                viewrepl.Mode = "All"
            ElseIf chkFresh.Checked And chkEnrolled.Checked = False Then
                viewrepl.Mode = "Fresh"
            ElseIf chkFresh.Checked = False And chkEnrolled.Checked Then
                viewrepl.Mode = "Enrolled"
            End If
            REPORTNUMBER = 4
            viewrepl.Label1.Text = "View - Room Door Sheets"
            viewrepl.TopLevel = False
            ' The panel is cleared before the view is added again, so only one hosted view is
            ' present at a time.
            Home.Panel7.Controls.Clear()
            Home.Panel7.Controls.Add(viewrepl)
            viewrepl.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            viewrepl.Dock = DockStyle.Fill
            viewrepl.Show()

        End If
    End Sub
End Class
