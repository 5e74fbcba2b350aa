// Stand-in for Microsoft SQL Server: runs batches and stored procedures (procs/<Name>.sql) on a fresh
// in-memory SQLite database made from schema/*.sql, and types the result columns for TDS.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

enum Kind { None, Int, BigInt, Bit, Float, Decimal, Money, DateTime, NVarChar, VarBinary }

class Column
{
    public string Name;
    public Kind Kind;
    public int Scale;
    public bool Max;
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    public static string ToText(object v) => v switch
    {
        byte[] b => System.Text.Encoding.UTF8.GetString(b),
        DateTime d => ToSql(d),
        IFormattable f => f.ToString(null, Inv),
        _ => v.ToString(),
    };

    public static string ToSql(DateTime d) => d.ToString(d.Millisecond == 0 ? "yyyy-MM-dd HH:mm:ss" : "yyyy-MM-dd HH:mm:ss.fff", Inv);

    public static DateTime ToDate(object v) => v is DateTime d ? d : DateTime.Parse((string)v, Inv);

    static bool Fits(Kind k, object v) => k switch
    {
        Kind.Int or Kind.BigInt => v is long,
        Kind.Bit => v is long or bool,
        Kind.Float or Kind.Decimal or Kind.Money => v is long or double or decimal,
        Kind.DateTime => v is DateTime || v is string s && DateTime.TryParse(s, Inv, DateTimeStyles.None, out _),
        Kind.VarBinary => v is byte[],
        _ => true,
    };

    /// <summary>The TDS type of a result column: from its declared type (or a "Name:type" alias) when
    /// every value fits it, else from the values' SQLite storage classes.</summary>
    public static Column Make(string name, string decl, IEnumerable<object> values)
    {
        int colon = name.LastIndexOf(':');
        if (colon > 0) { decl = name[(colon + 1)..]; name = name[..colon]; }
        decl = (decl ?? "").ToUpperInvariant();
        var vals = values.Where(v => v != null && v is not DBNull).ToList();
        Kind k = decl.Contains("BIGINT") ? Kind.BigInt : decl.Contains("BIT") || decl.Contains("BOOL") ? Kind.Bit
            : decl.Contains("INT") ? Kind.Int : decl.Contains("MONEY") ? Kind.Money
            : decl.Contains("DEC") || decl.Contains("NUM") ? Kind.Decimal : decl.Contains("DATE") || decl.Contains("TIME") ? Kind.DateTime
            : decl.Contains("REAL") || decl.Contains("FLOA") || decl.Contains("DOUB") ? Kind.Float
            : decl.Contains("CHAR") || decl.Contains("TEXT") || decl.Contains("CLOB") ? Kind.NVarChar
            : decl.Contains("BLOB") || decl.Contains("BINARY") || decl.Contains("IMAGE") ? Kind.VarBinary : Kind.None;
        if (k == Kind.VarBinary && vals.Count == 0 && decl == "BLOB") k = Kind.NVarChar; // an untyped all-NULL expression
        if (k == Kind.None || !vals.All(v => Fits(k, v)))
            k = vals.Count == 0 ? Kind.NVarChar : vals.All(v => v is long) ? Kind.Int : vals.All(v => v is long or double) ? Kind.Float
                : vals.All(v => v is decimal) ? Kind.Decimal : vals.All(v => v is DateTime) ? Kind.DateTime : vals.All(v => v is bool) ? Kind.Bit
                : vals.All(v => v is byte[]) ? Kind.VarBinary : Kind.NVarChar;
        if (k == Kind.Int && vals.Any(v => (long)v is > int.MaxValue or < int.MinValue)) k = Kind.BigInt;
        var c = new Column { Name = name, Kind = k };
        // Decimal scale comes from the values, at least 2, rather than from a declared precision
        // and scale as in SQL Server.
        if (k == Kind.Decimal) c.Scale = Math.Max(2, vals.Select(v => (int)Convert.ToDecimal(v).Scale).DefaultIfEmpty(0).Max());
        if (k == Kind.NVarChar) c.Max = vals.Any(v => ToText(v).Length > 4000);
        if (k == Kind.VarBinary) c.Max = vals.Any(v => ((byte[])v).Length > 8000);
        return c;
    }
}

