// Sends one SMS through part 006 and prints the code it returns: 2 sent, 1 other reply or error,
// 0 refused by its own checks (the send is logged through sp_Insert_OTP_LOG).
// Usage: mono InstantSendSMSCExample.exe [mobile] [message] [template id] [sender]
using System;

class Program
{
    static void Main(string[] args)
    {
        string Arg(int i, string d) => args.Length > i ? args[i] : d;
        string mobile = Arg(0, "9876543210"), msg = Arg(1, "Your OTP is 4321 & valid for 10 minutes"), template = Arg(2, "T1"), sender = Arg(3, "SOLRNR");
        var result = new InstantSendSMSC.InstantSendSMSC().SMSURLTempID_SenderID(mobile, msg, template, sender);
        Console.WriteLine($"SMSURLTempID_SenderID({mobile}, \"{msg}\", {template}, {sender}) returned {result}");
    }
}
