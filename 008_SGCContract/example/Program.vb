''' <summary>Example: SGCContractExample.exe REGNO writes REGNO's contract to the temp folder and opens it.</summary>
Module Program
    Sub Main(args As String())
        Dim regno = args(0)
        Call New SGCContract.SGC().PrintSGCContract(regno)
        Dim pdf = System.IO.Path.GetTempPath() & regno & "_SGCContractX.pdf"
        If System.IO.File.Exists(pdf) AndAlso New System.IO.FileInfo(pdf).Length > 0 Then
            Console.WriteLine("Contract written and opened: " & pdf)
        Else
            Console.WriteLine("No contract for " & regno)
        End If
    End Sub
End Module
