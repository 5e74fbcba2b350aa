' Saves a seating plan built from the rows of the board grid. savenow first runs checkvalues and
' stops if that returns text containing "Error". Otherwise it asks sp_getsetno, via enrcheck, for
' a set number for the chosen date, centre, test name and mode, and adds one to it. It then sends
' each grid row to sp_insertseatingplan under that single set number. The date, centre, test name
' and mode are read from the same controls in both stages, so one save matches the lookup it made.
Imports System.Data.SqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Data.OleDb

Partial Public Class testschedule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the checkvalues text when validation fails, or an empty string once every row has
    ''' been sent to the insert procedure.
    ''' </summary>
    Private Function savenow() As Object
        Dim allocateddt As DataTable
        Dim i, t As Integer
        Dim error_msg As String = ""
        Dim cmd As SqlParameter()


        Dim res As Object = checkvalues()

        ' InStr gives the 1-based position of "Error" anywhere in the result, so any message
        ' containing that word stops the save before the database is touched.
        If InStr(res, "Error") > 0 Then
            error_msg = res
        Else


            ' ParseExact requires the text to match dd-MM-yyyy exactly, or it throws. The parsed
            ' value is then written back as yyyy-MM-dd for the date parameters.
            Dim dd = Date.ParseExact(cmbtdate.Text.ToString(), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim testdate As String = dd.ToString("yyyy-MM-dd", System.Globalization.CultureInfo.InvariantCulture)


            allocateddt = New DataTable
            ReDim cmd(3)
            cmd(0) = New SqlParameter("@testdate", SqlDbType.NVarChar, 20)
            cmd(0).Direction = ParameterDirection.Input
            ' For these two codes the date is cut straight from the text: characters 6–9 give the
            ' year, 3–4 the month and 0–1 the day. Because ParseExact has already accepted that
            ' exact layout, this gives the same yyyy-MM-dd string as testdate.
            If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                cmd(0).Value = cmbtdate.Text.Substring(6, 4).ToString() + "-" + cmbtdate.Text.Substring(3, 2).ToString() + "-" + cmbtdate.Text.Substring(0, 2).ToString()
            Else
                cmd(0).Value = testdate.ToString()
            End If


            cmd(1) = New SqlParameter("@testcentre", SqlDbType.NVarChar, 20)
            cmd(1).Direction = ParameterDirection.Input
            ' The centre code is the text before the first colon in the combo. If there is no
            ' colon, IndexOf returns -1 and Substring throws.
            cmd(1).Value = cmbtest.Text.ToString().Substring(0, cmbtest.Text.IndexOf(":"))

            cmd(2) = New SqlParameter("@TestName", SqlDbType.NVarChar, 190)
            cmd(2).Direction = ParameterDirection.Input
            cmd(2).Value = cmbTestName.Text.ToString()

            cmd(3) = New SqlParameter("@Mode", SqlDbType.NVarChar, 50)
            cmd(3).Direction = ParameterDirection.Input
            ' Ticking both boxes or neither gives "All", and exactly one box gives "Fresh" or
            ' "Enrolled", so each of the four combinations sets a value.
            If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                cmd(3).Value = "All"
            ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                cmd(3).Value = "Fresh"
            ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                cmd(3).Value = "Enrolled"
            End If

            allocateddt = enrcheck("sp_getsetno", cmd)

            Dim setno As Integer = 0


            ' The first cell of the first returned row plus one becomes the new set number, so a
            ' returned 3 gives set 4. An empty result gives set 1.
            If allocateddt.Rows.Count > 0 Then
                setno = allocateddt.Rows(0).Item(0) + 1
            Else
                setno = setno + 1
            End If

            i = 0
            t = 0

            ' Every row in the grid becomes one call to sp_insertseatingplan. A grid with no rows
            ' inserts nothing and still returns an empty string.
            For i = 0 To board.Rows.Count - 1

                ' ReDim gives a new 23-slot array for each row, so each row is sent with its own
                ' newly created parameter objects.
                ReDim cmd(22)
                cmd(0) = New SqlParameter("@slno", SqlDbType.Int)
                cmd(0).Direction = ParameterDirection.Input
                ' The serial number has no empty-cell check, unlike the columns after it.
                cmd(0).Value = Trim(board.Item(0, i).Value)

                cmd(1) = New SqlParameter("@capacity", SqlDbType.Int)
                cmd(1).Direction = ParameterDirection.Input
                ' Grid columns 1 to 11 map to capacity, room name and class5 through class13. An
                ' empty (Nothing) cell is sent as DBNull, and other values are sent as trimmed
                ' strings for SqlClient to convert.
                If IsNothing(board.Item(1, i).Value) Then
                    cmd(1).Value = DBNull.Value
                Else
                    cmd(1).Value = Trim(board.Item(1, i).Value)
                End If

                cmd(2) = New SqlParameter("@roomname", SqlDbType.NVarChar, 250)
                cmd(2).Direction = ParameterDirection.Input
                If IsNothing(board.Item(2, i).Value) Then
                    cmd(2).Value = DBNull.Value
                Else
                    cmd(2).Value = Trim(board.Item(2, i).Value.ToString())
                End If

                cmd(3) = New SqlParameter("@class5", SqlDbType.Int)
                cmd(3).Direction = ParameterDirection.Input
                If IsNothing(board.Item(3, i).Value) Then
                    cmd(3).Value = DBNull.Value
                Else
                    cmd(3).Value = Trim(board.Item(3, i).Value)
                End If

                cmd(4) = New SqlParameter("@class6", SqlDbType.Int)
                cmd(4).Direction = ParameterDirection.Input
                If IsNothing(board.Item(4, i).Value) Then
                    cmd(4).Value = DBNull.Value
                Else
                    cmd(4).Value = Trim(board.Item(4, i).Value)
                End If

                cmd(5) = New SqlParameter("@class7", SqlDbType.Int)
                cmd(5).Direction = ParameterDirection.Input
                If IsNothing(board.Item(5, i).Value) Then
                    cmd(5).Value = DBNull.Value
                Else
                    cmd(5).Value = Trim(board.Item(5, i).Value)
                End If


                cmd(6) = New SqlParameter("@class8", SqlDbType.Int)
                cmd(6).Direction = ParameterDirection.Input
                If IsNothing(board.Item(6, i).Value) Then
                    cmd(6).Value = DBNull.Value
                Else
                    cmd(6).Value = Trim(board.Item(6, i).Value)
                End If
                cmd(7) = New SqlParameter("@class9", SqlDbType.Int)
                cmd(7).Direction = ParameterDirection.Input
                If IsNothing(board.Item(7, i).Value) Then
                    cmd(7).Value = DBNull.Value
                Else
                    cmd(7).Value = Trim(board.Item(7, i).Value)
                End If

                cmd(8) = New SqlParameter("@class10", SqlDbType.Int)
                cmd(8).Direction = ParameterDirection.Input
                If IsNothing(board.Item(8, i).Value) Then
                    cmd(8).Value = DBNull.Value
                Else
                    cmd(8).Value = Trim(board.Item(8, i).Value)
                End If
                cmd(9) = New SqlParameter("@class11", SqlDbType.Int)
                cmd(9).Direction = ParameterDirection.Input
                If IsNothing(board.Item(9, i).Value) Then
                    cmd(9).Value = DBNull.Value
                Else
                    cmd(9).Value = Trim(board.Item(9, i).Value)
                End If

                cmd(10) = New SqlParameter("@class12", SqlDbType.Int)
                cmd(10).Direction = ParameterDirection.Input

                If IsNothing(board.Item(10, i).Value) Then
                    cmd(10).Value = DBNull.Value
                Else
                    cmd(10).Value = Trim(board.Item(10, i).Value)
                End If

                cmd(11) = New SqlParameter("@class13", SqlDbType.Int)
                cmd(11).Direction = ParameterDirection.Input
                If IsNothing(board.Item(11, i).Value) Then
                    cmd(11).Value = DBNull.Value
                Else
                    cmd(11).Value = Trim(board.Item(11, i).Value)
                End If

                cmd(12) = New SqlParameter("@allocated", SqlDbType.Int)
                cmd(12).Direction = ParameterDirection.Input
                ' The allocated and remaining columns also send DBNull when the cell already holds
                ' DBNull. The other columns check only for Nothing.
                If IsNothing(board.Item(12, i).Value) Or IsDBNull(board.Item(12, i).Value) Then
                    cmd(12).Value = DBNull.Value
                Else
                    cmd(12).Value = Trim(board.Item(12, i).Value)
                End If

                cmd(13) = New SqlParameter("@remaining", SqlDbType.Int)
                cmd(13).Direction = ParameterDirection.Input
                If IsNothing(board.Item(13, i).Value) Or IsDBNull(board.Item(13, i).Value) Then
                    cmd(13).Value = DBNull.Value
                Else
                    cmd(13).Value = Trim(board.Item(13, i).Value)
                End If

                cmd(14) = New SqlParameter("@pref", SqlDbType.NVarChar, 100)
                cmd(14).Direction = ParameterDirection.Input
                If IsNothing(board.Item(14, i).Value) Then
                    cmd(14).Value = DBNull.Value
                Else
                    cmd(14).Value = Trim(board.Item(14, i).Value.ToString())
                End If

                cmd(15) = New SqlParameter("@pattern", SqlDbType.NVarChar, 100)
                cmd(15).Direction = ParameterDirection.Input
                If IsNothing(board.Item(15, i).Value) Then
                    cmd(15).Value = DBNull.Value

                Else
                    cmd(15).Value = Trim(board.Item(15, i).Value.ToString())


                End If


                ' yyyy-MM-dd is exactly ten characters, which fits this size of 10. The lookup
                ' above used a size of 20.
                cmd(16) = New SqlParameter("@testdate", SqlDbType.NVarChar, 10)
                cmd(16).Direction = ParameterDirection.Input
                If DEFAULTRCCODE = "24" Or DEFAULTRCCODE = "11" Then
                    cmd(16).Value = cmbtdate.Text.Substring(6, 4).ToString() + "-" + cmbtdate.Text.Substring(3, 2).ToString() + "-" + cmbtdate.Text.Substring(0, 2).ToString()
                Else
                    cmd(16).Value = testdate
                End If

                cmd(17) = New SqlParameter("@testcentre", SqlDbType.NVarChar, 10)
                cmd(17).Direction = ParameterDirection.Input
                cmd(17).Value = Trim(cmbtest.Text).ToString().Substring(0, cmbtest.Text.IndexOf(":"))

                ' Every row of one save shares the set number worked out before the loop.
                cmd(18) = New SqlParameter("@setno", SqlDbType.Int)
                cmd(18).Direction = ParameterDirection.Input
                cmd(18).Value = setno

                ' From here the grid column index no longer matches the parameter index: grid
                ' columns 16 and 17 feed parameters 19 and 20.
                cmd(19) = New SqlParameter("@omr1", SqlDbType.NVarChar, 15)
                cmd(19).Direction = ParameterDirection.Input
                If IsNothing(board.Item(16, i).Value) Then
                    cmd(19).Value = DBNull.Value
                Else
                    cmd(19).Value = Trim(board.Item(16, i).Value.ToString())
                End If

                cmd(20) = New SqlParameter("@omr2", SqlDbType.NVarChar, 15)
                cmd(20).Direction = ParameterDirection.Input
                If IsNothing(board.Item(17, i).Value) Then
                    cmd(20).Value = DBNull.Value
                Else
                    cmd(20).Value = Trim(board.Item(17, i).Value.ToString())
                End If

                ' Test name and mode are sent again with each row, using the same rules as the
                ' set-number lookup, so the inserted rows carry the values that lookup was made
                ' with.
                cmd(21) = New SqlParameter("@TestName", SqlDbType.NVarChar, 190)
                cmd(21).Direction = ParameterDirection.Input
                cmd(21).Value = cmbTestName.Text.ToString()

                cmd(22) = New SqlParameter("@Mode", SqlDbType.NVarChar, 50)
                cmd(22).Direction = ParameterDirection.Input
                If (chkFresh.Checked = True And chkEnrolled.Checked = True) Or (chkFresh.Checked = False And chkEnrolled.Checked = False) Then
                    cmd(22).Value = "All"
                ElseIf (chkFresh.Checked = True And chkEnrolled.Checked = False) Then
                    cmd(22).Value = "Fresh"
                ElseIf (chkFresh.Checked = False And chkEnrolled.Checked = True) Then
                    cmd(22).Value = "Enrolled"
                End If

                ' The call runs once per row and its result is not checked here, so the loop moves
                ' on to the next row whatever the procedure returns.
                allocateddt = enrcheck("sp_insertseatingplan", cmd)


            Next

        End If

        ' An empty string means the validation passed and the loop ran through every grid row.
        Return error_msg

    End Function

End Class
