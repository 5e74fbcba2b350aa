// Stand-in web server for the outside services that parts 003, 005 and 006 call: the bulk SMS
// gateway (digimate.airtel.in:15443, HTTPS), the SMS API v4 (alerts.prioritysms.com and
// promo.smsgateway.example, HTTP), the CRM's Lead.Capture (api.leadsquared.com, HTTPS), and for part 004
// the exam portal (exam-portal.example), the CRM enrolment sync (crm-instance.example) and the CRM
// registration push of RegNrlT (crm.example), HTTPS.
// /etc/hosts points those names at 127.0.0.1 (stubs/setup-hosts.sh); setup-certs.sh makes the
// certificate. Every request is appended as one JSON line to $WEB_STUB_LOG
// (default /tmp/webstub/requests.jsonl); each reply is computed from the request.
using System.Net;
using System.Security.Cryptography.X509Certificates;
using System.Text.Encodings.Web;
using System.Text.Json;
using System.Text.RegularExpressions;

var certDir = Environment.GetEnvironmentVariable("WEB_STUB_CERTS") ?? Path.Combine(AppContext.BaseDirectory, "../../../certs");
var logPath = Environment.GetEnvironmentVariable("WEB_STUB_LOG") ?? "/tmp/webstub/requests.jsonl";
Directory.CreateDirectory(Path.GetDirectoryName(logPath));
var cert = X509Certificate2.CreateFromPemFile(Path.Combine(certDir, "server.crt"), Path.Combine(certDir, "server.key"));
var json = new JsonSerializerOptions { Encoder = JavaScriptEncoder.UnsafeRelaxedJsonEscaping };
var leads = new Dictionary<string, string>();   // CRM leads: search key (email or mobile) -> lead id
long nextId = 1000;
var tokens = new HashSet<string>();             // tokens handed out by the exam portal and the CRM

var builder = WebApplication.CreateBuilder(args);
builder.Logging.SetMinimumLevel(LogLevel.Warning);
builder.WebHost.ConfigureKestrel(k =>
{
    k.Listen(IPAddress.Loopback, 80);
    k.Listen(IPAddress.Loopback, 443, l => l.UseHttps(cert));
    k.Listen(IPAddress.Loopback, 15443, l => l.UseHttps(cert));
});
var app = builder.Build();

