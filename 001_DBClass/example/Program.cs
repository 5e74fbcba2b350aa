// Example of 001 DBClass: a procedure with parameters through getSovereignSDataP, one without through
// getSovereignSData. Usage: mono DBClassExample.exe [centre] [minimum seats]
using System;
using System.Data;
using System.Data.SqlClient;

namespace DBClassExample
{
    static class Program
    {
        /// <summary>
        /// Writes the column names on one tab-separated line, then one line per row; string.Join
        /// turns a DBNull cell into empty text.
        /// </summary>
        static void Print(DataTable dt)
        {
            foreach (DataColumn c in dt.Columns) Console.Write(c.ColumnName + "\t");
            Console.WriteLine();
            foreach (DataRow r in dt.Rows) Console.WriteLine(string.Join("\t", r.ItemArray));
        }

        static void Main(string[] args)
        {
            var db = new DBClass.Sovereign();
            string centre = args.Length > 0 ? args[0] : "Hyderabad";
            // A missing argument falls back to its default; a second argument that is not an
            // integer makes int.Parse throw before any procedure runs.
            int minSeats = args.Length > 1 ? int.Parse(args[1]) : 20;
            Console.WriteLine($"sp_GetCourseBatches @Centre={centre}, @MinSeats={minSeats}:");
            // minSeats goes in as an int, so SqlParameter infers an integer type from the value.
            Print(db.getSovereignSDataP("sp_GetCourseBatches", new[] { new SqlParameter("@Centre", centre), new SqlParameter("@MinSeats", minSeats) }));
            Console.WriteLine();
            Console.WriteLine("sp_GetCentreSummary:");
            Print(db.getSovereignSData("sp_GetCentreSummary"));
        }
    }
}
