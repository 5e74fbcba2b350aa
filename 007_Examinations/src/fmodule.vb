' Keeps shared session values and database connection strings, plus a routine that checks for a
' newer release. checkupdate reads the Examinations version pair from the releasev table in the
' science database and compares it with critupdt and noncritupdt, which must be set before the
' call. The critical version is compared first and takes precedence over the non-critical one.
Imports System.Data.SqlClient

Public Module fmodule
    Public ServerAddress As String = "203.0.113.10"
    Public DatabaseName As String = "science"
    Public UserName As String = "exam_user"
    Public sec As String = "YOUR_PASSWORD"
    Public AcademicsConnection As String = "Server=203.0.113.20;Database=academics;User ID=exam_user;Password=YOUR_PASSWORD;Trusted_connection=false;"
    Public ScienceConnection As String = "Server=203.0.113.10;Database=science;User ID=exam_user;Password=YOUR_PASSWORD;Trusted_connection=false;"
    Public TimetableConnection As String = "Server=203.0.113.20;Database=timetable;User ID=exam_user;Password=YOUR_PASSWORD;Trusted_connection=false;"
    Public ExaminationsConnection As String = "Server=203.0.113.10;Database=examinations;User ID=exam_user;Password=YOUR_PASSWORD;Trusted_connection=false;"
    Public loginstatus As Integer
    Public sendmail_v As Integer
    Public uname As String
    Public pass As String
    Public defaultcentre As String
    Public defaultsccode As String
    Public defaultuser As String
    Public applicablecentres As String
    Public critupdt As String
    Public noncritupdt As String
    Public machineid As String
    Public subjective_entry As Integer
    Public imdstat As Object
    Public Sub checkupdate()
        Dim cn As New SqlConnection(ScienceConnection)
        Try
            cn.Open()
        Catch exp As Exception
            ' If the connection cannot open, only this message appears and no version check runs.
            MsgBox("Error in connection. Please check the network connection or try again.")
            Exit Sub
        End Try
        Dim dad As New SqlDataAdapter
        Dim dat As New DataTable
        Dim criticalver As String
        Dim noncriticalver As String
        dad = New SqlDataAdapter("select criticalver,noncriticalver from releasev where softname='Examinations'", cn)
        dad.SelectCommand.CommandType = CommandType.Text
        dad.Fill(dat)
        cn.Close()
        ' Only the first returned row is used, so a query that returns no rows makes Rows(0)
        ' throw; a NULL column reads as an empty string.
        criticalver = dat.Rows(0).Item("criticalver").ToString
        noncriticalver = dat.Rows(0).Item("noncriticalver").ToString
        ' A critical mismatch (say, "5" held against "6" stored) shows only the logout prompt and
        ' skips the non-critical comparison.
        If criticalver = critupdt Then
        Else
            MsgBox("New update is available.  Please logout and login!")
            Exit Sub
        End If
        ' A non-critical mismatch only informs the user.
        If noncriticalver = noncritupdt Then
        Else
            MsgBox("New update is available.")
            Exit Sub
        End If
        Exit Sub

    End Sub
End Module