app.Run(async ctx =>
{
    var req = ctx.Request;
    var body = await new StreamReader(req.Body).ReadToEndAsync();
    var q = req.Query.ToDictionary(p => p.Key, p => p.Value.ToString());
    var host = req.Host.Host.ToLowerInvariant();
    var line = JsonSerializer.Serialize(new { time = DateTime.Now, method = req.Method, host = req.Host.Value, path = req.Path.Value, query = q, body }, json);
    lock (leads) File.AppendAllText(logPath, line + "\n");

    string Get(string k) => q.TryGetValue(k, out var v) ? v : "";
    (int, string) reply;
    if (host == "digimate.airtel.in" && req.Path == "/BULK_API/SendMessage")
        reply = BulkSend();
    else if ((host == "alerts.prioritysms.com" || host == "promo.smsgateway.example") && req.Path.Value.TrimEnd('/') == "/api/v4")
        reply = ApiV4();
    else if (host == "api.leadsquared.com" && req.Path == "/v2/LeadManagement.svc/Lead.Capture")
        reply = LeadCapture();
    else if (host == "exam-portal.example" && req.Path == "/organization/generate-auth")
        reply = ExamAuth();
    else if (host == "exam-portal.example" && req.Path == "/users/register-async")
        reply = ExamRegister();
    else if ((host == "crm-instance.example" || host == "crm.example") && req.Path == "/services/oauth2/token")
        reply = CrmToken();
    else if (host == "crm.example" && req.Path.Value.TrimEnd('/') == "/services/apexrest/student/registration/new")
        reply = CrmRegistration();
    else if (host == "crm-instance.example" && req.Path.Value.TrimEnd('/') == "/services/apexrest/student/enrollment/new")
        reply = CrmEnrollment();
    else
        reply = (404, "{\"error\":\"no such service on the stand-in\"}");
    ctx.Response.StatusCode = reply.Item1;
    ctx.Response.ContentType = "application/json";
    await ctx.Response.WriteAsync(reply.Item2);

    // Bulk gateway: login, sender, route, a mobile number and a text are needed.
    (int, string) BulkSend()
    {
        var missing = new[] { "loginID", "password", "senderid", "mobile", "text", "route_id" }.FirstOrDefault(k => Get(k) == "");
        if (missing != null) return (400, Err("missing " + missing));
        if (!IsMobile(Get("mobile"))) return (400, Err("invalid mobile " + Get("mobile")));
        var id = Interlocked.Increment(ref nextId);
        return (200, JsonSerializer.Serialize(new { status = "success", msgId = id.ToString(), mobile = Get("mobile"), senderid = Get("senderid"), route_id = Get("route_id"), DLT_CT_ID = Get("DLT_CT_ID") }, json));
    }

    // SMS API v4 (method=sms): key, DLT entity and template, sender, numbers and message are needed.
    (int, string) ApiV4()
    {
        var missing = new[] { "api_key", "method", "entity_id", "template_id", "sender", "to", "message" }.FirstOrDefault(k => Get(k) == "");
        if (missing != null) return (400, Err("missing " + missing));
        if (Get("method") != "sms") return (400, Err("unknown method " + Get("method")));
        var numbers = Get("to").Split(',');
        var bad = numbers.FirstOrDefault(n => !IsMobile(n));
        if (bad != null) return (400, Err("invalid number " + bad));
        var id = Interlocked.Increment(ref nextId);
        var data = numbers.Select((n, i) => new { id = $"{id}-{i + 1}", mobile = "91" + n[^10..], status = "AWAITED-DLR" });
        return (200, JsonSerializer.Serialize(new { status = "OK", data, message = $"Campaign of {numbers.Length} numbers Submitted successfully." }, json));
    }

    // Lead.Capture: access and secret key, and a JSON array of Attribute/Value pairs holding an
    // e-mail address or a mobile number to find the lead by; creates or updates that lead.
    (int, string) LeadCapture()
    {
        if (Get("accessKey") == "" || Get("secretKey") == "") return (401, LsqErr("MXUnAuthorizedAccessException", "access key and secret key are needed"));
        Dictionary<string, string> attrs;
        try
        {
            attrs = JsonSerializer.Deserialize<List<Dictionary<string, JsonElement>>>(body)
                .ToDictionary(a => a["Attribute"].GetString().Trim(), a => a["Value"].ToString());
        }
        catch (Exception e) { return (400, LsqErr("MXInvalidInputException", "body is not an array of Attribute/Value pairs: " + e.Message)); }
        var key = attrs.GetValueOrDefault("EmailAddress", "") != "" ? attrs["EmailAddress"] : attrs.GetValueOrDefault("Mobile", "");
        if (key == "") return (400, LsqErr("MXInvalidInputException", "EmailAddress or Mobile is needed to find the lead"));
        bool created;
        string leadId;
        lock (leads)
        {
            created = !leads.TryGetValue(key, out leadId);
            if (created) leads[key] = leadId = Guid.NewGuid().ToString();
        }
        return (200, JsonSerializer.Serialize(new { Status = "Success", Message = new { Id = leadId, AffectedRows = 1, IsCreated = created } }, json));
    }

    // Exam portal (part 004's MyPAT registration): a token for an institute id and API key, then
    // students registered with that token (a job id per request).
    (int, string) ExamAuth()
    {
        try
        {
            var o = JsonSerializer.Deserialize<Dictionary<string, string>>(body);
            if (o.GetValueOrDefault("instituteId", "") == "" || o.GetValueOrDefault("apiKey", "") == "") return (400, JsonSerializer.Serialize(new { code = 400, message = "instituteId and apiKey are needed" }));
            var token = "tok-" + Convert.ToHexString(System.Security.Cryptography.SHA256.HashData(System.Text.Encoding.UTF8.GetBytes(o["instituteId"] + ":" + o["apiKey"])))[..16].ToLowerInvariant();
            // The exam portal and both CRM hosts share one token set, so a token issued by any of
            // them is accepted by the others, which separate real services would not do.
            lock (leads) tokens.Add(token);
            return (200, JsonSerializer.Serialize(new { code = 200, message = "OK", data = new { token } }));
        }
        catch (Exception e) { return (400, JsonSerializer.Serialize(new { code = 400, message = e.Message })); }
    }
    (int, string) ExamRegister()
    {
        bool ok; lock (leads) ok = tokens.Contains(req.Headers.Authorization.ToString());
        if (!ok) return (401, JsonSerializer.Serialize(new { code = 401, message = "invalid token" }));
        try
        {
            var students = JsonDocument.Parse(body).RootElement.GetProperty("students").EnumerateArray().ToList();
            var bad = students.FirstOrDefault(st => st.GetProperty("enrollmentNo").GetString() == "" || st.GetProperty("firstName").GetString() == "");
            if (bad.ValueKind != JsonValueKind.Undefined) return (400, JsonSerializer.Serialize(new { code = 400, message = "enrollmentNo and firstName are needed" }));
            var id = Interlocked.Increment(ref nextId);
            return (200, JsonSerializer.Serialize(new { code = 200, message = $"Registration of {students.Count} student(s) queued", data = new { registrationJobId = "job-" + id } }));
        }
        catch (Exception e) { return (400, JsonSerializer.Serialize(new { code = 400, message = e.Message })); }
    }

    // CRM (part 004's enrolment sync): a client-credentials token, then enrolments posted with it.
    (int, string) CrmToken()
    {
        // The grant type and client credentials are read only from the query string, while OAuth
        // 2.0 sends them in a form-encoded body, so a client that posts them there gets
        // invalid_client from this stub.
        if (Get("grant_type") != "client_credentials" || Get("client_id") == "" || Get("client_secret") == "") return (400, JsonSerializer.Serialize(new { error = "invalid_client" }));
        var token = "crm-" + Guid.NewGuid().ToString("N")[..20];
        lock (leads) tokens.Add(token);
        return (200, JsonSerializer.Serialize(new { access_token = token, token_type = "Bearer" }));
    }
    (int, string) CrmEnrollment()
    {
        var auth = req.Headers.Authorization.ToString();
        bool ok; lock (leads) ok = auth.StartsWith("Bearer ") && tokens.Contains(auth[7..]);
        if (!ok) return (401, "[{\"errorCode\":\"INVALID_SESSION_ID\",\"message\":\"Session expired or invalid\"}]");
        try
        {
            var rows = JsonDocument.Parse(body).RootElement.EnumerateArray().ToList();
            var res = rows.Select(r => r.GetProperty("enrollmentNo").GetString() == ""
                ? new { status = "Error", message = "enrollmentNo is needed" }
                : new { status = "Success", message = "Enrollment " + r.GetProperty("enrollmentNo").GetString() + " synced for registration " + r.GetProperty("registrationId").GetString() });
            return (200, JsonSerializer.Serialize(res, json));
        }
        catch (Exception e) { return (400, JsonSerializer.Serialize(new[] { new { status = "Error", message = e.Message } })); }
    }
    // CRM (part 004's RegNrlT, crm.example): registrations posted with a token from CrmToken.
    (int, string) CrmRegistration()
    {
        var auth = req.Headers.Authorization.ToString();
        bool ok; lock (leads) ok = auth.StartsWith("Bearer ") && tokens.Contains(auth[7..]);
        if (!ok) return (401, "[{\"errorCode\":\"INVALID_SESSION_ID\",\"message\":\"Session expired or invalid\"}]");
        try
        {
            var res = JsonDocument.Parse(body).RootElement.EnumerateArray().Select(r => r.GetProperty("RegistrationId").GetString() == ""
                ? new { status = "Error", message = "RegistrationId is needed" }
                : new { status = "Success", message = "Registration " + r.GetProperty("RegistrationId").GetString() + " of " + r.GetProperty("FirstName").GetString() + " " + r.GetProperty("LastName").GetString() + " created" });
            return (200, JsonSerializer.Serialize(res, json));
        }
        catch (Exception e) { return (400, JsonSerializer.Serialize(new[] { new { status = "Error", message = e.Message } })); }
    }
});

app.Run();

static bool IsMobile(string n) => Regex.IsMatch(n, @"^(\+?91)?[0-9]{10}$");
static string Err(string m) => JsonSerializer.Serialize(new { status = "ERROR", message = m });
static string LsqErr(string t, string m) => JsonSerializer.Serialize(new { Status = "Error", ExceptionType = t, ExceptionMessage = m });
