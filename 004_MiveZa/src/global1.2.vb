' Shared connection strings and helpers for the rest of the program: each OpenConnection function
' builds a SqlConnection from one module-level string and tries to open it, and CloseConnection
' closes it again. The check functions send a registration number as @regno to a named stored
' procedure through enrcheck and return its result table. updatesplite reads the module-level
' splitok, current_eno and dg1, so callers must set these before calling it.
Imports System.Data.SqlClient
Imports System.Data
Partial Module global1
    ''' <summary>
    ''' Must be True for updatesplite to do anything; otherwise it returns an empty string and
    ''' leaves the grid unchanged.
    ''' </summary>
    Public splitok As Boolean
    Public dg1 As DataGridView
    Public current_eno, CN2 As Object
    Public CN4 As String

    Public CN6 As String

    Public CNFA As Object
    ''' <summary>
    ''' Any failure in Open is caught and discarded, so the connection comes back closed. Callers
    ''' should check State before using it. The other OpenConnection functions work the same way
    ''' with their own strings.
    ''' </summary>
    Public Function OpenConnection4() As SqlConnection
        Dim conn As SqlConnection
        conn = New SqlConnection(CN4)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function
    Public Function OpenConnection4A() As SqlConnection
        Dim conn As SqlConnection
        conn = New SqlConnection(CN2)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function
    Public Function OpenConnection6() As SqlConnection
        Dim conn As SqlConnection
        conn = New SqlConnection(CN6)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function

    Public Function OpenConnectionF() As SqlConnection
        Dim conn As SqlConnection
        conn = New SqlConnection(CNFA)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function

    ''' <summary>
    ''' Closes the connection only when it is open, so calling this on one that never opened does
    ''' nothing.
    ''' </summary>
    Public Sub CloseConnection(ByVal conn As SqlConnection)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns -1 when sp_checkpnr gives no rows. Otherwise it converts the first column of the
    ''' first row to Integer.
    ''' </summary>
    Public Function checkpreviouspendingentry(ByVal regno) As Integer
        Dim result As Integer = -1
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = regno
        Dim dt As New DataTable
        dt = enrcheck("sp_checkpnr", params)
        If dt.Rows.Count > 0 Then
            result = dt.Rows(0)(0)
        End If
        Return result
    End Function

    Public Function checkpreviouspendingentry1(ByVal regno) As DataTable
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = regno
        Dim dt As New DataTable
        dt = enrcheck("sp_currentpendingstatus", params)
        Return dt
    End Function

    Public Function checkpreviouspendingentry2(ByVal regno) As DataTable
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = regno
        Dim dt As New DataTable
        dt = enrcheck("sp_currentpendingstatus1", params)
        Return dt
    End Function

    Public Function checkpreviousfeecalcentry(ByVal regno) As DataTable
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = regno
        Dim dt As New DataTable
        dt = enrcheck("sp_checkfeecalct", params)
        Return dt
    End Function

    Public Function checkpreviousfeecalcentry1(ByVal regno) As DataTable
        Dim params(0) As SqlParameter
        params(0) = New SqlParameter("@regno", SqlDbType.VarChar, 25)
        params(0).Direction = ParameterDirection.Input
        params(0).Value = regno
        Dim dt As New DataTable
        dt = enrcheck("sp_checkfeecalc1", params)
        Return dt
    End Function

    ''' <summary>
    ''' Walks the grid from the last row to the first. The first row with column 0 checked makes a
    ''' single call to sp_getsplits1, and j stops any later checked rows from calling it again. For
    ''' example, with 5 rows where rows 1 and 3 are checked, row 3 triggers the call. Two result
    ''' rows then become new rows 5 and 6, and row 1 is skipped.
    ''' </summary>
    Public Function updatesplite(ByRef dgschol) As String
        Dim errStr As String = ""
        Dim i, il As Integer
        Dim l As Object
        il = 0
        i = 0
        Dim j As Integer
        Dim q As Object
        If splitok = True Then
            For q = 0 To dgschol.RowCount - 1
            Next q
            il = il + 1
            i = il
            j = 0
            ' The start bound is read once, so rows appended inside the loop are never visited.
            For l = dgschol.RowCount - 1 To 0 Step -1
                If dgschol.Item(0, l).Value = True Then
                    If j = 0 Then
                        Dim params(0) As SqlParameter
                        params(0) = New SqlParameter("@eno", SqlDbType.VarChar, 25)
                        params(0).Direction = ParameterDirection.Input
                        params(0).Value = current_eno
                        Dim dt As New DataTable
                        dt = enrcheck("sp_getsplits1", params)
                        If dt.Rows.Count > 0 Then
                            ' If the first cell contains "Error", that text is returned at once
                            ' and nothing further is appended or deleted.
                            If InStr(dt.Rows(0)(0).ToString, "Error") > 0 Then
                                Return dt.Rows(0)(0).ToString
                            Else
                                Dim f As Integer = 0
                                For f = 0 To dt.Rows.Count - 1
                                    dgschol.RowCount = dgschol.RowCount + 1
                                    Dim newRow As Object = dgschol.RowCount - 1
                                    dgschol.Item(1, newRow).Value = dt.Rows(f)(0).ToString
                                    dgschol.Item(2, newRow).Value = dt.Rows(f)(2).ToString

                                    ' Result columns 0 and 2 fill grid columns 1 and 2. Column 3
                                    ' is copied from the checked row.
                                    dgschol.Item(3, newRow).Value = dgschol.Item(3, l).Value
                                    il = il + 1
                                Next
                            End If
                        End If
                        j = j + 1
                    End If
                End If
            Next l
            ' Acts on the module-level dg1, not on the dgschol argument.
            deleteselected1(dg1)
        End If
        Return errStr
    End Function

    ''' <summary>
    ''' Accepts only the digits 0 to 9 and Backspace. Signs, decimal points and spaces are rejected.
    ''' </summary>
    Public Function NumericOnlyJ(ByVal eChar As Char) As Boolean
        Dim validChars As String = "0123456789"
        If validChars.IndexOf(eChar) > -1 OrElse eChar = ControlChars.Back Then
            Return True
        Else
            Return False
        End If

    End Function
End Module
