// Stand-in for Crystal Reports' CrystalDecisions.Shared, which can't be had here: the connection and
// parameter holders that the stand-in report classes keep, and the types parts 004 and 007 name.
using System.Collections.Generic;

namespace CrystalDecisions.Shared
{
    // Named only as the type of a ToolboxBitmap attribute by the generated report classes.
    public class ExportOptions { }

    // Passed to ICachedReport.GetCustomizedCacheKey.
    public class RequestContext { }

    public class DataSourceConnections
    {
        // A report made from the generator has one data source connection.
        readonly ConnectionInfo first = new ConnectionInfo();

        public IConnectionInfo this[int index]
        {
            get
            {
                if (index != 0) throw new System.ArgumentOutOfRangeException(nameof(index));
                return first;
            }
        }
    }

    public interface IConnectionInfo
    {
        string ServerName { get; }
        string DatabaseName { get; }
        string UserID { get; }
        void SetConnection(string server, string database, string user, string password);
    }

    class ConnectionInfo : IConnectionInfo
    {
        public string ServerName { get; private set; }
        public string DatabaseName { get; private set; }
        public string UserID { get; private set; }
        public string Password { get; private set; }

        public void SetConnection(string server, string database, string user, string password)
        {
            ServerName = server; DatabaseName = database; UserID = user; Password = password;
        }
    }

    public class ParameterFields
    {
        readonly List<ParameterField> items = new List<ParameterField>();
        internal IEnumerable<ParameterField> All { get { return items; } }

        // Without the .rpt file the report's parameters are unknown: a parameter is made when first named.
        public ParameterField this[string name]
        {
            get
            {
                var p = items.Find(x => string.Equals(x.Name, name, System.StringComparison.OrdinalIgnoreCase));
                if (p == null) { p = new ParameterField { Name = name }; items.Add(p); }
                return p;
            }
        }
    }

    public class ParameterField
    {
        public string Name { get; internal set; }
        public bool AllowCustomValues { get; set; }
        public ParameterValues CurrentValues { get; } = new ParameterValues();
    }

    public class ParameterValues
    {
        internal readonly List<object> Values = new List<object>();
        public void Clear() { Values.Clear(); }
        public void AddValue(object value) { Values.Add(value); }
    }
}
