' Splits the checked rows of a schedule grid into installment rows fetched from the database.
' updatesplit reads the highest ids in columns 8 and 9 and tags every checked row with the next
' split id. For one checked row only, it loads split lines through sp_getsplits1, appends one grid
' row per line and saves each line through sp_InsertSplitClub. Module state drives it: splitok
' gates all work, current_screen picks the number sent to the lookup, and current_regno is always
' the insert key.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.Sql
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Partial Module global1
    Function updatesplit(ByRef dgschol As Object) As String
        Dim k As String = ""
        Dim splitId As Integer = 0
        Dim scid As Integer = 0

        ' When splitok is False nothing changes and the empty string is returned.
        If splitok = True Then
            For i = 0 To dgschol.RowCount - 1
                ' A blank cell whose Value is Nothing throws on ToString, and a non-numeric value
                ' throws on comparison; the empty Catch skips that row's remaining checks.
                Try
                    If (dgschol.Item(8, i).Value.ToString <> "") Then
                        If scid < dgschol.Item(8, i).Value Then
                            scid = dgschol.Item(8, i).Value
                        End If
                    End If

                    If (dgschol.Item(9, i).Value.ToString <> "") Then
                        If splitId < dgschol.Item(9, i).Value Then
                            splitId = dgschol.Item(9, i).Value
                        End If
                    End If


                Catch ex As Exception

                End Try
            Next
            ' Each new id is one past the current maximum; maxima 4 and 7 give scid 5 and splitId
            ' 8, and a grid with no readable ids gives 1 and 1.
            scid = scid + 1
            splitId = splitId + 1
            Dim j As Integer = 0
            Dim row As Object
            ' The bounds are fixed when the loop starts, so rows appended inside it are never
            ' visited; the scan runs bottom to top.
            For row = dgschol.RowCount - 1 To 0 Step -1
                If dgschol.Item(0, row).Value = True Then
                    dgschol.Item(9, row).Value = splitId

                    ' Because of j, only the bottom-most checked row triggers the lookup and
                    ' supplies the copied columns; other checked rows only receive the split id.
                    If j = 0 Then
                        Dim param(0) As SqlParameter
                        param(0) = New SqlParameter("@eno", SqlDbType.VarChar, 25)
                        param(0).Direction = ParameterDirection.Input
                        If current_screen = "CollectDues" Then
                            param(0).Value = current_eno
                        Else
                            param(0).Value = current_regno
                        End If
                        Dim myDataTable8 As New DataTable
                        myDataTable8 = enrcheck("sp_getsplits1", param)
                        If myDataTable8.Rows.Count > 0 Then
                            ' This early return skips deleteselected1 and findtotal1, though
                            ' checked rows already hold the new split id.
                            If InStr(myDataTable8.Rows(0).Item(0).ToString, "Error") > 0 Then
                                Return myDataTable8.Rows(0).Item(0).ToString
                            End If

                            Dim k1 As Integer = 0
                            For k1 = 0 To myDataTable8.Rows.Count - 1
                                Dim newRow As Object
                                ' Raising RowCount adds an empty row at the end, and newRow is its
                                ' index.
                                dgschol.RowCount = dgschol.RowCount + 1
                                newRow = dgschol.RowCount - 1

                                dgschol.Item(1, newRow).Value = dgschol.Item(1, row).Value
                                dgschol.Item(2, newRow).Value = dgschol.Item(2, row).Value
                                dgschol.Item(3, newRow).Value = myDataTable8.Rows(k1).Item(0).ToString
                                dgschol.Item(4, newRow).Value = myDataTable8.Rows(k1).Item(1).ToString

                                dgschol.Item(5, newRow).Value = dgschol.Item(5, row).Value
                                ' Column 6 removes the percentage held in column 5 from the gross
                                ' amount: 1180 with 18 gives 1180 / 1.18 = 1000, rounded to a
                                ' whole number.
                                dgschol.Item(6, newRow).Value = Math.Round(Val(myDataTable8.Rows(k1).Item(2).ToString) / (1 + (dgschol.Item(5, row).Value / 100)), 0)
                                dgschol.Item(7, newRow).Value = dgschol.Item(7, row).Value

                                ' Every appended row gets the same scid, which the insert result
                                ' may replace below.
                                dgschol.Item(8, newRow).Value = scid
                                dgschol.Item(9, newRow).Value = splitId
                                dgschol.Item(10, newRow).Value = myDataTable8.Rows(k1).Item(2).ToString
                                Dim param3(5) As SqlParameter
                                param3(0) = New SqlParameter("@eno", SqlDbType.VarChar, 25)
                                param3(0).Direction = ParameterDirection.Input
                                ' The insert always keys on current_regno, even on the CollectDues
                                ' screen where the lookup used current_eno.
                                param3(0).Value = current_regno

                                param3(1) = New SqlParameter("@splitid", SqlDbType.VarChar, 25)
                                param3(1).Direction = ParameterDirection.Input
                                param3(1).Value = splitId
                                param3(2) = New SqlParameter("@ClubidNew", SqlDbType.VarChar, 25)
                                param3(2).Direction = ParameterDirection.Input
                                param3(2).Value = scid
                                param3(3) = New SqlParameter("@dt", SqlDbType.VarChar, 30)
                                param3(3).Direction = ParameterDirection.Input
                                param3(3).Value = myDataTable8.Rows(k1).Item(0).ToString
                                param3(4) = New SqlParameter("@Dueamt", SqlDbType.VarChar, 25)
                                param3(4).Direction = ParameterDirection.Input
                                param3(4).Value = myDataTable8.Rows(k1).Item(2).ToString
                                param3(5) = New SqlParameter("@mode", SqlDbType.VarChar, 25)
                                param3(5).Direction = ParameterDirection.Input
                                param3(5).Value = myDataTable8.Rows(k1).Item(1).ToString
                                Dim myDataTable9 As New DataTable
                                myDataTable9 = enrcheck("sp_InsertSplitClub", param3)
                                If myDataTable9.Rows.Count > 0 Then
                                    If InStr(myDataTable9.Rows(0).Item(0).ToString, "Error") > 0 Then
                                        ' A failed insert is only reported; the loop goes on with
                                        ' the next split line.
                                        MsgBox("Error: " & myDataTable9.Rows(0).Item(0).ToString)

                                    End If
                                    If InStr(myDataTable9.Rows(0).Item(0).ToString, "OK") > 0 Then
                                        ' Substring(2) drops the first two characters, so a result
                                        ' of "OK12" stores "12".
                                        dgschol.Item(8, newRow).Value = myDataTable9.Rows(0).Item(0).ToString.Substring(2)
                                    End If
                                End If
                            Next
                        End If
                        j = j + 1
                    End If
                End If
            Next
            ' Both cleanup calls act on dg1, not on the grid passed in.
            deleteselected1(dg1)
            findtotal1(dg1)
        End If
        ' k is never assigned, so success always returns the empty string.
        Return k
    End Function
End Module
