' Runs SQL Server stored procedures against several databases and returns their results as a
' DataTable, or as a DataSet in enrcheckFds. Each enrcheck function builds a stored-procedure
' SqlCommand, attaches the caller's SqlParameter objects, gets a fresh connection from one of the
' OpenConnection functions, fills the result through a SqlDataAdapter and then hands the
' connection to CloseConnection. The variants differ only in which connection they use, the
' command timeout, whether they take parameters, and where the cleanup calls sit. A failure during
' Fill does not reach the caller: it comes back as a one-column "desc" table whose single row
' begins with "Error ", so callers must look for that shape. The connection-string fields are read
' each time a connection is created, so they must be assigned before the first query.
Imports System.Data.SqlClient
Partial Module global1
    ''' <summary>
    ''' Connection string read by OpenConnection3, which serves enrcheck3 and enrcheck13; because it
    ''' is read per call, changing it affects the next query.
    ''' </summary>
    Public CN3 As String
    ''' <summary>
    ''' Connection string read as global1.CN5 by OpenConnection5, which serves enrcheck5.
    ''' </summary>
    Public CN5 As String
    ''' <summary>
    ''' Connection string read by OpenConnection3N.
    ''' </summary>
    Public CN3N As String
    ''' <summary>
    ''' Declared without a type, so it is Object and is converted late-bound when OpenConnectionR
    ''' passes it to the SqlConnection constructor; it must hold a connection string by then. It
    ''' serves enrcheckR, enrcheckSA and enrcheckRF.
    ''' </summary>
    Public CNR

    ''' <summary>
    ''' Connection string read by OpenConnectionDel for enrcheckDel.
    ''' </summary>
    Public ConDelhi As String

    ''' <summary>
    ''' Runs spname on the CNR connection with an 800-second timeout, which is about 13 minutes, and
    ''' closes the connection in Finally whether Fill succeeds or not.
    ''' </summary>
    Function enrcheckR(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 800
        ' Every element must be a SqlParameter that is not yet attached to another command.
        ' Another type fails the cast here, a reused parameter makes Add throw, and a Nothing
        ' array fails the loop. Each of these happens before the Try, so the exception reaches the
        ' caller rather than becoming an error row. An empty array runs the procedure with no
        ' parameters.
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        ' The adapter reads the command's connection only when Fill runs, so the connection can be
        ' set after the adapter is built.
        cmd.Connection = OpenConnectionR()

        Try

            ' Fill opens a closed connection by itself. If OpenConnectionR failed silently, this
            ' call tries again, and any failure lands in the Catch below.
            adp.Fill(ds)

        Catch ex As Exception
            ' The error table has one string column, "desc", and one row holding "Error " plus the
            ' full exception text, stack trace included. Callers tell failure from success by this
            ' shape.
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
        Finally
            ' Finally runs on both the success and the error path, so the connection always
            ' reaches CloseConnection once.
            CloseConnection(cmd.Connection)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Same steps, same 800-second timeout and same CNR connection as enrcheckR, so the same inputs
    ''' give the same result.
    ''' </summary>
    Function enrcheckSA(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 800
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnectionR()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
        Finally
            CloseConnection(cmd.Connection)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Same steps, timeout and CNR connection as enrcheckR.
    ''' </summary>
    Function enrcheckRF(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 800
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnectionR()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
        Finally
            CloseConnection(cmd.Connection)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Runs a procedure that takes no parameters on the OpenConnection connection, with a
    ''' 500-second timeout. spname is untyped and is passed to the SqlCommand constructor as the
    ''' command text.
    ''' </summary>
    Function enrcheckT(ByVal spname) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 500

        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
        Finally
            CloseConnection(cmd.Connection)
            ' The command is disposed only after its connection has been handed to
            ' CloseConnection, on both paths.
            cmd.Dispose()
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Runs spname with the caller's parameters on the OpenConnection connection, with a 500-second
    ''' timeout.
    ''' </summary>
    Function enrcheck(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 500
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
            ' On failure the connection reaches CloseConnection here and again after End Try, and
            ' the command is disposed between the two calls.
            CloseConnection(cmd.Connection)
            cmd.Dispose()
        End Try

        ' This line is reached on both paths because the Catch absorbs every exception from Fill.
        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Same connection, timeout and cleanup sequence as enrcheck.
    ''' </summary>
    Function enrcheckOL(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 500
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
            CloseConnection(cmd.Connection)
            cmd.Dispose()
        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Same as enrcheck except that the connection comes from OpenConnectionDel, which uses
    ''' ConDelhi.
    ''' </summary>
    Function enrcheckDel(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 500
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnectionDel()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
            CloseConnection(cmd.Connection)
            cmd.Dispose()
        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Uses the OpenConnection connection with a 5000-second timeout, about 83 minutes. There is no
    ''' Finally, but the Catch swallows Fill failures, so the close after End Try still runs.
    ''' </summary>
    Function enrcheckcor(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 5000
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Runs spname with parameters on the OpenConnection2 connection, with a 100-second timeout.
    ''' </summary>
    Function enrcheck2(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection2()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Parameterless form of enrcheck2: same connection and same 100-second timeout.
    ''' </summary>
    Function enrcheck12(ByVal spname) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100

        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection2()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Runs spname with parameters on the CN3 connection, with a 100-second timeout.
    ''' </summary>
    Function enrcheck3(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection3()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Parameterless form of enrcheck3.
    ''' </summary>
    Function enrcheck13(ByVal spname) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100

        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection3()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Runs spname with parameters on the OpenConnection4 connection, with a 100-second timeout.
    ''' </summary>
    Function enrcheck4(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Same as enrcheck4 but with a 1000-second timeout, about 17 minutes.
    ''' </summary>
    Function enrcheck4A(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 1000
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Parameterless form of enrcheck4: same connection and same 100-second timeout.
    ''' </summary>
    Function enrcheck14(ByVal spname) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100

        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Same connection, timeout and steps as enrcheck4.
    ''' </summary>
    Function enrcheck14J(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100

        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next

        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection4()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Runs spname with parameters on the CN5 connection, with a 1000-second timeout.
    ''' </summary>
    Function enrcheck5(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 1000
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection5()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)

        End Try

        CloseConnection(cmd.Connection)

        Return ds

    End Function

    ''' <summary>
    ''' Uses the OpenConnection6 connection with a 10000-second timeout, about 2 hours 47 minutes,
    ''' and closes the connection in Finally.
    ''' </summary>
    Function enrcheck6(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 10000
        For Each r As SqlClient.SqlParameter In param
            cmd.Parameters.Add(r)
        Next
        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnection6()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
        Finally
            CloseConnection(cmd.Connection)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Runs spname on the OpenConnectionF connection with a 100-second timeout, and allows a call
    ''' with no parameters.
    ''' </summary>
    Function enrcheckF(ByVal spname As Object, ByRef param() As Object) As DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataTable
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 100
        ' Only the first slot is tested. For example, {Nothing} or {Nothing, p} runs the procedure
        ' with no parameters at all, while an empty array throws IndexOutOfRangeException here,
        ' outside the Try.
        If Not IsNothing(param(0)) Then
            For Each r As SqlClient.SqlParameter In param
                cmd.Parameters.Add(r)
            Next
        End If

        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnectionF()

        Try

            adp.Fill(ds)

        Catch ex As Exception
            ds.Columns.Add("desc", Type.GetType("System.String"))
            ds.Rows.Add("Error " & ex.ToString)
        Finally
            CloseConnection(cmd.Connection)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Same parameter handling and connection as enrcheckF, with a 500-second timeout. It returns a
    ''' DataSet so that a procedure returning several result sets keeps all of them.
    ''' </summary>
    Function enrcheckFds(ByVal spname As Object, ByRef param() As Object) As DataSet
        Dim cmd As SqlClient.SqlCommand
        Dim adp As SqlClient.SqlDataAdapter
        Dim dr As SqlClient.SqlDataReader
        Dim ds As New DataSet
        cmd = New SqlClient.SqlCommand(spname)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 500
        If Not IsNothing(param(0)) Then
            For Each r As SqlClient.SqlParameter In param
                cmd.Parameters.Add(r)
            Next
        End If

        adp = New SqlClient.SqlDataAdapter(cmd)
        cmd.Connection = OpenConnectionF()

        Try

            ' Each result set becomes its own table, named Table, Table1 and so on by the
            ' adapter's default naming.
            adp.Fill(ds)

        Catch ex As Exception
            ' Instead of an error row, this shows a modal message. InStr searches from character
            ' 10 and returns the 1-based position of the first "at", which can fall inside a word.
            ' If that position is 40, Substring(0, 40) shows 40 characters, ending with that "a".
            ' If no match is found, InStr returns 0 and the message is empty.
            MsgBox(ex.ToString.Substring(0, InStr(10, ex.ToString, "at")))
        End Try

        ' This runs only after the message box is dismissed. The returned DataSet then holds
        ' whatever Fill added before failing, which may be nothing.
        CloseConnection(cmd.Connection)

        Return ds

    End Function


    ''' <summary>
    ''' Creates a new connection from CN1 on every call and tries to open it. An Open failure is
    ''' discarded and the unopened connection is returned, so the error only appears later, when
    ''' Fill retries, as the caller's error row.
    ''' </summary>
    Function OpenConnection() As SqlConnection
        Dim conn As New SqlConnection(CN1)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function

    ''' <summary>
    ''' Same pattern as OpenConnection, using ConDelhi.
    ''' </summary>
    Function OpenConnectionDel() As SqlConnection
        Dim conn As New SqlConnection(ConDelhi)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function

    ''' <summary>
    ''' Same pattern, using CNR, whose Object value is converted to the constructor's String
    ''' argument here.
    ''' </summary>
    Function OpenConnectionR() As SqlConnection
        Dim conn As New SqlConnection(CNR)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function


    ''' <summary>
    ''' Same pattern, using CN2.
    ''' </summary>
    Function OpenConnection2() As SqlConnection
        Dim conn As New SqlConnection(CN2)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function

    ''' <summary>
    ''' Same pattern, using CN3.
    ''' </summary>
    Function OpenConnection3() As SqlConnection
        Dim conn As New SqlConnection(CN3)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function

    ''' <summary>
    ''' Same pattern, using CN3N.
    ''' </summary>
    Function OpenConnection3N() As SqlConnection
        Dim conn As New SqlConnection(CN3N)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function

    ''' <summary>
    ''' Same pattern, using CN5 through its module-qualified name.
    ''' </summary>
    Function OpenConnection5() As SqlConnection
        Dim conn As New SqlConnection(global1.CN5)
        Try
            conn.Open()
        Catch ex As Exception
        End Try
        Return conn
    End Function


End Module