class ResultSet { public Column[] Columns; public List<object[]> Rows = []; }

class Outcome
{
    public List<ResultSet> Sets = [];
    public int RowsAffected = -1;
    public int ReturnStatus;
    public Dictionary<string, object> Outputs = new(StringComparer.OrdinalIgnoreCase);
}

class Engine
{
    /// <summary>
    /// Each Engine starts from an empty in-memory database built from the schema files, so nothing
    /// written outlives the Engine, unlike SQL Server, which keeps its data on disk.
    /// </summary>
    readonly SqliteConnection db = new("Data Source=:memory:");
    readonly string procDir;
    public readonly object Lock = new();

    public Engine(string dir)
    {
        procDir = Path.Combine(dir, "procs");
        db.Open();
        // GETDATE here yields text in ToSql's format, where SQL Server's returns a datetime value.
        db.CreateFunction("GETDATE", () => Column.ToSql(DateTime.Now));
        db.CreateFunction("ISNULL", (object a, object b) => a ?? b);
        foreach (var f in Directory.GetFiles(Path.Combine(dir, "schema"), "*.sql").OrderBy(Path.GetFileName, StringComparer.Ordinal))
        {
            using var cmd = db.CreateCommand();
            cmd.CommandText = File.ReadAllText(f);
            try { cmd.ExecuteNonQuery(); }
            catch (SqliteException e) { throw new Exception($"{Path.GetFileName(f)}: {e.Message}"); }
        }
    }

    /// <summary>A stored procedure called by name with (name, value) parameters; unnamed ones bind by position
    /// to the names of the file's "-- params: @A, @B" line.</summary>
    public Outcome Call(string name, List<(string Name, object Value)> args)
    {
        name = Regex.Replace(name, @"[\[\]]", "").Split('.')[^1];
        if (name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            return Text((string)args[0].Value, args.Skip(2).ToList());
        var file = Directory.GetFiles(procDir, "*.sql").FirstOrDefault(f => Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase))
            ?? throw new TdsError(2812, $"Could not find stored procedure '{name}'.", 16, 62);
        var sql = File.ReadAllText(file);
        var order = Regex.Match(sql, @"^\s*--\s*params:(.*)$", RegexOptions.Multiline | RegexOptions.IgnoreCase).Groups[1].Value
            .Split(',', StringSplitOptions.RemoveEmptyEntries | StringSplitOptions.TrimEntries);
        var named = new List<(string, object)>();
        for (int i = 0; i < args.Count; i++)
        {
            // Named arguments are passed on without a check against the procedure, whereas SQL
            // Server raises an error for a name the procedure does not declare.
            if (!string.IsNullOrEmpty(args[i].Name)) named.Add(args[i]);
            else if (i < order.Length) named.Add((order[i], args[i].Value));
            else throw new TdsError(8144, $"Procedure or function {name} has too many arguments specified.");
        }
        return Run(sql, named);
    }

