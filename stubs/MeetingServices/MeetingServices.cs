// Stand-in for the three outside services 010_DravoFen calls (they can't be had here): the XML
// meeting service (createMeeting), the SOAP 1.2 mail server (service/soap, service/admin/soap,
// service/upload) and the v2 REST meeting API (users, meetings, groups, reports, /oauth/token).
// Listens on 127.0.0.1, port from the first argument (8090 without one). The second argument
// ("secret" without one) is the API secret the REST calls' tokens must be signed with, the client
// secret /oauth/token asks for (with an account id), the mail server's pre-auth key and the
// password of its "admin" account. It keeps what it is given in memory and answers from that;
// unknown items, bad credentials and messages that are not namespace-well-formed answer an error.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

/// <summary>
/// Start binds an HttpListener, and one background thread takes the requests one at a time and
/// hands each to Answer. Answer picks the handler by path: the createMeeting XML service, file
/// upload, the SOAP mail and admin calls, and otherwise the REST calls. All handlers share the
/// static collections and draw their ids from the one counter next, so ids never repeat across the
/// different kinds of item.
/// </summary>
public static class MeetingServices
{
    static string secret;
    static int next = 257;
    static readonly Dictionary<string, string> accounts = new Dictionary<string, string>(), tokens = new Dictionary<string, string>();
    static readonly Dictionary<string, XElement> mailboxes = new Dictionary<string, XElement>();
    static readonly HashSet<string> uploads = new HashSet<string>();
    static readonly Dictionary<string, JObject> users = new Dictionary<string, JObject>(), meetings = new Dictionary<string, JObject>(), groups = new Dictionary<string, JObject>();
    static readonly Dictionary<string, List<string>> members = new Dictionary<string, List<string>>(), assistants = new Dictionary<string, List<string>>();

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 8090;
        Start(port, args.Length > 1 ? args[1] : "secret");
        Console.WriteLine("Meeting services stand-in at http://127.0.0.1:" + port + "/ (Ctrl+C ends it)");
        System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
    }

    public static HttpListener Start(int port, string apiSecret)
    {
        secret = apiSecret;
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
        listener.Start();
        new System.Threading.Thread(() =>
        {
            while (listener.IsListening)
            {
                HttpListenerContext c;
                try { c = listener.GetContext(); } catch (Exception) { return; }
                try { Answer(c); } catch (Exception ex) { Console.WriteLine(ex); c.Response.StatusCode = 500; }
                c.Response.Close();
            }
        }) { IsBackground = true }.Start();
        return listener;
    }

    static void Answer(HttpListenerContext c)
    {
        // The XML service's messages are ISO-8859-1, as their declaration says; the others UTF-8.
        string path = c.Request.Url.AbsolutePath, body = new StreamReader(c.Request.InputStream, path.EndsWith("/xmlservice") ? Encoding.GetEncoding("ISO-8859-1") : Encoding.UTF8).ReadToEnd();
        Console.WriteLine(c.Request.HttpMethod + " " + path);
        if (c.Request.HttpMethod == "HEAD") return;
        if (path.EndsWith("/xmlservice")) Write(c, 200, MeetingXml(Parse(body)));
        else if (path.StartsWith("/service/upload"))
        {
            // Unlike a real upload service, the file's bytes are not kept; only the id is
            // remembered, and that id is all SaveDraftRequest and SendMsgRequest check.
            string id = Guid.NewGuid().ToString("N");
            uploads.Add(id);
            Write(c, 200, "200,'null','" + id + "'");
        }
        else if (path.StartsWith("/service/")) Soap(c, Parse(body), path.Contains("/admin/"));
        else Rest(c, path.Replace("/v2/", "/").Trim('/').Split('/'), body);
    }

    static void Write(HttpListenerContext c, int status, string text)
    {
        c.Response.StatusCode = status;
        var data = Encoding.UTF8.GetBytes(text);
        c.Response.OutputStream.Write(data, 0, data.Length);
    }

    // A message that isn't namespace-well-formed is refused; then prefixes and declarations are
    // dropped, as the answers go by local names.
    static XElement Parse(string xml)
    {
        XDocument.Parse(xml);
        return XDocument.Parse(Regex.Replace(Regex.Replace(xml, @"\s(xmlns|\w+:\w+)(:\w+)?=""[^""]*""", ""), @"(</?)\w+:", "$1")).Root;
    }

    static string Text(XElement x, string name) => x.Descendants(name).Select(e => e.Value.Trim()).FirstOrDefault();

    // XML meeting service: createMeeting needs a site user and a meeting name.
    static string MeetingXml(XElement msg)
    {
        string name = Text(msg, "confName"), result = "SUCCESS", content = "";
        // The new meeting is not stored anywhere, unlike in a real meeting service: the key is
        // handed back, but no later call can find that meeting.
        if (string.IsNullOrEmpty(Text(msg, "webExID")) || string.IsNullOrEmpty(name)) result = "FAILURE<reason>site user and meeting name are required</reason>";
        else content = "<meetingkey>" + next++ + "</meetingkey><confName>" + System.Security.SecurityElement.Escape(name) + "</confName><startDate>" + Text(msg, "startDate") +
            "</startDate><attendees>" + msg.Descendants("attendee").Count() + "</attendees>";
        return "<message><header><response><result>" + result + "</result></response></header><body><bodyContent>" + content + "</bodyContent></body></message>";
    }

    // Mail server, SOAP 1.2.
    static void Soap(HttpListenerContext c, XElement envelope, bool admin)
    {
        var req = envelope.Element("Body").Elements().First();
        string op = req.Name.LocalName, user;
        tokens.TryGetValue(Text(envelope, "authToken") ?? "", out user);
        XElement reply;
        if (op == "AuthRequest")
        {
            string name = admin ? Text(req, "name") : Text(req, "account"), pw = (string)req.Element("password"), stored, ts = (string)req.Element("preauth")?.Attribute("timestamp");
            bool ok = admin ? name == "admin" && pw == secret
                : accounts.TryGetValue(name, out stored) && (pw != null ? pw == stored : Text(req, "preauth") == Hex(new HMACSHA1(Encoding.UTF8.GetBytes(secret)), name + "|name|0|" + ts));
            if (!ok) { Fault(c, "account.AUTH_FAILED"); return; }
            string token = Guid.NewGuid().ToString("N");
            tokens[token] = admin ? "admin" : name;
            reply = new XElement("AuthResponse", new XElement("authToken", token), new XElement("session", new XAttribute("id", next), next++));
        }
        else if (user == null || admin != (user == "admin")) { Fault(c, "service.AUTH_REQUIRED"); return; }
        else if (op == "CreateAccountRequest")
        {
            string name = Text(req, "name");
            if (accounts.ContainsKey(name)) { Fault(c, "account.ACCOUNT_EXISTS"); return; }
            accounts[name] = (string)req.Element("password");
            reply = new XElement("CreateAccountResponse", new XElement("account", new XAttribute("name", name), new XAttribute("id", next++)));
        }
        else
        {
            XElement box;
            if (!mailboxes.TryGetValue(user, out box)) mailboxes[user] = box = new XElement("box");
            var cn = req.Element("cn");
            reply = new XElement(op.Replace("Request", "Response"));
            if (op == "GetContactsRequest") reply.Add(box.Elements("cn"));
            else if (op == "CreateContactRequest")
            {
                Func<string, string> a = n => (string)cn.Elements("a").FirstOrDefault(e => (string)e.Attribute("n") == n);
                cn.Add(new XAttribute("id", next++), new XAttribute("fileAsStr", a("nickname") ?? a("lastName") + ", " + a("firstName")));
                box.Add(cn);
                reply.Add(cn);
            }
            else if (op == "ModifyContactRequest")
            {
                var old = box.Elements("cn").FirstOrDefault(e => (string)e.Attribute("id") == (string)cn.Attribute("id"));
                if (old == null) { Fault(c, "mail.NO_SUCH_CONTACT"); return; }
                foreach (var a in cn.Elements("a"))
                {
                    old.Elements("a").Where(e => (string)e.Attribute("n") == (string)a.Attribute("n")).Remove();
                    old.Add(a);
                }
                reply.Add(old);
            }
            else if (op == "SaveDraftRequest" || op == "SendMsgRequest")
            {
                var m = req.Element("m");
                string aid = (string)m.Element("attach")?.Attribute("aid") ?? "";
                if (aid.Split(',').Any(id => id != "" && !uploads.Contains(id))) { Fault(c, "mail.NO_SUCH_UPLOAD"); return; }
                if (op == "SendMsgRequest" && !m.Elements("e").Any()) { Fault(c, "mail.SEND_ABORTED_ADDRESS_FAILURE"); return; }
                // Nothing is delivered when a message is sent; it is only filed in the caller's
                // box as a sent element, unlike a real mail server.
                m.Add(new XAttribute("id", next++));
                box.Add(new XElement(op == "SendMsgRequest" ? "sent" : "draft", m));
                reply.Add(new XElement("m", m.Attribute("id")));
            }
            else if (op == "CreateAppointmentRequest")
            {
                var comp = req.Descendants("comp").First();
                var appt = new XElement("appt", new XAttribute("id", next++), comp.Attribute("name"), comp.Attribute("loc"),
                    new XAttribute("s", (string)comp.Element("s").Attribute("d")), new XAttribute("e", (string)comp.Element("e").Attribute("d")), comp.Elements("at"));
                box.Add(appt);
                reply.Add(new XAttribute("calItemId", appt.Attribute("id").Value));
            }
            else if (op == "SearchRequest")
            {
                // calExpandInstStart/End: ms since 1970 on the appointments' own clock; either one left out leaves that side open.
                long from = (long?)req.Attribute("calExpandInstStart") ?? long.MinValue, to = (long?)req.Attribute("calExpandInstEnd") ?? long.MaxValue;
                reply.Add(new XAttribute("more", "0"), box.Elements("appt").Where(a =>
                {
                    long s = (long)(DateTime.ParseExact((string)a.Attribute("s"), "yyyyMMdd'T'HHmmss", System.Globalization.CultureInfo.InvariantCulture) - new DateTime(1970, 1, 1)).TotalMilliseconds;
                    return s >= from && s < to;
                }));
            }
            else { Fault(c, "service.UNKNOWN_DOCUMENT"); return; }
        }
        Write(c, 200, Envelope(reply));
    }

    static string Envelope(XElement content) => "<soap:Envelope xmlns:soap=\"http://www.w3.org/2003/05/soap-envelope\"><soap:Body>" + content + "</soap:Body></soap:Envelope>";

    static void Fault(HttpListenerContext c, string code) =>
        Write(c, 500, Envelope(new XElement("Fault", new XElement("Reason", new XElement("Text", code)))));

    static string Hex(HashAlgorithm h, string text) => BitConverter.ToString(h.ComputeHash(Encoding.UTF8.GetBytes(text))).Replace("-", "").ToLower();

    static string B64(byte[] b) => Convert.ToBase64String(b).TrimEnd('=').Replace("/", "_").Replace("+", "-");

    static string Sign(string headerPayload) => B64(new HMACSHA256(Encoding.UTF8.GetBytes(secret)).ComputeHash(Encoding.UTF8.GetBytes(headerPayload)));

    static bool ValidToken(string token)
    {
        var p = (token ?? "").Split('.');
        return p.Length == 3 && Sign(p[0] + "." + p[1]) == p[2] &&
            (long)JObject.Parse(Encoding.UTF8.GetString(Convert.FromBase64String(p[1].Replace('_', '/').Replace('-', '+').PadRight((p[1].Length + 3) / 4 * 4, '='))))["exp"] > DateTimeOffset.UtcNow.ToUnixTimeSeconds();
    }

    // v2 REST API: tokens signed with the secret and not expired; XML or JSON replies as asked.
    static void Rest(HttpListenerContext c, string[] s, string body)
    {
        string verb = c.Request.HttpMethod, site = c.Request.Url.GetLeftPart(UriPartial.Authority);
        var q = c.Request.QueryString;
        var json = body.Trim() == "" ? new JObject() : JObject.Load(new JsonTextReader(new StringReader(body)) { DateParseHandling = DateParseHandling.None });
        Func<int, object, bool> reply = (status, o) =>
        {
            string text = JsonConvert.SerializeObject(o);
            if (o == null) c.Response.StatusCode = status;
            else Write(c, status, (c.Request.AcceptTypes ?? new string[0]).Contains("application/xml") ? JsonConvert.DeserializeXmlNode(text, "xml").OuterXml : text);
            return true;
        };
        Func<string, bool> missing = what => reply(404, new { code = 3001, message = what + " does not exist." });
        string auth = c.Request.Headers["Authorization"] ?? "";
        if (s[0] == "oauth")
        {
            string client = auth.StartsWith("Basic ") ? Encoding.UTF8.GetString(Convert.FromBase64String(auth.Substring(6))) : "";
            // Only the part of the Basic credentials after the first colon is checked, against the
            // secret, and any non-empty account_id is accepted; the client id and any grant_type
            // are ignored, where a real token endpoint checks the client id as well.
            if (client.Substring(client.IndexOf(':') + 1) != secret || string.IsNullOrEmpty(q["account_id"])) { reply(401, new { reason = "Invalid client_id or client_secret" }); return; }
            // The token carries only an expiry one hour ahead, with no account or scopes, so
            // ValidToken accepts it for every REST call until it expires.
            string head = B64(Encoding.UTF8.GetBytes("{\"alg\":\"HS256\",\"typ\":\"JWT\"}")) + "." + B64(Encoding.UTF8.GetBytes("{\"exp\":" + (DateTimeOffset.UtcNow.ToUnixTimeSeconds() + 3600) + "}"));
            reply(200, new { access_token = head + "." + Sign(head), token_type = "bearer", expires_in = 3600 });
            return;
        }
        if (!ValidToken(auth.Substring(auth.IndexOf(' ') + 1))) { reply(401, new { code = 124, message = "Invalid access token." }); return; }
        if (s[0] == "report" && s.Length == 4) s = new[] { s[0], s[2], s[3] };
        string id = s.Length > 1 ? s[1] : null, sub = s.Length > 2 ? s[2] : null;
        JObject item;
        Func<IEnumerable<string>, object> userList = ids => ids.Where(users.ContainsKey).Select(u => new { id = u, email = users[u]["email"] });
        switch (s[0] + (id == null ? "" : "/") + sub + " " + verb)
        {
            case "users POST":
                item = (JObject)json["user_info"];
                if (users.Values.Any(u => (string)u["email"] == (string)item["email"])) { reply(409, new { code = 1005, message = "User already in the account: " + item["email"] }); return; }
                item.Remove("password");
                item.AddFirst(new JProperty("id", "u" + next++));
                users[(string)item["id"]] = item;
                reply(201, item);
                return;
            case "users GET": reply(200, new { total_records = users.Count, users = users.Values }); return;
            case "users/ GET": if (users.TryGetValue(id, out item)) reply(200, new { user = item }); else missing("User " + id); return;
            case "users/ PATCH": if (users.TryGetValue(id, out item)) { item.Merge(json); reply(204, null); } else missing("User " + id); return;
            case "users/meetings POST":
                item = json;
                item.AddFirst(new JProperty("id", (next++).ToString()));
                item["host_id"] = id;
                item["join_url"] = site + "/j/" + item["id"];
                item["start_url"] = site + "/s/" + item["id"];
                item["pstn_password"] = item["password"];
                meetings[(string)item["id"]] = item;
                reply(201, item);
                return;
            case "users/meetings GET": reply(200, new { meetings = meetings.Values.Where(m => (string)m["host_id"] == id) }); return;
            case "users/assistants POST":
                if (!assistants.ContainsKey(id)) assistants[id] = new List<string>();
                assistants[id].AddRange(json["assistants"].Select(a => (string)a["id"]));
                reply(201, new { ids = string.Join(",", assistants[id]) });
                return;
            case "users/assistants GET": reply(200, new { assistants = userList(assistants.ContainsKey(id) ? assistants[id] : new List<string>()) }); return;
            case "meetings/ GET": if (meetings.TryGetValue(id, out item)) reply(200, new { meeting = item }); else missing("Meeting " + id); return;
            case "meetings/ PATCH":
                if (!meetings.TryGetValue(id, out item)) { missing("Meeting " + id); return; }
                item.Merge(json);
                if (json["schedule_for"]?.Type == JTokenType.String) item["host_id"] = json["schedule_for"];
                reply(204, null);
                return;
            case "meetings/ DELETE": if (meetings.Remove(id)) reply(204, null); else missing("Meeting " + id); return;
            case "metrics/ GET":
            case "report/meetings GET":
                // Unlike a real report, the list is built from the scheduled meetings kept here,
                // not from meetings that were held. The first ten characters of start_time are
                // compared as text with the from and to dates, and end_time is the start plus the
                // duration, not the time a meeting really ended.
                reply(200, new
                {
                    meetings = meetings.Values.Where(m => (sub == null || (string)m["host_id"] == id) && string.CompareOrdinal(((string)m["start_time"]).Substring(0, 10), q["from"]) >= 0 && string.CompareOrdinal(((string)m["start_time"]).Substring(0, 10), q["to"]) <= 0)
                        .Select(m => new { id = m["id"], topic = m["topic"], email = users.ContainsKey((string)m["host_id"]) ? users[(string)m["host_id"]]["email"] : null, start_time = m["start_time"],
                            end_time = DateTime.Parse((string)m["start_time"]).ToUniversalTime().AddMinutes((int)m["duration"]).ToString("yyyy-MM-ddTHH:mm:ssZ"), duration = m["duration"] })
                });
                return;
            case "groups GET": reply(200, new { total_records = groups.Count, groups = groups.Values }); return;
            case "groups POST":
                if (groups.Values.Any(g => (string)g["name"] == (string)json["name"])) { reply(409, new { code = 4130, message = "Group name " + json["name"] + " is already in use." }); return; }
                item = new JObject(new JProperty("id", "g" + next++), new JProperty("name", json["name"]));
                groups[(string)item["id"]] = item;
                members[(string)item["id"]] = new List<string>();
                reply(201, new { group = item });
                return;
            case "groups/members POST":
                if (!groups.ContainsKey(id)) { missing("Group " + id); return; }
                members[id].AddRange(json["members"].Select(m => (string)m["id"]));
                reply(201, new { ids = string.Join(",", members[id]) });
                return;
            case "groups/members GET": if (groups.ContainsKey(id)) reply(200, new { members = userList(members[id]) }); else missing("Group " + id); return;
            case "accounts/settings GET": reply(200, new { users = users.Count, meetings = meetings.Count }); return;
            default: reply(404, new { code = 404, message = "No such call: " + verb + " " + string.Join("/", s) }); return;
        }
    }
}
