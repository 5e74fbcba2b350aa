' Pushes one registration to the CRM through part 005 and prints what it returns: 1 accepted,
' 2 refused, NA on an error (the CRM's reply is logged through sp_Insert_LeadSquareRegEno).
' Usage: mono LeadSquareAPIExample.exe [registration number] [e-mail] [mobile]
Module Program
    Sub Main(args As String())
        Dim regNo = If(args.Length > 0, args(0), "R250001")
        Dim mail = If(args.Length > 1, args(1), "kiran@mail.example")
        Dim mobile = If(args.Length > 2, args(2), "9876543211")
        Dim result = New LeadSquareAPI_For_RegNo_ENo_DLL.LeadSqrAPI().LeadSqrRegNo(regNo, "DL01", "10", "JEE-2Y", mail, mobile, "Kiran", "Ravi", "Meena",
            "2009-02-02", "M", "S78", "City School", "", "1 Main Rd", "", "Delhi", "9876543212", "9876543213", "", "")
        Console.WriteLine("LeadSqrRegNo(" & regNo & ", " & mail & ", " & mobile & ") returned " & result)
    End Sub
End Module
