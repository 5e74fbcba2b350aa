''' <summary>Example: SGCContractExample.exe REGNO writes REGNO's contract to the temp folder and opens it.</summary>
Module Program
    Sub Main(args As String())
        Dim regno = args(0)
        Dim reason = New SGCContract.SGC().PrintSGCContract(regno)
        If reason = "" Then
            Console.WriteLine("Contract written and opened: " & System.IO.Path.GetTempPath() & regno & "_SGCContractX.pdf")
        Else
            Console.WriteLine("No contract for " & regno & ": " & reason)
        End If
    End Sub
End Module