    /// <summary>T-SQL text from the code: a plain EXEC of a procedure, or statements run after the rewrites.</summary>
    public Outcome Text(string sql, List<(string Name, object Value)> args)
    {
        var exec = Regex.Match(sql, @"^\s*EXEC(?:UTE)?\s+([\w\.\[\]]+)(.*?)\s*;?\s*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        if (!exec.Success) return Run(Rewrite(sql), args);
        var list = new List<(string, object)>();
        foreach (Match a in Regex.Matches(exec.Groups[2].Value, @"\s*(?:(@\w+)\s*=\s*)?(N?'(?:[^']|'')*'|[^,]+)\s*(?:,|$)"))
        {
            string v = a.Groups[2].Value.Trim();
            object val = v.StartsWith('@') ? args.FirstOrDefault(p => p.Name.Equals(v, StringComparison.OrdinalIgnoreCase)).Value
                : v.EndsWith('\'') ? v[(v.IndexOf('\'') + 1)..^1].Replace("''", "'")
                : v.Equals("NULL", StringComparison.OrdinalIgnoreCase) ? null
                : long.TryParse(v, out var l) ? l : double.Parse(v, CultureInfo.InvariantCulture);
            list.Add((a.Groups[1].Value, val));
        }
        return Call(exec.Groups[1].Value, list);
    }

    /// <summary>The rewrites the code's T-SQL needs to run on SQLite (outside string literals).</summary>
    static string Rewrite(string sql) => Regex.Replace(sql, @"'(?:[^']|'')*'|[^']+", m => m.Value.StartsWith('\'') ? m.Value
        : Regex.Replace(Regex.Replace(m.Value, @"(?:\[?\w+\]?\.)?\[?dbo\]?\.|\[?\w+\]?\.\.", "", RegexOptions.IgnoreCase),
            @"\bSET\s+NOCOUNT\s+(ON|OFF)\s*;?", "", RegexOptions.IgnoreCase));

    /// <summary>Runs the statements in order with @parameters bound by name (case-insensitive, unsent = NULL).
    /// Each statement that returns columns gives a result set; one whose columns are all named "@x" sets
    /// output parameters (and "@RETURN_VALUE" the return status) instead.</summary>
    Outcome Run(string sql, List<(string Name, object Value)> args)
    {
        var o = new Outcome();
        using var cmd = db.CreateCommand();
        cmd.CommandText = sql;
        var bare = Regex.Replace(sql, @"'(?:[^']|'')*'|--[^\n]*|/\*.*?\*/", "", RegexOptions.Singleline);
        foreach (var n in Regex.Matches(bare, @"(?<![@\w])@\w+").Select(m => m.Value).Distinct())
        {
            // A parameter the caller did not send is bound as NULL, whereas SQL Server raises an
            // error for a missing parameter that has no default.
            var v = args.FirstOrDefault(a => n.Equals(a.Name, StringComparison.OrdinalIgnoreCase)).Value;
            cmd.Parameters.AddWithValue(n, v switch
            {
                null => DBNull.Value,
                bool b => b ? 1L : 0L,
                decimal d => (double)d,
                float f => (double)f,
                DateTime d => Column.ToSql(d),
                Guid g => g.ToString().ToUpperInvariant(),
                _ => v,
            });
        }
        try
        {
            using var r = cmd.ExecuteReader();
            do
            {
                if (r.FieldCount == 0) continue;
                var rows = new List<object[]>();
                var decl = new string[r.FieldCount];
                while (r.Read())
                {
                    var row = new object[r.FieldCount];
                    r.GetValues(row);
                    for (int i = 0; i < row.Length; i++) decl[i] ??= r.GetDataTypeName(i);
                    rows.Add(row);
                }
                var names = Enumerable.Range(0, r.FieldCount).Select(r.GetName).ToArray();
                if (names.All(n => n.StartsWith('@')))
                {
                    for (int i = 0; i < names.Length && rows.Count > 0; i++)
                        if (names[i].Equals("@RETURN_VALUE", StringComparison.OrdinalIgnoreCase)) o.ReturnStatus = Convert.ToInt32(rows[0][i]);
                        else o.Outputs[names[i]] = rows[0][i];
                    continue;
                }
                var set = new ResultSet { Rows = rows };
                set.Columns = names.Select((n, i) => Column.Make(n, decl[i], rows.Select(x => x[i]))).ToArray();
                o.Sets.Add(set);
            } while (r.NextResult());
            o.RowsAffected = r.RecordsAffected;
        }
        catch (SqliteException e)
        {
            var msg = Regex.Replace(e.Message, @"^SQLite Error \d+: '(.*)'\.?$", "$1", RegexOptions.Singleline);
            var table = Regex.Match(msg, @"no such table: (?:\w+\.)?(\w+)");
            // Apart from a missing table, every SQLite error comes out as error 50000 with
            // SQLite's own message, not the error number SQL Server would give.
            throw table.Success ? new TdsError(208, $"Invalid object name '{table.Groups[1].Value}'.") : new TdsError(50000, msg);
        }
        return o;
    }
}
