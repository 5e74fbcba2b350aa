// Stand-in for the SendWhatsAppDLL messaging library, which can't be had here. SendWhatsAppMsg sends
// nothing: it appends the message, one tab-separated line, to the file named by LogPath
// (sendwhatsapp-messages.tsv in the temp folder) and answers "1", the callers' sign of a sent message,
// or "0" when the message can't be sent (no template, or a mobile number that is not 10 to 15 digits).
using System;
using System.IO;
using System.Linq;

namespace SendWhatsAppDLL
{
    public class SendWhatsApp
    {
        public static string LogPath { get { return Path.Combine(Path.GetTempPath(), "sendwhatsapp-messages.tsv"); } }

        public string SendWhatsAppMsg(string template, string channel, string mobile, string language, string P1, string P2, string P3, string msg)
        {
            string digits = (mobile ?? "").TrimStart('+');
            bool sent = !string.IsNullOrWhiteSpace(template) && digits.Length >= 10 && digits.Length <= 15 && digits.All(char.IsDigit);
            var fields = new[] { DateTime.Now.ToString("s"), sent ? "sent" : "rejected", template, channel, mobile, language, P1, P2, P3, msg };
            File.AppendAllText(LogPath, string.Join("\t", fields.Select(f => (f ?? "").Replace('\t', ' ').Replace("\r", " ").Replace("\n", " "))) + Environment.NewLine);
            return sent ? "1" : "0";
        }
    }
}
