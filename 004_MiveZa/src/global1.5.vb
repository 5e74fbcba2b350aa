' Shared helpers for the rest of the program, in four groups. Some call stored procedures through
' enrcheck or enrcheckp, passing typed SqlParameters, and show any returned "Error" row in a
' message box. Some work on DataGridViews: they delete checked rows and total amount columns into
' the shared lsc and lfp labels. A pair of functions computes and checks a digit checksum using
' the d, p and inv tables. The rest export a grid to Excel through Office Interop and launch an
' archive extraction. enrcheckp depends on CNP being set, and the totals helpers depend on lsc and
' lfp being assigned first.
Imports Microsoft.Office.Interop

Partial Module global1
    Public date1, date2 As String
    ''' <summary>
    ''' Labels that findtotal1 and both findtotal2 overloads write their row count and amount into;
    ''' they must be assigned before those methods run, or setting Text fails on Nothing.
    ''' </summary>
    Public lsc, lfp As Label
    ''' <summary>
    ''' Square table used as d(c, x) to combine the running check state c with a permuted digit x.
    ''' </summary>
    Private ReadOnly d(,) As Integer = {{0, 1, 2, 3, 4, 5, 6, 7, 8, 9}, {1, 2, 3, 4, 0, 6, 7, 8, 9, 5}, {2, 3, 4, 0, 1, 7, 8, 9, 5, 6}, {3, 4, 0, 1, 2, 8, 9, 5, 6, 7}, {4, 0, 1, 2, 3, 9, 5, 6, 7, 8}, {5, 9, 8, 7, 6, 0, 4, 3, 2, 1}, {6, 5, 9, 8, 7, 1, 0, 4, 3, 2}, {7, 6, 5, 9, 8, 2, 1, 0, 4, 3}, {8, 7, 6, 5, 9, 3, 2, 1, 0, 4}, {9, 8, 7, 6, 5, 4, 3, 2, 1, 0}}
    ''' <summary>
    ''' Permutation table with 8 rows, indexed by digit position Mod 8 and then by the digit itself.
    ''' </summary>
    Private ReadOnly p(,) As Integer = {{0, 1, 2, 3, 4, 5, 6, 7, 8, 9}, {1, 5, 7, 6, 2, 8, 3, 0, 9, 4}, {5, 8, 0, 3, 7, 9, 6, 1, 4, 2}, {8, 9, 1, 6, 0, 4, 3, 5, 2, 7}, {9, 4, 5, 3, 1, 2, 6, 8, 7, 0}, {4, 2, 8, 6, 5, 7, 3, 9, 0, 1}, {2, 7, 9, 3, 8, 0, 6, 4, 1, 5}, {7, 0, 4, 6, 9, 1, 3, 2, 5, 8}}
    ''' <summary>
    ''' Maps the final check state to the digit that generateVerhoeff returns.
    ''' </summary>
    Private ReadOnly inv() As Integer = {0, 4, 3, 2, 1, 5, 6, 7, 8, 9}
    ''' <summary>
    ''' Connection string that OpenConnectionP reads each time it builds a connection.
    ''' </summary>
    Public CNP
    Public Sub updatesplitid(ByVal eno, ByVal oldid, ByVal newid)
        Dim p(2) As SqlClient.SqlParameter
        Dim dts As DataTable
        p(0) = New SqlClient.SqlParameter("@eno", SqlDbType.VarChar, 25)
        p(0).Direction = ParameterDirection.Input
        p(0).Value = eno
        p(1) = New SqlClient.SqlParameter("@oldid", SqlDbType.Int)
        p(1).Direction = ParameterDirection.Input
        p(1).Value = oldid
        p(2) = New SqlClient.SqlParameter("@newid", SqlDbType.Int)
        p(2).Direction = ParameterDirection.Input
        p(2).Value = newid
        dts = New DataTable
        ' The returned table is only inspected: a first cell containing "Error" is shown to the
        ' user, and any other result, including no rows, is silently accepted.
        dts = enrcheck("sp_updatesplitid", p)
        If dts.Rows.Count > 0 Then
            If InStr(dts.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dts.Rows(0).Item(0).ToString)
            Else
            End If
        Else

        End If

    End Sub
    Public Sub updatesplitid1(ByVal eno, ByVal oldid, ByVal newid)
        Dim p(2) As SqlClient.SqlParameter
        Dim dts As DataTable
        p(0) = New SqlClient.SqlParameter("@eno", SqlDbType.VarChar, 25)
        p(0).Direction = ParameterDirection.Input
        p(0).Value = eno
        p(1) = New SqlClient.SqlParameter("@oldid", SqlDbType.Int)
        p(1).Direction = ParameterDirection.Input
        p(1).Value = oldid
        p(2) = New SqlClient.SqlParameter("@newid", SqlDbType.Int)
        p(2).Direction = ParameterDirection.Input
        p(2).Value = newid
        dts = New DataTable
        ' Same parameters as updatesplitid, but sent to sp_updatesplitidr.
        dts = enrcheck("sp_updatesplitidr", p)
        If dts.Rows.Count > 0 Then
            If InStr(dts.Rows(0).Item(0).ToString, "Error") > 0 Then
                MsgBox(dts.Rows(0).Item(0).ToString)
            Else
            End If
        Else

        End If

    End Sub
    Public Sub deleteselected1(ByRef dgschol)
        Dim cur As Integer = 0
        ' Walks from the last row upward so that RemoveAt does not shift rows that have not been
        ' visited yet.
        cur = dgschol.RowCount - 1
        While (cur >= 0)
            Dim chk As Object = dgschol.Item(0, cur)
            ' Column 0 is expected to hold the check box that marks a row for deletion.
            If chk.Value = True Then
                dgschol.Rows.RemoveAt(cur)
            End If
            cur = cur - 1
        End While
    End Sub

    Public Sub findtotal1(ByRef dgschol)
        Dim i, amt, cnt As Integer
        amt = 0 : cnt = 0
        For i = 0 To dgschol.Rows.Count - 1
            ' Column 10 holds the amount being totalled; every row in the grid is counted.
            amt = amt + dgschol.Item(10, i).Value

        Next
        lsc.Text = "Total rows " & dgschol.Rows.Count
        lfp.Text = "Total amount (With Tax) " & amt


    End Sub
    Public Sub findtotal2(ByRef dgschol)
        Dim i, amt, cnt As Integer
        amt = 0 : cnt = 0
        For i = 0 To dgschol.Rows.Count - 1
            ' Column 11 is added on top of column 10 only when it is positive, e.g. 100 and 18
            ' give 118, while 100 and -5 give 100.
            If dgschol.Item(11, i).Value > 0 Then
                amt = amt + dgschol.Item(10, i).Value
                amt = amt + dgschol.Item(11, i).Value

            Else
                amt = amt + dgschol.Item(10, i).Value

            End If
        Next
        lsc.Text = "Total rows " & dgschol.Rows.Count
        lfp.Text = "Total amount (With Tax) " & amt


    End Sub
    Public Sub findtotal2(ByRef dgschol, ByVal ColCnt)
        Dim i, amt, cnt As Integer
        amt = 0 : cnt = 0
        For i = 0 To dgschol.Rows.Count - 1
            ' Each row contributes column ColCnt minus the column three to its right, e.g. with
            ' ColCnt 4, values 200 and 50 add 150.
            amt = amt + (dgschol.Item(ColCnt, i).Value - dgschol.Item(ColCnt + 3, i).Value)

        Next
        lsc.Text = "Total rows " & dgschol.Rows.Count
        lfp.Text = "Total amount " & amt


    End Sub
    ''' <summary>
    ''' Runs a stored procedure on the CNP connection and returns its result set. A failure in Fill
    ''' is returned as a one-row table whose "desc" column starts with "Error", so callers test the
    ''' text instead of catching an exception.
    ''' </summary>
    Public Function enrcheckp(ByVal spname As String, ByRef param() As Object) As DataTable
        Dim dt As New DataTable
        Dim cmd As New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100
        Dim pa As SqlClient.SqlParameter
        ' Each element of param must be a SqlParameter, because the loop variable is typed that
        ' way.
        For Each pa In param
            cmd.Parameters.Add(pa)
        Next
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        ' If OpenConnectionP could not open the connection, Fill tries to open it itself, so that
        ' failure lands in the Catch below.
        cmd.Connection = OpenConnectionP()
        Try
            da.Fill(dt)
        Catch ex As Exception

            dt.Columns.Add("desc", Type.GetType("System.String"))
            dt.Rows.Add("Error " & ex.ToString)

        End Try
        ' The connection is closed on both the success path and the error path before the table is
        ' returned.
        CloseConnection(cmd.Connection)
        Return dt
    End Function


    Public Function OpenConnectionP() As SqlClient.SqlConnection
        Dim conp As New SqlClient.SqlConnection(CNP)
        Try
            ' An open failure is swallowed, and the returned connection is then still closed.
            conp.Open()
        Catch ex As Exception

        End Try
        Return conp
    End Function

    Public Function validateAdhaar(ByVal num As String) As Boolean

        Dim c As Integer = 0
        ' Digits are reversed so that index 0 is the rightmost digit, which is the check digit.
        Dim myArray() As Integer = StringToReversedIntArray(num)

        For i As Integer = 0 To myArray.Length - 1
            ' Starts at position 0, so the check digit itself takes part. The number is valid when
            ' the state ends at 0. For "04", the reversed digits are {4,0}: d(0,p(0,4)) is 4, then
            ' d(4,p(1,0)) is 0, so it returns True. An empty string also returns True.
            c = d(c, p(i Mod 8, myArray(i)))
        Next i

        Return c.Equals(0)

    End Function

    Public Function generateVerhoeff(ByVal num As String) As String

        Dim c As Integer = 0
        Dim myArray() As Integer = StringToReversedIntArray(num)

        For i As Integer = 0 To myArray.Length - 1
            ' Positions are shifted by one because the digit being generated will occupy position
            ' 0. For "0", d(0,p(1,0)) gives 1 and inv(1) gives "4", and "04" then passes
            ' validateAdhaar.
            c = d(c, p((i + 1) Mod 8, myArray(i)))
        Next i

        Return inv(c).ToString()

    End Function
    Private Function StringToReversedIntArray(ByVal str As String) As Integer()

        Dim myArray(0 To str.Length - 1) As Integer
        For i As Integer = 0 To str.Length - 1
            ' Any character that is not a number, such as a space or a dash, makes Convert.ToInt16
            ' throw, so callers must pass digits only.
            myArray(i) = Convert.ToInt16(str.Substring(i, 1))
        Next i

        Array.Reverse(myArray)

        Return myArray

    End Function

    ' function to convert the exprot list into Excel file 
    Public Sub ToCsV(ByRef dGV As DataGridView, ByVal filename As String)

        ' Writes an Excel workbook, not a CSV, and leaves that Excel instance running and visible
        ' to the user.
        Dim excel1 As New Microsoft.Office.Interop.Excel.Application

        Dim wb As Microsoft.Office.Interop.Excel.Workbook
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet

        Try

            wb = excel1.Workbooks.Add
            ws = wb.ActiveSheet

            ws.Activate()


            Dim cellColumn As Integer = 0
            Dim cellRow As Integer
            Dim column As DataGridViewColumn
            For Each column In dGV.Columns
                cellColumn = cellColumn + 1
                ' Grid headers go into worksheet row 1, which is set to bold.
                excel1.Cells(1, cellColumn) = column.HeaderText
                excel1.Rows(1).Font.Bold = True
            Next


            For cellRow = 0 To dGV.RowCount - 1
                cellColumn = 0
                For Each column In dGV.Columns
                    cellColumn = cellColumn + 1
                    ' Grid row r goes to sheet row r+2 below the header. The leading apostrophe
                    ' makes Excel store each value as text, which keeps leading zeros and stops
                    ' numbers and dates from being reformatted.
                    excel1.Cells(cellRow + 2, cellColumn) = "'" & dGV(cellColumn - 1, cellRow).Value
                Next
            Next

            ws.Columns.AutoFit()


            Dim msg As Boolean = False

            ' check for errors
            Try
                ' OpenWrite creates the file if it is absent and throws if it is locked; the
                ' exception is ignored here.
                Dim s As System.IO.FileStream = System.IO.File.OpenWrite(filename)
                s.Close()
            Catch ex As Exception
                msg = False

            End Try

            ' delete existing file
            If System.IO.File.Exists(filename) Then
                ' Removing the existing file first means SaveAs writes to a free path.
                System.IO.File.Delete(filename)
            End If

            wb.SaveAs(filename)

            ' open the excel file 
            excel1.Workbooks.Open(filename)
            excel1.Visible = True
        Catch ex As Exception
            MsgBox("Exc:" & ex.Message.ToString)
        End Try

    End Sub
    Public Function checkspl(ByVal user, ByVal right) As String
        Dim p(1) As SqlClient.SqlParameter
        Dim dtc As DataTable
        checkspl = ""

        p(0) = New SqlClient.SqlParameter("@user", SqlDbType.VarChar, 25)
        p(0).Direction = ParameterDirection.Input
        p(0).Value = user
        p(1) = New SqlClient.SqlParameter("@right", SqlDbType.VarChar, 25)
        p(1).Direction = ParameterDirection.Input
        p(1).Value = right
        dtc = New DataTable
        dtc = enrcheck("sp_checkspl", p)
        If dtc.Rows.Count > 0 Then
            ' Returns the first cell of the first row as text, or an empty string when the
            ' procedure returns no rows.
            checkspl = dtc.Rows(0).Item(0).ToString

        End If

    End Function
    Public Sub UnRar(WorkingDirectory As String, filepath As String)
        Dim UnrarPath As String
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim Commands As Object

        ' Reads the archiver's open command from HKEY_CLASSES_ROOT; if that key is missing, regKey
        ' is Nothing and the next line throws.
        regKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("WinRAR\Shell\Open\Command")


        Commands = regKey.GetValue("")
        UnrarPath = Commands.ToString
        ' Drops the first character and the last six. For a value like "X.exe" "%1" (12
        ' characters), this leaves X.exe.
        UnrarPath = UnrarPath.Substring(1, UnrarPath.Length - 7)
        regKey.Close()
        Dim CommandToExecute As String

        ' The archive path and the destination folder are each wrapped in quotes so that paths
        ' containing spaces survive.
        CommandToExecute = " X  """ & filepath & """  """ & WorkingDirectory & """"
        Dim UnRarProcessInfo As New System.Diagnostics.ProcessStartInfo()


        UnRarProcessInfo.UseShellExecute = False
        UnRarProcessInfo.FileName = UnrarPath

        UnRarProcessInfo.Arguments = CommandToExecute
        UnRarProcessInfo.WindowStyle = ProcessWindowStyle.Hidden
        UnRarProcessInfo.WorkingDirectory = WorkingDirectory & "\"


        Dim UnrarProcess As New Process()

        UnrarProcess.StartInfo = UnRarProcessInfo
        ' The process is started and not awaited, so the files may still be extracting when this
        ' method returns.
        UnrarProcess.Start()

    End Sub
    Public Function ExportDuesdataEShcool(ByVal td1, ByVal td2, ByVal spname) As DataTable

        Dim pr(1) As SqlClient.SqlParameter
        Dim dtfee As DataTable
        Try
            pr(0) = New SqlClient.SqlParameter("@GRNDateF", SqlDbType.VarChar, 10)
            pr(0).Direction = ParameterDirection.Input
            pr(0).Value = td1
            pr(1) = New SqlClient.SqlParameter("@GRNDateT", SqlDbType.VarChar, 10)
            pr(1).Direction = ParameterDirection.Input
            pr(1).Value = td2
            dtfee = New DataTable
            ' The stored procedure is chosen by the caller; only the two date parameters, each
            ' limited to 10 characters, are fixed here.
            dtfee = enrcheck(spname, pr)
            Return dtfee
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' After an exception is shown, the function returns Nothing, so callers must check for
            ' Nothing before using the table.
            Exit Function
        End Try


    End Function
    Public Function ExportDuesdata(ByVal td1, ByVal td2, ByVal spname) As DataTable

        Dim pr(1) As SqlClient.SqlParameter
        Dim dtfee As DataTable
        Try
            ' Same as ExportDuesdataEShcool, except that the date parameters are named @date1 and
            ' @date2.
            pr(0) = New SqlClient.SqlParameter("@date1", SqlDbType.VarChar, 10)
            pr(0).Direction = ParameterDirection.Input
            pr(0).Value = td1
            pr(1) = New SqlClient.SqlParameter("@date2", SqlDbType.VarChar, 10)
            pr(1).Direction = ParameterDirection.Input
            pr(1).Value = td2
            dtfee = New DataTable
            dtfee = enrcheck(spname, pr)
            Return dtfee
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Function
        End Try


    End Function

End Module
