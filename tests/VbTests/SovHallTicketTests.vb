' Part 002: SovHallTicketNew.exe run as its user runs it (needs a display, xdotool, poppler-utils and the
' SQL Server stand-in with stubs/SqlServer/schema/002_hallticket.sql): the number typed into its prompt
' takes the insta, proctored or centre path and leaves a signed ticket; a wrong-length number leaves none.
Public Class SovHallTicketTests
    ' Starts the program from this folder (the project reference puts it here), types regNo into its
    ' prompt and waits for it to end; returns the signed ticket's path. Its output goes to a pipe, so the
    ' PDF viewer it starts holds none of the runner's.
    Private Shared Function RunProgram(regNo As String) As String
        Dim signed = IO.Path.GetTempPath() & regNo & "_signed.pdf"
        IO.File.Delete(signed)
        Dim psi As New ProcessStartInfo("mono", "SovHallTicketNew.exe") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Process.Start("xdotool", "search --sync --name ""PRINT HALLTICKET"" sleep 0.5 type --delay 20 " & regNo).WaitForExit(30000)
            Process.Start("xdotool", "key Return").WaitForExit(10000)
            If Not p.WaitForExit(60000) Then p.Kill() : Xunit.Assert.Fail("the program did not end")
        End Using
        Return signed
    End Function

    Friend Shared Function Tool(name As String, pdf As String) As String
        Dim psi As New ProcessStartInfo(name, """" & pdf & """" & If(name = "pdftotext", " -", "")) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Xunit.Theory>
    <Xunit.InlineData("1109029471107210004", "INSTA TEST HALL TICKET", "ANITA SHARMA")>
    <Xunit.InlineData("20010150010721000001", "ONLINE PROCTORED TEST HALL TICKET", "RAHUL VERMA")>
    <Xunit.InlineData("3001031230721000005", "HALL TICKET", "PRIYA NAIR")>
    Public Sub EachPathLeavesItsSignedTicket(regNo As String, title As String, candidate As String)
        Dim signed = RunProgram(regNo)
        Dim text = Tool("pdftotext", signed)
        Xunit.Assert.StartsWith(title, text.Trim())
        Xunit.Assert.Contains(candidate, text)
        Xunit.Assert.Contains("Signature is Valid.", Tool("pdfsig", signed))
    End Sub

    <Xunit.Fact>
    Public Sub AWrongLengthNumberLeavesNoTicket()
        Dim signed = RunProgram("110902947110721")
        Xunit.Assert.False(IO.File.Exists(signed))
        Xunit.Assert.False(IO.File.Exists(IO.Path.GetTempPath() & "110902947110721.pdf"))
    End Sub
End Class
