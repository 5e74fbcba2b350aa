' Part 008: SGC.PrintSGCContract against the SQL Server stand-in's seed (stubs/SqlServer/schema/008_sgccontract.sql).
Public Class SGCContractTests
    ' Prints regno's contract and returns the PDF's text (pdftotext) with runs of white space made one
    ' space, or Nothing when no contract was written.
    Private Shared Function Print(regno As String) As String
        ' The file is deleted first so that a contract left by an earlier run cannot pass for this
        ' one.
        Dim pdf = IO.Path.GetTempPath() & regno & "_SGCContractX.pdf"
        IO.File.Delete(pdf)
        Call New SGCContract.SGC().PrintSGCContract(regno)
        If Not IO.File.Exists(pdf) OrElse New IO.FileInfo(pdf).Length = 0 Then Return Nothing
        Dim psi As New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            ' Given -, pdftotext writes to standard output. Collapsing its white space lets
            ' phrases broken across lines match the one-line asserts.
            Return Text.RegularExpressions.Regex.Replace(p.StandardOutput.ReadToEnd(), "\s+", " ")
        End Using
    End Function

    <Xunit.Fact>
    Public Sub TheContractHoldsTheRegistrationsNamesAndFigures()
        Dim text = Print("R1001")
        Xunit.Assert.Contains("Rakesh Sharma (herein after referred as ""Parents"") Resident of 14 Park Road, Jaipur 302001", text)
        Xunit.Assert.Contains("(Aarav Sharma) (R1001) herein after referred as Second Party", text)
        Xunit.Assert.Contains("1,250 2,400 3,100 5,800", text)
        Xunit.Assert.Contains("1,500 3,000 4,000 7,000", text)
        Xunit.Assert.Contains("100% of Total Fee 75% of Total Fee", text)
        ' The footnote is expected for R1002 below, so its absence here shows it is not printed
        ' for every contract.
        Xunit.Assert.DoesNotContain("subjected change", text)
        Xunit.Assert.DoesNotContain("This is a test", text)
    End Sub

    <Xunit.Fact>
    Public Sub OnlyCategoryCAT13GetsTheFootnote()
        Dim text = Print("R1002")
        Xunit.Assert.Contains("(Isha Verma) (R1002)", text)
        Xunit.Assert.Contains("* This number is subjected change based on the result released.", text)
    End Sub

    <Xunit.Fact>
    Public Sub AnUnknownNumberWritesNoContract()
        Xunit.Assert.Null(Print("R9999"))
        ' Besides writing no file, the call returns Details not available. for an unknown number.
        Xunit.Assert.Equal("Details not available.", New SGCContract.SGC().PrintSGCContract("R9999"))
    End Sub
End Class
