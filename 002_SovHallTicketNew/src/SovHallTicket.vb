' Asks for a registration number when the form loads, picks one of three hall-ticket generators
' from that number and two stored-procedure lookups, signs the resulting PDF and opens it in the
' system viewer, then ends the program. GetTestCentre and CheckProctoredTest share the SqlCon, cmd
' and dr fields, each replacing them with new objects. The three printing subs share TempPath,
' pdfName, path and myProcess. TestCentre must hold the substring taken from RegNo before
' GetTestCentre runs, because that sub reads the field rather than a parameter.
Imports System.Data.SqlClient
Imports System.IO
Public Class SovHallTicket
    Dim Obj As New HallTicketWithSign.Class1
    Dim ObjGenerateHT As New hallticketWithSignDLL.Class1
    Dim path As String
    Dim TempPath As String
    Dim pdfName As String
    Dim RegNo As String
    Dim myProcess As New System.Diagnostics.Process()
    Dim CN1 = "Server=examdb.database.example;Database=Solrenor_azure;User ID=sqladmin;Password=<password>;Trusted_connection=false;"
    Dim ProgCode As String
    Dim TestCentre As String
    Dim Remarks As String
    Dim SqlCon As New SqlConnection
    Dim cmd As New SqlCommand
    Dim dr As SqlDataReader
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RegNo = InputBox("Please Enter the Registration Number", "PRINT HALLTICKET", "")
        Remarks = "NA"
        ' Cancel or empty input, any other length, or non-digits skip all work and fall through to
        ' End. Example: a 19-digit number "1009016471234567890" gives ProgCode "1009" and
        ' TestCentre "647", from characters 6 to 8.
        If (Len(RegNo) = 19 Or Len(RegNo) = 20) And IsNumeric(RegNo) Then
            ProgCode = RegNo.Substring(0, 4)
            If Len(RegNo) = 19 Then
                TestCentre = RegNo.Substring(6, 3)
            Else
                TestCentre = RegNo.Substring(6, 4)
            End If
            ' The substring value above must already be set, because GetTestCentre sends it as
            ' @TC; its result then replaces it ("NA" when no row comes back; a failed lookup shows
            ' the error and ends the program, as a failed print does).
            TestCentre = GetTestCentre(RegNo)
            ' TestCentre here is the value from the database lookup, not the substring, so an "NA"
            ' result never matches this list.
            If (ProgCode = "1009" Or ProgCode = "1109" Or ProgCode = "1309" Or ProgCode = "3128" Or ProgCode = "6009" Or ProgCode = "7009" Or ProgCode = "8009" Or ProgCode = "9009") And (TestCentre = "647" Or TestCentre = "947" Or TestCentre = "948" Or TestCentre = "965") Then
                GetInstaHallTicketTest(RegNo)
            ElseIf CheckProctoredTest(TestCentre) = "Proctored" Then
                GetProcotredHallTicket(RegNo)
            Else
                GetHallTicket(RegNo)
            End If
        End If
        End
    End Sub

    ''' <summary>
    ''' The parameter is untyped, so it is an Object. If several rows come back, the loop keeps
    ''' overwriting the result, so the last row's first column wins.
    ''' </summary>
    Private Function GetTestCentre(ByVal RegNo) As String
        GetTestCentre = "NA"
        SqlCon = New SqlConnection(CN1)
        cmd = New SqlCommand("sp_Check_ProctoredTestCentre", SqlCon)
        cmd.CommandType = CommandType.StoredProcedure
        ' This is the class field, not a parameter of this function.
        cmd.Parameters.AddWithValue("@TC", TestCentre)
        cmd.Parameters.AddWithValue("@RegNo", RegNo)
        Try
            SqlCon.Open()
            dr = cmd.ExecuteReader()
            While (dr.Read())
                GetTestCentre = dr(0).ToString
            End While
        Catch ex As Exception
            MsgBox("Exc:" + ex.Message.ToString)
            End
        Finally
            If dr IsNot Nothing Then dr.Close()
            SqlCon.Close()
        End Try
    End Function
    Private Function CheckProctoredTest(ByVal TestCentre) As String
        CheckProctoredTest = "NA"
        SqlCon = New SqlConnection(CN1)
        cmd = New SqlCommand("sp_Check_ProctoredTestCentre", SqlCon)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddWithValue("@TC", TestCentre)
        Try
            SqlCon.Open()
            dr = cmd.ExecuteReader()
            While (dr.Read())
                CheckProctoredTest = dr(0).ToString
            End While
        Catch ex As Exception
            MsgBox("Exc:" + ex.Message.ToString)
            End
        Finally
            If dr IsNot Nothing Then dr.Close()
            SqlCon.Close()
        End Try
    End Function
    ''' <summary>
    ''' The three printing subs differ only in which generator method they call first. Any exception
    ''' shows a message and ends the program.
    ''' </summary>
    Private Sub GetInstaHallTicketTest(ByVal RegNo)
        Try
            ObjGenerateHT.printInstaTestHallTicket(RegNo)
            TempPath = System.IO.Path.GetTempPath
            ' This is the temp folder plus RegNo plus ".pdf". It is passed to the signer as the
            ' input document name.
            pdfName = TempPath + RegNo + ".pdf"
            ' The path returned by the signer, not pdfName, is the file that is opened.
            path = Obj.GenerateSignedRegNo(RegNo, pdfName, "1109029471107210004.pdf", "DS_SOLRENOR_LIMITED_2.pfx", TempPath)
            ' Copy.pdf in the temp folder is deleted after signing, so a later run cannot find an
            ' old copy there.
            If File.Exists(TempPath + "\Copy.pdf") Then
                File.Delete(TempPath + "\Copy.pdf")
            End If
            myProcess.StartInfo.FileName = path
            ' On Linux through xdg-open: Mono 6.8's shell-execute of a non-executable file stops with "Access denied".
            If Environment.OSVersion.Platform = PlatformID.Unix Then myProcess.StartInfo.Arguments = """" & path & """" : myProcess.StartInfo.FileName = "xdg-open"
            ' Shell-executing the file hands it to whatever program the system associates with
            ' PDFs.
            myProcess.StartInfo.CreateNoWindow = True
            myProcess.Start()
        Catch ex As Exception
            MsgBox("Exc:" + ex.Message.ToString)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as GetInstaHallTicketTest, but with the online-proctored generator.
    ''' </summary>
    Private Sub GetProcotredHallTicket(ByVal RegNo)
        Try
            ObjGenerateHT.printOnlineProctoredTestHallTicket(RegNo)
            TempPath = System.IO.Path.GetTempPath
            pdfName = TempPath + RegNo + ".pdf"
            path = Obj.GenerateSignedRegNo(RegNo, pdfName, "1109029471107210004.pdf", "DS_SOLRENOR_LIMITED_2.pfx", TempPath)
            If File.Exists(TempPath + "\Copy.pdf") Then
                File.Delete(TempPath + "\Copy.pdf")
            End If
            myProcess.StartInfo.FileName = path
            ' On Linux through xdg-open: Mono 6.8's shell-execute of a non-executable file stops with "Access denied".
            If Environment.OSVersion.Platform = PlatformID.Unix Then myProcess.StartInfo.Arguments = """" & path & """" : myProcess.StartInfo.FileName = "xdg-open"
            myProcess.StartInfo.CreateNoWindow = True
            myProcess.Start()
        Catch ex As Exception
            MsgBox("Exc:" + ex.Message.ToString)
            End
        End Try
    End Sub
    ''' <summary>
    ''' This is the default path taken when neither the code lists nor the proctored lookup match.
    ''' </summary>
    Private Sub GetHallTicket(ByVal RegNo)
        Try
            ObjGenerateHT.printhallea(RegNo)
            TempPath = System.IO.Path.GetTempPath
            pdfName = TempPath + RegNo + ".pdf"
            path = Obj.GenerateSignedRegNo(RegNo, pdfName, "1109029471107210004.pdf", "DS_SOLRENOR_LIMITED_2.pfx", TempPath)
            If File.Exists(TempPath + "\Copy.pdf") Then
                File.Delete(TempPath + "\Copy.pdf")
            End If
            myProcess.StartInfo.FileName = path
            ' On Linux through xdg-open: Mono 6.8's shell-execute of a non-executable file stops with "Access denied".
            If Environment.OSVersion.Platform = PlatformID.Unix Then myProcess.StartInfo.Arguments = """" & path & """" : myProcess.StartInfo.FileName = "xdg-open"
            myProcess.StartInfo.CreateNoWindow = True
            myProcess.Start()
        Catch ex As Exception
            MsgBox("Exc:" + ex.Message.ToString)
            End
        End Try
    End Sub

End Class
