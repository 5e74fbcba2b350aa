// Stand-in for the outside hallticketWithSignDLL assembly (not obtainable): writes the unsigned hall
// ticket of a registration to Path.GetTempPath() + RegNo + ".pdf" with iTextSharp, from the row that
// the procedure sp_Get_HallTicketData returns. Only the members that parts 002 and 004 call.
using System;
using System.Data.SqlClient;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace hallticketWithSignDLL
{
    public class Class1
    {
        // Release date of this DLL; 004 starts the hall-ticket module only when it equals its htreldate.
        public static readonly string reldate = "2021-07-21";

        public void printInstaTestHallTicket(string RegNo) { Print(RegNo, "INSTA TEST HALL TICKET"); }
        public void printOnlineProctoredTestHallTicket(string RegNo) { Print(RegNo, "ONLINE PROCTORED TEST HALL TICKET"); }
        public void printhallea(string RegNo) { Print(RegNo, "HALL TICKET"); }

        private static void Print(string RegNo, string title)
        {
            string[] labels = { "Registration No", "Candidate", "Programme", "Test Centre", "Centre Address", "Test Date" };
            var values = new string[labels.Length];
            values[0] = RegNo;
            using (var con = new SqlConnection("Server=examdb.database.example;Database=Solrenor_azure;User ID=sqladmin;Password=<password>;Trusted_connection=false;"))
            using (var cmd = new SqlCommand("sp_Get_HallTicketData", con))
            {
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                cmd.Parameters.AddWithValue("@RegNo", RegNo);
                con.Open();
                using (var dr = cmd.ExecuteReader())
                {
                    if (!dr.Read()) throw new Exception("No hall ticket data for " + RegNo);
                    for (int i = 1; i < labels.Length; i++) values[i] = dr[i - 1].ToString();
                }
            }

            var doc = new Document(PageSize.A4);
            using (var fs = new FileStream(Path.GetTempPath() + RegNo + ".pdf", FileMode.Create))
            {
                PdfWriter.GetInstance(doc, fs);
                doc.Open();
                var heading = new Paragraph(title, FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 16));
                heading.Alignment = Element.ALIGN_CENTER;
                heading.SpacingAfter = 20;
                doc.Add(heading);
                var table = new PdfPTable(2);
                table.SetWidths(new float[] { 1, 2 });
                for (int i = 0; i < labels.Length; i++)
                {
                    table.AddCell(new Phrase(labels[i], FontFactory.GetFont(FontFactory.HELVETICA_BOLD, 11)));
                    table.AddCell(new Phrase(values[i], FontFactory.GetFont(FontFactory.HELVETICA, 11)));
                }
                doc.Add(table);
                doc.Close();
            }
        }
    }
}
