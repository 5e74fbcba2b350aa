// Stand-in for Microsoft SQL Server (not a real server): listens on 127.0.0.1:1433 (or the port given as the
// first argument or in SQLSTANDIN_PORT) and answers SqlClient's TDS requests from a SQLite database.
// Usage: SqlServerStandIn [port] [folder holding schema/ and procs/]
using System.Net;
using System.Net.Sockets;
using System.Text;

static class Program
{
    static Engine engine;

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : int.TryParse(Environment.GetEnvironmentVariable("SQLSTANDIN_PORT"), out var p) ? p : 1433;
        var dir = args.Length > 1 ? args[1] : AppContext.BaseDirectory;
        while (!Directory.Exists(Path.Combine(dir, "procs"))) dir = Path.GetDirectoryName(Path.TrimEndingDirectorySeparator(dir)) ?? throw new Exception("no procs/ folder found");
        engine = new Engine(dir);
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data from {dir}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Session(client)) { IsBackground = true }.Start();
        }
    }

    static byte[] ReadExact(Stream s, int n)
    {
        var b = new byte[n];
        for (int off = 0, k; off < n; off += k)
            if ((k = s.Read(b, off, n - off)) == 0) return null;
        return b;
    }

    static void Session(TcpClient client)
    {
        using var _ = client;
        var s = client.GetStream();
        int packetSize = 4096;
        try
        {
            while (true)
            {
                var body = new MemoryStream();
                byte type = 0;
                for (bool eom = false; !eom;)
                {
                    var h = ReadExact(s, 8);
                    if (h == null) return;
                    type = h[0]; eom = (h[1] & 1) != 0;
                    body.Write(ReadExact(s, (h[2] << 8 | h[3]) - 8));
                }
                var w = new TdsWriter();
                var req = body.ToArray();
                switch (type)
                {
                    case 0x12: // PRELOGIN: version, encryption not supported, instance OK, no MARS
                        w.Raw(0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, 0xFF,
                              15, 0, 0x07, 0xD0, 0, 0, 2, 0, 0);
                        break;
                    case 0x10: // LOGIN7: any user; echo the database and packet size
                    {
                        packetSize = Math.Clamp(BitConverter.ToInt32(req, 8), 512, 32767);
                        var database = Encoding.Unicode.GetString(req, BitConverter.ToUInt16(req, 68), BitConverter.ToUInt16(req, 70) * 2);
                        w.EnvChange(1, database == "" ? "master" : database, "master");
                        w.Collations();
                        w.LoginAck();
                        w.EnvChange(4, packetSize.ToString(), packetSize.ToString());
                        w.Done(0xFD, 0, 0, 0);
                        break;
                    }
                    case 0x01: // SQL batch
                    {
                        int start = BitConverter.ToInt32(req, 0);
                        var sql = Encoding.Unicode.GetString(req, start, req.Length - start);
                        Reply(w, () => engine.Text(sql, []), false, null);
                        break;
                    }
                    case 0x03: // RPC: a procedure by name, or sp_executesql (id 10)
                    {
                        var r = new TdsReader(req, BitConverter.ToInt32(req, 0));
                        int len = r.U16();
                        // Only procedure id 10 is told apart here. Every other special procedure
                        // id, such as those SQL Server gives sp_prepare or sp_execute, becomes the
                        // same name, whereas SQL Server runs each as its own procedure.
                        string proc = len == 0xFFFF ? (r.U16() == 10 ? "sp_executesql" : "sp_#") : r.Unicode(len);
                        r.U16();
                        var args = new List<(string Name, object Value)>();
                        var outs = new List<(int Ordinal, string Name)>();
                        // Parsing stops at the first batch separator, so only the first call of a
                        // batched RPC request runs here, while SQL Server runs each call in turn.
                        while (r.More && req[r.Pos] != 0x80 && req[r.Pos] != 0xFF)
                        {
                            var name = r.BVarChar();
                            bool output = (r.Byte() & 1) != 0;
                            if (output) outs.Add((args.Count, name));
                            args.Add((name, r.Value()));
                        }
                        Reply(w, () => engine.Call(proc, args), true, proc, outs, args);
                        break;
                    }
                    case 0x06: // attention
                        w.Done(0xFD, 0x20, 0, 0);
                        break;
                    default:
                        w.Error(new TdsError(8000, $"Request type {type} is not supported by this stand-in."), null);
                        w.Done(0xFD, 2, 0, 0);
                        break;
                }
                foreach (var pk in w.Packets(packetSize)) s.Write(pk);
            }
        }
        catch (IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
    }

    /// <summary>Result sets, then return status and output parameters (RPC), then the final DONE; or an ERROR.</summary>
    static void Reply(TdsWriter w, Func<Outcome> run, bool rpc, string proc, List<(int Ordinal, string Name)> outs = null, List<(string Name, object Value)> args = null)
    {
        Outcome o;
        // One lock covers every session's request, so requests from different connections run one
        // at a time, unlike SQL Server, which serves sessions concurrently.
        try { lock (engine.Lock) o = run(); }
        catch (TdsError e)
        {
            Console.Error.WriteLine($"error {e.Number}: {e.Message}");
            w.Error(e, rpc ? proc : null);
            if (rpc) w.Done(0xFE, 2, 0, 0); else w.Done(0xFD, 2, 0, 0);
            return;
        }
        foreach (var set in o.Sets)
        {
            w.ColMetaData(set.Columns);
            foreach (var row in set.Rows) w.Row(set.Columns, row);
            w.Done(rpc ? 0xFF : 0xFD, 0x11, 0xC1, set.Rows.Count);
        }
        if (rpc)
        {
            w.Byte(0x79); w.I32(o.ReturnStatus);
            foreach (var (ord, name) in outs)
            {
                var v = o.Outputs.TryGetValue(name, out var x) ? x : args[ord].Value;
                w.ReturnValue(ord, name, Column.Make(name, "", [v]), v);
            }
        }
        w.Done(rpc ? 0xFE : 0xFD, o.RowsAffected >= 0 ? 0x10 : 0, 0, Math.Max(o.RowsAffected, 0));
    }
}
