/*
 * Runs SQL Server stored procedures and returns the first result set of each as a DataTable. There
 * is one pair of methods per connection-string constant. The variant without parameters opens its
 * own connection and lets errors reach the caller. The variant taking a SqlParameter[] gets its
 * connection from OpenConnection, allows 100 seconds per procedure, turns any Fill error into a
 * one-row table, and then calls CloseConnection. The class keeps no state between calls, and every
 * call builds its own connection, command and adapter.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DBClass
{
    /// <summary>
    /// Has no instance fields, only constants, so the result of any call depends only on its
    /// arguments and the database.
    /// </summary>
    public class Sovereign
    {
        public const string ip = "192.168.1.245";
        public const string db = "Examinations";
        public const string usr = "Fadmin";
        public const string sec = "STAGE_PASSWORD";

        public const string ip1 = "exam-db.example";
        public const string db1 = "EExaminations";
        public const string usr1 = "examuser";

        public const string sec1 = "EXAM_PASSWORD";
        
        /// <summary>
        /// Private connection strings, one per method pair, picked by the letter in the method
        /// name: CNSA feeds getSovereignAData and getSovereignADataP, CNSD the D pair, and so on
        /// through CNTT for getTimeTData. Changing one redirects only the methods that name it.
        /// </summary>
        private const string CNSA = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        private const string CNSD = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        private const string CNSE = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        private const string CNSF = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        private const string CNSP = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        private const string CNSR = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        /// <summary>
        /// Connection Timeout=300 lets Open wait up to 300 seconds rather than the provider's
        /// default 15. It limits only connecting, not how long a procedure may run once connected.
        /// </summary>
        private const string CNSS = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;Connection Timeout=300";
        private const string CNST = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        private const string CNTT = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;";
        /// <summary>
        /// Shared by getSovereignEDataP1 and the getoExamData pair. Besides the 300-second connect
        /// wait, Trusted_connection=false makes the given User ID and Password be used instead of
        /// Windows credentials.
        /// </summary>
        private const string CN3A = "Server=sovereign-sql.example;DataBase=app_azure;User ID=sqladmin;Password=SQL_PASSWORD;Connection Timeout=300;Trusted_connection=false;";
        /// <summary>
        /// Unlike the others this one is public, used here by the getExamData pair. Because it is
        /// const, its value is copied into any other assembly that reads it at compile time, so
        /// such callers must be rebuilt when it changes.
        /// </summary>
        public const string CNEE = "Server=exam-db.example;Database=eexaminations;User ID=examuser;Password=EXAM_PASSWORD;Trusted_connection=false;";

        /// <summary>
        /// An exception from Open or Fill propagates to the caller. Once Open succeeds, Dispose and
        /// Close run whether or not Fill succeeds.
        /// </summary>
        public System.Data.DataTable getSovereignAData(string sp_name)
        {
            // Declared dynamic, so every member access on conn, cmd, da and dt is bound at run
            // time; a misspelled member compiles and fails only when reached.
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNSA);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            // No parameters are attached, so the procedure must take none or have defaults for all
            // of them; otherwise Fill throws a SqlException to the caller.
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            // CommandTimeout is left at the SqlCommand default of 30 seconds, unlike the 100
            // seconds set in the parameterized variants.
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                // Fill finds the connection already open and leaves it open afterwards, which is
                // why the finally has to close it. Only the first result set is loaded: one column
                // per result column, one row per result row.
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            // The dynamic value is converted back to DataTable on return.
            return dt;
        }
        public System.Data.DataTable getSovereignADataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            // Gives the procedure 100 seconds to run instead of the 30-second default kept by the
            // parameterless variants.
            cmd.CommandTimeout = 100;
            // param must not be null, since foreach would throw NullReferenceException before any
            // connection exists; an empty array simply adds nothing. A SqlParameter can belong to
            // only one parameter collection at a time, and nothing here clears cmd.Parameters, so
            // the same SqlParameter objects cannot be passed to a later call.
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            // OpenConnection swallows any failure to open. If it returns the connection closed,
            // Fill opens it itself and closes it again afterwards, so an unreachable server shows
            // up as an exception from Fill, handled below.
            cmd.Connection = OpenConnection(CNSA);
            try
            {
                // Every exception lands in the catch, including a command timeout or an error
                // raised inside the procedure, so this method does not throw for database
                // failures.
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                // Failure is reported as data. The caller gets a table with a column named desc
                // whose one row holds "Error " followed by the exception text, for example "Error
                // System.Data.SqlClient.SqlException ...", and must check for that column to tell
                // it from a real result.
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            // Runs on both the success and the caught-error path. It closes only if the connection
            // is still open, which happens when OpenConnection managed to open it.
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Same steps as getSovereignAData, run against CNSD.
        /// </summary>
        public System.Data.DataTable getSovereignDData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNSD);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNSD: a 100-second command timeout, and the desc
        /// error row instead of an exception.
        /// </summary>
        public System.Data.DataTable getSovereignDDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNSD);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Same steps as getSovereignAData against CNSE; failures to connect or run throw to the
        /// caller.
        /// </summary>
        public System.Data.DataTable getSovereignEData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNSE);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNSE.
        /// </summary>
        public System.Data.DataTable getSovereignEDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNSE);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Differs from getSovereignEDataP only in its connection string, CN3A, the one
        /// getoExamData and getoExamDataP also use. A failed connect may therefore take up to 300
        /// seconds before it is retried by Fill.
        /// </summary>
        public System.Data.DataTable getSovereignEDataP1(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CN3A);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Same steps as getSovereignAData, against CNSF.
        /// </summary>
        public System.Data.DataTable getSovereignFData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNSF);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNSF, with the same desc error-row convention.
        /// </summary>
        public System.Data.DataTable getSovereignFDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNSF);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Same steps as getSovereignAData, against CNSP.
        /// </summary>
        public System.Data.DataTable getSovereignPData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNSP);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNSP.
        /// </summary>
        public System.Data.DataTable getSovereignPDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNSP);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Same steps as getSovereignAData, against CNSR.
        /// </summary>
        public System.Data.DataTable getSovereignRData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNSR);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNSR.
        /// </summary>
        public System.Data.DataTable getSovereignRDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNSR);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Uses CNSS, whose 300-second connect wait means an unreachable server can block Open for
        /// up to five minutes before the exception reaches the caller.
        /// </summary>
        public System.Data.DataTable getSovereignSData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNSS);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                // Without a CommandTimeout setting the procedure still gets only the default 30
                // seconds, even though connecting may take up to 300.
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Against CNSS, a failed connect can cost twice: OpenConnection can wait up to 300
        /// seconds, swallow the error, and then Fill can wait another 300. With 100 for the
        /// procedure, a caller may wait roughly 700 seconds before getting the desc error row.
        /// </summary>
        public System.Data.DataTable getSovereignSDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNSS);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Same steps as getSovereignAData, against CNST.
        /// </summary>
        public System.Data.DataTable getSovereignTData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNST);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNST.
        /// </summary>
        public System.Data.DataTable getSovereignTDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNST);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Same steps as getSovereignAData, against CNTT.
        /// </summary>
        public System.Data.DataTable getTimeTData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNTT);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNTT.
        /// </summary>
        public System.Data.DataTable getTimeTDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNTT);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }

        /// <summary>
        /// Runs against CN3A with the parameterless pattern, so both Open's up-to-300-second wait
        /// and any Fill error reach the caller directly.
        /// </summary>
        public System.Data.DataTable getoExamData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CN3A);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignEDataP1, which also uses CN3A with the same 100-second command
        /// timeout and desc error row.
        /// </summary>
        public System.Data.DataTable getoExamDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CN3A);
            try
            {
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Runs against the public CNEE string. An exception from Open or Fill propagates as in
        /// getSovereignAData.
        /// </summary>
        public System.Data.DataTable getExamData(string sp_name)
        {
            dynamic conn = new System.Data.SqlClient.SqlConnection(CNEE);
            conn.Open();
            dynamic da = new System.Data.SqlClient.SqlDataAdapter();
            dynamic dt = new System.Data.DataTable();
            dynamic cmd = new System.Data.SqlClient.SqlCommand();
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandText = sp_name;
            cmd.Connection = conn;
            da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            try
            {
                // The call is bound at run time through dynamic, like the other parameterless
                // methods, and loads only the first result set.
                da.Fill(dt);
            }
            finally
            {
                cmd.Dispose();
                conn.Close();
            }
            return dt;
        }
        /// <summary>
        /// Same as getSovereignADataP, against CNEE.
        /// </summary>
        public System.Data.DataTable getExamDataP(string spname, System.Data.SqlClient.SqlParameter[] param)
        {
            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(spname);
            cmd.CommandType = System.Data.CommandType.StoredProcedure;
            cmd.CommandTimeout = 100;
            foreach (SqlParameter sp in param)
            {
                cmd.Parameters.Add(sp);
            }
            dynamic da = new System.Data.SqlClient.SqlDataAdapter(cmd);
            cmd.Connection = OpenConnection(CNEE);
            try
            {
                // Because the catch below takes every exception, callers of this method must check
                // for the desc column rather than a thrown error.
                da.Fill(dt);
            }
            catch (Exception ex)
            {
                dt.Columns.Add("desc", typeof(System.String));
                dt.Rows.Add("Error " + ex.ToString());
            }
            CloseConnection(cmd.Connection);
            return dt;
        }
        /// <summary>
        /// Returns a new SqlConnection that is open if Open succeeded and closed if it failed.
        /// Callers can tell which only by its State. A malformed connection string still throws,
        /// from the SqlConnection constructor, which runs outside the try.
        /// </summary>
        public System.Data.SqlClient.SqlConnection OpenConnection(string CNS)
        {
            System.Data.SqlClient.SqlConnection conn = new SqlConnection(CNS);
            try
            {
                // Every exception from Open, such as a login failure or a connect timeout, is
                // discarded here. The parameterized methods rely on Fill reopening a closed
                // connection.
                conn.Open();
            }
            catch (Exception) { }
            return conn;
        }
        /// <summary>
        /// conn must not be null, since State is read directly. Close runs only for an Open
        /// connection, so a connection that never opened, or that Fill already closed, is left
        /// alone and the call does nothing.
        /// </summary>
        public void CloseConnection(System.Data.SqlClient.SqlConnection conn)
        {
            if (conn.State == System.Data.ConnectionState.Open)
                conn.Close();
        }
    }
}
