' Clicking the retrieve button fills the board grid with a seating plan and keeps the dgstatus
' grid's seat counts in step with it. The handler first runs loadstatusdg, so that runs before any
' dgstatus cell is read. It then builds four parameters from the chosen date, centre, test name
' and the fresh/enrolled boxes, and runs sp_getseatingplan through enrcheck. As each cell is
' copied in, it recomputes that row's total and balance. For columns 3 to 11 it also sums the
' whole column, checks the sum against dgstatus and updates that grid's used and remaining rows.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization


Partial Public Class testschedule
    Inherits System.Windows.Forms.Form

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If (cmbtdate.Text <> "" And cmbtest.Text <> "") Then

            loadstatusdg()
            Panel7.Visible = False

            ''newly added dataset for seating plan statistics
            Dim td As Date = Date.ParseExact(cmbtdate.Text.ToString(), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim target As String = td.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)

            Dim dt As New DataTable
            Dim params(3) As SqlParameter

            params(0) = New SqlParameter("@testdate", SqlDbType.NVarChar, 20)
            params(0).Direction = ParameterDirection.Input
            ' For centre codes 24 and 11, the same yyyy-MM-dd string is built by slicing
            ' characters 6 to 9, 3 to 4 and 0 to 1 of the raw text. Whenever the text parsed
            ' above, the result equals target.
            If (DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11") Then
                params(0).Value = cmbtdate.Text.Substring(6, 4).ToString() + "-" + cmbtdate.Text.Substring(3, 2).ToString + "-" + cmbtdate.Text.Substring(0, 2).ToString
            Else
                params(0).Value = target
            End If
            params(1) = New SqlParameter("@testcentre", SqlDbType.NVarChar, 20)
            params(1).Direction = ParameterDirection.Input
            ' Only the text before the first colon is sent, so "12:North" gives "12". Without a
            ' colon, IndexOf returns -1 and Substring throws.
            params(1).Value = cmbtest.Text.ToString().Substring(0, cmbtest.Text.IndexOf(":"))

            params(2) = New SqlParameter("@TestName", SqlDbType.NVarChar, 190)
            params(2).Direction = ParameterDirection.Input
            params(2).Value = cmbTestName.Text.ToString()


            params(3) = New SqlParameter("@Mode", SqlDbType.NVarChar, 50)
            params(3).Direction = ParameterDirection.Input

            ' And binds tighter than Or, so this reads as (both checked) Or (neither checked), and
            ' either case sends "All". A single checked box sends Fresh or Enrolled.
            If (chkFresh.Checked = True And chkEnrolled.Checked = True Or (chkFresh.Checked = False And chkEnrolled.Checked = False)) Then
                params(3).Value = "All"

            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                params(3).Value = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                params(3).Value = "Enrolled"
            End If

            dt = enrcheck("sp_getseatingplan", params)
            If (dt.Rows.Count > 0) Then
                board.Rows.Clear()
                board.Rows.Add(dt.Rows.Count)

                For i As Integer = 0 To (dt.Rows.Count - 1) Step 1
                    ' Result column 0 and the last three columns are not copied. Result column j
                    ' lands in board column j-1.
                    For j As Integer = 1 To (dt.Columns.Count - 4) Step 1

                        ' Empty values in columns 15 and 16 stay as empty text, and columns 2 and
                        ' 4 through 12 are cleared to Nothing. Any other column keeps the raw
                        ' value.
                        If dt.Rows(i).Item(j).ToString() = "" Then
                            If j = 15 Or j = 16 Then
                                board.Item(j - 1, i).value = dt.Rows(i).Item(j).ToString
                            ElseIf j >= 4 And j <= 12 Or j = 2 Then
                                board.Item(j - 1, i).value = vbNullString
                            Else
                                board.Item(j - 1, i).value = dt.Rows(i).Item(j)
                            End If


                        Else
                            board.Item(j - 1, i).value = dt.Rows(i).Item(j)
                        End If
                        Dim srno, rowIndex As Object

                        srno = j - 1
                        rowIndex = i
                        ' srno is the board column just written. Columns 1 and 3 to 11 trigger a
                        ' recount. Column 12 sums columns 3 to 11, and column 13 is column 1 minus
                        ' that sum, shown green above zero, blue at zero and red below. For
                        ' example, 40 seats with 25 allocated gives 15 in green.
                        Select Case srno
                            Case 1, 3, 4, 5, 6, 7, 8, 9, 10, 11
                                board.Item(12, rowIndex).Value = Val(board.Item(3, rowIndex).Value) + Val(board.Item(4, rowIndex).Value) + Val(board.Item(5, rowIndex).Value) + Val(board.Item(6, rowIndex).Value) + Val(board.Item(7, rowIndex).Value) + Val(board.Item(8, rowIndex).Value) + Val(board.Item(9, rowIndex).Value) + Val(board.Item(10, rowIndex).Value + Val(board.Item(11, rowIndex).Value))
                                board.Item(13, rowIndex).Value = Val(board.Item(1, rowIndex).Value) - Val(board.Item(12, rowIndex).Value)

                                If (Val(board.Item(13, rowIndex).Value) > 0) Then
                                    board.Item(13, rowIndex).Style.ForeColor = Color.Green
                                ElseIf (Val(board.Item(13, rowIndex).Value) = 0) Then
                                    board.Item(13, rowIndex).Style.ForeColor = Color.RoyalBlue
                                ElseIf (Val(board.Item(13, rowIndex).Value) < 0) Then
                                    board.Item(13, rowIndex).Style.ForeColor = Color.Red
                                Else
                                    board.Item(13, rowIndex).Style.ForeColor = Color.Black
                                End If

                                ' For allocation columns 3 to 11, the board column is summed over
                                ' all rows and compared with dgstatus column srno-2, row 0 minus
                                ' row 1; board column 5 maps to dgstatus column 3. Within that
                                ' limit, row 2 takes the sum and the whole column turns black.
                                ' Over it, only the current cell turns red and row 2 keeps its
                                ' earlier value.
                                If (srno = 3 Or srno = 4 Or srno = 5 Or srno = 6 Or srno = 7 Or srno = 8 Or srno = 9 Or srno = 10 Or srno = 11) Then
                                    Dim capval As Integer = 0
                                    For count As Integer = 0 To (board.Rows.Count - 1) Step 1
                                        capval += Val(board.Item(srno, count).Value)
                                    Next


                                    If (capval <= Val(dgstatus.Item(srno - 2, 0).value) - Val(dgstatus.Item(srno - 2, 1).value)) Then ' rem aval seats
                                        dgstatus.Item(srno - 2, 2).Value = capval
                                        For count As Integer = 0 To (board.Rows.Count - 1) Step 1
                                            board.Item(srno, count).Style.ForeColor = Color.Black
                                        Next
                                    Else
                                        board.Item(srno, rowIndex).Style.ForeColor = Color.Red
                                    End If

                                    ' Row 3 of each dgstatus column from 1 onward becomes row 0
                                    ' minus rows 1 and 2. Column 10 of row 2 then totals columns 1
                                    ' to 9.
                                    For countd As Integer = 1 To (dgstatus.Columns.Count - 1) Step 1
                                        dgstatus.Item(countd, 3).Value = Val(dgstatus.Item(countd, 0).Value) - (Val(dgstatus.Item(countd, 1).Value) + Val(dgstatus.Item(countd, 2).Value))
                                    Next
                                    dgstatus.Item(10, 2).Value = Val(dgstatus.Item(1, 2).Value) + Val(dgstatus.Item(2, 2).Value) + Val(dgstatus.Item(3, 2).Value) + Val(dgstatus.Item(4, 2).Value) + Val(dgstatus.Item(5, 2).Value) + Val(dgstatus.Item(6, 2).Value) + Val(dgstatus.Item(7, 2).Value) + Val(dgstatus.Item(8, 2).Value) + Val(dgstatus.Item(9, 2).Value)
                                End If

                            Case Else
                        End Select


                    Next
                Next
                For i As Integer = 0 To (board.Rows.Count - 1) Step 1
                    For j As Integer = 0 To (board.Columns.Count - 1) Step 1
                        If Not IsDBNull(board.Item(j, i).value) Then

                        End If


                    Next
                Next
                ' Column 12 holds the computed allocation total, so it is locked along with column
                ' 15.
                board.Columns(12).ReadOnly = True
                board.Columns(15).ReadOnly = True
                ' end seating plan statistics

                MsgBox("Retrieved.")
            Else
                ' When the procedure returns no rows, the board keeps whatever it showed before.
                MsgBox("There is nothing to retrieve.")
            End If


        Else
            MsgBox("Please select testdate and testcentre to proceed.")
        End If


    End Sub

End Class
