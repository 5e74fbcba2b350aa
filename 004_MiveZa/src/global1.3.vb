' Splits a ticked grid entry into instalment rows: it reads the instalment schedule for the
' current enrolment from the database, appends one grid row per instalment, and records each one
' through a stored procedure. The shared fields current_screen, current_regno and current_eno, and
' the splitok flag, must be set before the call, because they decide whether anything runs and
' which identifier is sent. Each database call goes through enrcheck, and the first cell of its
' result is checked for "Error" or "OK" text. After inserting, the routine calls deleteselected1
' and findtotal1 on dg1.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Partial Module global1
    
    Public current_screen As String
	
	 Public current_regno As Object
    
		    ''' <summary>
		    ''' Does nothing and returns an empty string when splitok is False. dgschol is used late
		    ''' bound: column 0 is the tick flag, column 8 a running number and column 9 the split
		    ''' group.
		    ''' </summary>
		    Public Function updatesplit_CollectDues(ByRef dgschol) As String
        Dim ik, z As Integer
        Dim rv As String = ""
        Dim n As Integer
        Dim m As Integer = 0
        n = 0
        If splitok = True Then
            ' Finds the largest value in column 8. Empty cells are skipped, and cells that fail to
            ' convert or compare are dropped by the empty Catch.
            For k As Object = 0 To dgschol.RowCount - 1
                Try
                    If dgschol.Item(8, k).Value.ToString <> "" Then
                        If n < dgschol.Item(8, k).Value Then
                            n = dgschol.Item(8, k).Value
                        End If
                    End If
                Catch

                End Try
            Next
            ' The new group id m is one past that maximum. For example, a largest value of 4 gives
            ' m = 5, and the appended rows then take 6, 7 and so on.
            n = n + 1
            m = n
            ik = 0
            ' The loop bounds are fixed at entry, so rows appended below are never revisited.
            For k As Object = dgschol.RowCount - 1 To 0 Step -1
                ' Every ticked row is tagged with group m. The ik counter lets only the first
                ' ticked row met, the lowest one in the grid, drive the fetch.
                If dgschol.Item(0, k).Value = True Then
                    dgschol.Item(9, k).Value = m
                    If ik = 0 Then
                        Dim sqcmd As System.Data.SqlClient.SqlCommand
                        Dim sqparam(0) As System.Data.SqlClient.SqlParameter
                        sqparam(0) = New System.Data.SqlClient.SqlParameter("@eno", Data.SqlDbType.VarChar, 25)
                        sqparam(0).Direction = Data.ParameterDirection.Input
                        If current_screen = "CollectDues" Then
                            sqparam(0).Value = current_eno
                        Else
                            sqparam(0).Value = current_regno
                        End If
                        Dim ds1 As New Data.DataTable
                        ' The result columns are used as the instalment date, the mode and the fee
                        ' with tax.
                        ds1 = enrcheck("sp_getsplits1", sqparam)
                        If ds1.Rows.Count > 0 Then
                            ' Error text from the procedure ends the routine with that text,
                            ' before any row is appended.
                            If InStr(ds1.Rows(0).Item(0).ToString, "Error") > 0 Then
                                Return ds1.Rows(0).Item(0).ToString
                            End If

                            For z = 0 To ds1.Rows.Count - 1
                                ' Each instalment becomes a new row that copies columns 1, 2, 5
                                ' and 7 from the ticked row k.
                                dgschol.RowCount = dgschol.RowCount + 1
                                Dim a = dgschol.RowCount - 1
                                dgschol.Item(1, a).Value = dgschol.Item(1, k).Value
                                dgschol.Item(2, a).Value = dgschol.Item(2, k).Value
                                dgschol.Item(3, a).Value = ds1.Rows(z).Item(0).ToString
                                dgschol.Item(4, a).Value = ds1.Rows(z).Item(1).ToString
                                dgschol.Item(5, a).Value = dgschol.Item(5, k).Value
                                ' Backs the tax out of the fee. With 1180 as the fee and 18 in
                                ' column 5, 1180 / 1.18 gives 1000 in column 6.
                                dgschol.Item(6, a).Value = Math.Round(Val(ds1.Rows(z).Item(2).ToString) / (1 + (dgschol.Item(5, k).Value / 100)), 0)
                                dgschol.Item(7, a).Value = dgschol.Item(7, k).Value
                                n = n + 1
                                dgschol.Item(8, a).Value = n
                                dgschol.Item(9, a).Value = m
                                dgschol.Item(10, a).Value = ds1.Rows(z).Item(2).ToString
                                Dim sqparam1(11) As System.Data.SqlClient.SqlParameter

                                sqparam1(0) = New System.Data.SqlClient.SqlParameter("@eno", Data.SqlDbType.VarChar, 25)
                                sqparam1(0).Direction = Data.ParameterDirection.Input
                                If current_screen = "CollectDues" Then
                                    sqparam1(0).Value = current_eno
                                Else
                                    sqparam1(0).Value = current_regno
                                End If
                                sqparam1(1) = New System.Data.SqlClient.SqlParameter("@splitid", Data.SqlDbType.VarChar, 25)
                                sqparam1(1).Direction = Data.ParameterDirection.Input
                                sqparam1(1).Value = m
                                sqparam1(2) = New System.Data.SqlClient.SqlParameter("@ClubidNew", Data.SqlDbType.VarChar, 25)
                                sqparam1(2).Direction = Data.ParameterDirection.Input
                                sqparam1(2).Value = n
                                sqparam1(3) = New System.Data.SqlClient.SqlParameter("@InsDate", Data.SqlDbType.DateTime, 25)
                                sqparam1(3).Direction = Data.ParameterDirection.Input
                                sqparam1(3).Value = ds1.Rows(z).Item(0).ToString
                                sqparam1(4) = New System.Data.SqlClient.SqlParameter("@FeeWithTax", Data.SqlDbType.VarChar, 25)
                                sqparam1(4).Direction = Data.ParameterDirection.Input
                                sqparam1(4).Value = ds1.Rows(z).Item(2).ToString
                                sqparam1(5) = New System.Data.SqlClient.SqlParameter("@mode", Data.SqlDbType.VarChar, 25)
                                sqparam1(5).Direction = Data.ParameterDirection.Input
                                sqparam1(5).Value = ds1.Rows(z).Item(1).ToString
                                sqparam1(6) = New System.Data.SqlClient.SqlParameter("@MergeOrSplit", Data.SqlDbType.VarChar, 50)
                                sqparam1(6).Direction = Data.ParameterDirection.Input
                                sqparam1(6).Value = "Split"
                                sqparam1(7) = New System.Data.SqlClient.SqlParameter("@Category", Data.SqlDbType.VarChar, 250)
                                sqparam1(7).Direction = Data.ParameterDirection.Input
                                sqparam1(7).Value = dgschol.Item(1, a).Value
                                sqparam1(8) = New System.Data.SqlClient.SqlParameter("@Favour", Data.SqlDbType.VarChar, 250)
                                sqparam1(8).Direction = Data.ParameterDirection.Input
                                sqparam1(8).Value = dgschol.Item(2, a).Value
                                sqparam1(9) = New System.Data.SqlClient.SqlParameter("@STax", Data.SqlDbType.VarChar, 50)
                                sqparam1(9).Direction = Data.ParameterDirection.Input
                                sqparam1(9).Value = dgschol.Item(5, a).Value
                                sqparam1(10) = New System.Data.SqlClient.SqlParameter("@FeeAmt", Data.SqlDbType.VarChar, 50)
                                sqparam1(10).Direction = Data.ParameterDirection.Input
                                sqparam1(10).Value = dgschol.Item(6, a).Value
                                sqparam1(11) = New System.Data.SqlClient.SqlParameter("@RefID", Data.SqlDbType.VarChar, 50)
                                sqparam1(11).Direction = Data.ParameterDirection.Input
                                ' RefID joins the group and the running number, so group 5 and row
                                ' 6 give "5_6".
                                sqparam1(11).Value = m.ToString & "_" & n.ToString

                                Dim ds2 As New Data.DataTable
                                ' Each appended row is inserted at once, with one call per
                                ' instalment.
                                ds2 = enrcheck("sp_InsertSplitClub_New", sqparam1)

                                If ds2.Rows.Count > 0 Then
                                    If InStr(ds2.Rows(0).Item(0).ToString, "Error") > 0 Then
                                        ' An insert error is only shown to the user, and the loop
                                        ' goes on to the next instalment.
                                        MsgBox("Error: " & ds2.Rows(0).Item(0).ToString)
                                    End If
                                    If InStr(ds2.Rows(0).Item(0).ToString, "OK") > 0 Then
                                        ' On success, the reply after its first two characters
                                        ' replaces the running number in column 8.
                                        dgschol.Item(8, a).Value = ds2.Rows(0).Item(0).ToString.Substring(2)
                                    End If
                                End If

                            Next

                        End If
                        ' Advancing ik keeps later ticked rows from fetching and appending the
                        ' schedule again.
                        ik = ik + 1
                    End If
                End If

            Next
            ' These follow-up calls act on dg1, not on the dgschol argument.
            deleteselected1(dg1)
            findtotal1(dg1)

        End If

        ' rv is never assigned, so every path that reaches here returns an empty string.
        Return rv
    End Function
End Module
