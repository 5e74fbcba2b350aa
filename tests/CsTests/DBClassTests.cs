/*
 * Checks getSovereignSDataP's parameter binding and how Sovereign's methods fail: the DataP
 * variant returns an error table, while getSovereignSData throws.
 */
using System.Data;
using System.Data.SqlClient;
using Xunit;

namespace CsTests
{
    // 001 DBClass against the SQL Server stand-in (started by tests/run.sh; schema/001_dbclass.sql).
    public class DBClassTests
    {
        [Fact]
        public void DataPReturnsTheRowsForItsParameters()
        {
            // Two named parameters narrow the result to a single batch row.
            var dt = new DBClass.Sovereign().getSovereignSDataP("sp_GetCourseBatches",
                new[] { new SqlParameter("@Centre", "Hyderabad"), new SqlParameter("@MinSeats", 30) });
            Assert.Single(dt.Rows);
            Assert.Equal("JEE-2Y", dt.Rows[0]["CourseCode"]);
            Assert.Equal(112100.00m, dt.Rows[0]["FeeWithGST"]);
        }

        [Fact]
        public void FailingProcedureGivesTheDataPErrorRow()
        {
            // With an empty parameter array and an unknown procedure, the expected result is one
            // desc column and one row reading "Error " followed by the exception's text.
            var dt = new DBClass.Sovereign().getSovereignSDataP("sp_NoSuchProcedure", new SqlParameter[0]);
            Assert.Equal("desc", dt.Columns[0].ColumnName);
            Assert.Single(dt.Rows);
            Assert.StartsWith("Error System.Data.SqlClient.SqlException", (string)dt.Rows[0]["desc"]);
            Assert.Contains("Could not find stored procedure 'sp_NoSuchProcedure'.", (string)dt.Rows[0]["desc"]);
        }

        [Fact]
        public void FailingProcedureReachesTheCallerOfThePlainMethods()
        {
            var e = Assert.Throws<SqlException>(() => new DBClass.Sovereign().getSovereignSData("sp_NoSuchProcedure"));
            // 2812 is SQL Server's error number for an unknown stored procedure.
            Assert.Equal(2812, e.Number);
        }
    }
}
