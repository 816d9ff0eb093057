// Stand-in for the SOAP web service at <web address>/ws/utility.asmx (it can't be had here).
// Listens on 127.0.0.1 (port from the first argument, 8085 without one) and answers, as SOAP 1.1,
// the four operations the programs call: AndroidAuth (sets a session cookie), GetVital_ComServer,
// GetCurrentUser and GetObjectContents (Sites and Patients views). Data: WebService.xml beside it
// (or the second argument). A call without the session cookie, or any other operation, answers
// a SOAP fault.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

/// <summary>
/// Answers SOAP requests one at a time on a single background thread and picks the operation by the
/// local name of the first element in the SOAP body, not by any SOAPAction header. Sessions live
/// only in memory: AndroidAuth maps a new random cookie value to the matching user element of the
/// data file, and every later call looks its cookie up there. Replies are built by Reply or Fault,
/// and both go through Send, which wraps them in an envelope with status 200 or 500.
/// </summary>
public static class WebService
{
    const string Tele = "http://telecare.example/", Svc = "http://service.example/", Mit = "http://miteren.net/";
    static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";

    static void Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 8085;
        Start(port, args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebService.xml"));
        Console.WriteLine("Web service stand-in at http://127.0.0.1:" + port + "/ws/utility.asmx (Enter ends it)");
        Console.ReadLine();
    }

    public static HttpListener Start(int port, string dataFile)
    {
        var data = XElement.Load(dataFile);
        var sessions = new Dictionary<string, XElement>();
        var listener = new HttpListener();
        listener.Prefixes.Add("http://127.0.0.1:" + port + "/ws/");
        listener.Start();
        new System.Threading.Thread(() =>
        {
            while (listener.IsListening)
            {
                HttpListenerContext c;
                try { c = listener.GetContext(); } catch (Exception) { return; }
                try { Answer(c, data, sessions); } catch (Exception ex) { Console.WriteLine(ex); }
                c.Response.Close();
            }
        }) { IsBackground = true }.Start();
        return listener;
    }

    static void Answer(HttpListenerContext c, XElement data, Dictionary<string, XElement> sessions)
    {
        var op = XDocument.Load(c.Request.InputStream).Root.Element(Soap + "Body").Elements().First();
        Func<string, string> arg = n => op.Descendants().Where(e => e.Name.LocalName == n).Select(e => e.Value).FirstOrDefault();
        var cookie = c.Request.Cookies["ASP.NET_SessionId"];
        XElement user;
        sessions.TryGetValue(cookie == null ? "" : cookie.Value, out user);
        string name = op.Name.LocalName;
        Console.WriteLine(name);
        if (name == "AndroidAuth")
        {
            user = data.Elements("user").FirstOrDefault(u => (string)u.Attribute("name") == arg("username") && (string)u.Attribute("password") == arg("password"));
            if (user != null)
            {
                string id = Guid.NewGuid().ToString("N");
                sessions[id] = user;
                c.Response.AppendHeader("Set-Cookie", "ASP.NET_SessionId=" + id + "; path=/");
            }
            Reply(c, Tele, name, new XElement((XNamespace)Tele + "Authenticated", user != null ? "true" : "false"));
        }
        else if (user == null)
            Fault(c, name + ": not logged in");
        else if (name == "GetVital_ComServer")
            Reply(c, Svc, name, (string)data.Attribute("comServer"));
        else if (name == "GetCurrentUser")
            Reply(c, Mit, name, new XElement((XNamespace)Mit + "UserID", (string)user.Attribute("id")));
        else if (name == "GetObjectContents")
        {
            XNamespace m = Mit;
            var sites = data.Elements("site").ToDictionary(s => (string)s.Attribute("id"), s => (string)s.Attribute("name"));
            var items = arg("CurrentViewMode") == "Sites"
                ? sites.Select(s => new XElement(m + "ObjectInfo", new XElement(m + "ObjectID", s.Key), new XElement(m + "Name", s.Value)))
                : data.Elements("patient").Select(p => new XElement(m + "ObjectInfo",
                    new XElement(m + "ObjectID", (string)p.Attribute("id")), new XElement(m + "Name", (string)p.Attribute("name")),
                    new XElement(m + "PatientID", (string)p.Attribute("id")), new XElement(m + "PatientName", (string)p.Attribute("name")),
                    new XElement(m + "PatientVisibleID", (string)p.Attribute("visibleId")), new XElement(m + "CreatedDate", (string)p.Attribute("created")),
                    new XElement(m + "SiteName", sites[(string)p.Attribute("site")]), new XElement(m + "SiteID", (string)p.Attribute("site"))));
            Reply(c, Mit, name, new XElement(m + "ContainedObjects", items));
        }
        else
            Fault(c, name + " is not served by this stand-in");
    }

    static void Reply(HttpListenerContext c, XNamespace ns, string op, object result)
    {
        Send(c, 200, new XElement(ns + (op + "Response"), new XElement(ns + (op + "Result"), result)));
    }

    static void Fault(HttpListenerContext c, string text)
    {
        Send(c, 500, new XElement(Soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", text), new XElement("detail")));
    }

    static void Send(HttpListenerContext c, int status, XElement body)
    {
        var doc = new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", body));
        byte[] bytes = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?>" + doc.ToString(SaveOptions.DisableFormatting));
        c.Response.StatusCode = status;
        c.Response.ContentType = "text/xml; charset=utf-8";
        c.Response.OutputStream.Write(bytes, 0, bytes.Length);
    }
}
