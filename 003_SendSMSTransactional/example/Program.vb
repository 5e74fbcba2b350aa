' Sends one SMS through part 003 and prints the code it returns: 2 sent, 1 other reply, 0 error.
' Usage: mono SendSMSTransactionalExample.exe [mobile] [message] [template id]
Module Program
    Sub Main(args As String())
        Dim mobile = If(args.Length > 0, args(0), "9876543210")
        Dim msg = If(args.Length > 1, args(1), "Your fee of Rs 500 & books are due")
        Dim template = If(args.Length > 2, args(2), "T100")
        Dim result = New SendSMS_Transactional.SendSMS_Transactional().SMSURL_SYNEVAN_TempID(mobile, msg, template)
        Console.WriteLine("SMSURL_SYNEVAN_TempID(" & mobile & ", """ & msg & """, " & template & ") returned " & result)
    End Sub
End Module
