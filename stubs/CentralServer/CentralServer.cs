// Stand-in for the central station, the server every client talks to (it can't be had here).
// Listens on 127.0.0.1 (port 5555, or the first argument) and speaks the NetClient frames:
// 8 hex digits of header length, header <H><T>C|F</T><F>NAME</F><S>n</S><D>params</D></H>,
// then n payload bytes. It answers from its data file (CentralServer.xml beside it, or the
// second argument), records every frame it receives into ./received (a questionnaire's answers
// come as SENDVITALS; the stethoscope's STETHSTREAM sound goes on in received/STETHSTREAM.raw),
// answers a client's bandwidth test, and sends the command lines "NAME params" typed on its
// console or written into ./outbox.txt to every client.
// Tests may start it in their own process (Start, SendAll).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;

public static class CentralServer
{
    static XmlDocument data = new XmlDocument();
    static readonly List<Client> clients = new List<Client>();
    static string folder;
    static int seq;

    static void Main(string[] args)
    {
        Start(args.Length > 0 ? int.Parse(args[0]) : 5555, args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CentralServer.xml"), ".");
        Console.WriteLine("Central server stand-in listening on 127.0.0.1:" + (args.Length > 0 ? args[0] : "5555"));
        string l;
        while ((l = Console.ReadLine()) != null) SendAll(l);
        Thread.Sleep(Timeout.Infinite);
    }

    // Serves on 127.0.0.1:port from dataFile; records into workFolder/received, reads workFolder/outbox.txt.
    public static TcpListener Start(int port, string dataFile, string workFolder)
    {
        data.Load(dataFile);
        folder = workFolder;
        Directory.CreateDirectory(Path.Combine(folder, "received"));
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        new Thread(WatchOutbox) { IsBackground = true }.Start();
        new Thread(() =>
        {
            while (true)
            {
                Client c;
                try { c = new Client(listener.AcceptTcpClient()); } catch (Exception) { return; }
                lock (clients) clients.Add(c);
                new Thread(c.Run) { IsBackground = true }.Start();
            }
        }) { IsBackground = true }.Start();
        return listener;
    }

    static void WatchOutbox()
    {
        while (true)
        {
            Thread.Sleep(200);
            string outbox = Path.Combine(folder, "outbox.txt");
            if (!File.Exists(outbox)) continue;
            string[] lines = File.ReadAllLines(outbox);
            File.Delete(outbox);
            foreach (string l in lines) SendAll(l);
        }
    }

    // Sends the command line "NAME params" to every connected client; "NAME @file" sends the
    // file's bytes as the command's data (e.g. STETHSTREAM @heart.raw).
    public static void SendAll(string line)
    {
        if (line.Trim() == "") return;
        // EVENTSESSION (or RELOADEVENTS) alone sends the questionnaire of the data file.
        if (line.Trim() == "EVENTSESSION" || line.Trim() == "RELOADEVENTS") line = line.Trim() + " " + data.SelectSingleNode("/central/GROUP").OuterXml;
        int sp = line.IndexOf(' ');
        string p = sp < 0 ? "" : line.Substring(sp + 1);
        byte[] payload = p.StartsWith("@") ? File.ReadAllBytes(p.Substring(1)) : null;
        lock (clients)
            foreach (Client c in clients)
            {
                if (line.StartsWith("PING")) lock (c.pinged) c.pinged.Add(p);
                c.Send(sp < 0 ? line : line.Substring(0, sp), payload == null ? p : "", payload);
            }
    }

    class Client
    {
        readonly TcpClient tcp;
        readonly NetworkStream stream;
        XmlElement user;
        public readonly HashSet<string> pinged = new HashSet<string>(); // pings sent from the console

        public Client(TcpClient t) { tcp = t; stream = t.GetStream(); }

        public void Send(string name, string parameters, byte[] payload = null)
        {
            payload = payload ?? new byte[0];
            byte[] head = Encoding.Default.GetBytes("<H><T>C</T><F>" + name + "</F><S>" + payload.Length + "</S><D>" + parameters + "</D></H>");
            byte[] frame = Encoding.Default.GetBytes(head.Length.ToString("X8")).Concat(head).Concat(payload).ToArray();
            lock (this) try { stream.Write(frame, 0, frame.Length); } catch (IOException) { }
        }

        byte[] Read(int n)
        {
            var b = new byte[n];
            for (int got = 0, r; got < n; got += r)
                if ((r = stream.Read(b, got, n - got)) == 0) throw new EndOfStreamException();
            return b;
        }

        public void Run()
        {
            try
            {
                while (true)
                {
                    var head = new XmlDocument();
                    head.LoadXml(Encoding.Default.GetString(Read(Convert.ToInt32(Encoding.Default.GetString(Read(8)), 16))));
                    XmlElement h = head.DocumentElement;
                    byte[] payload = Read(int.Parse(h["S"].InnerText));
                    if (!Handle(h["T"].InnerText, h["F"].InnerText, h["D"], payload)) break;
                }
            }
            catch (Exception e) when (e is IOException || e is EndOfStreamException) { }
            lock (clients) clients.Remove(this);
            tcp.Close();
        }

        // Records the frame, then answers it; false ends the connection.
        bool Handle(string type, string name, XmlElement d, byte[] payload)
        {
            // The stethoscope's sound is kept in one file.
            if (name == "STETHSTREAM")
            {
                using (var f = new FileStream(Path.Combine(folder, "received", "STETHSTREAM.raw"), FileMode.Append, FileAccess.Write, FileShare.ReadWrite)) f.Write(payload, 0, payload.Length);
                return true;
            }
            int n = Interlocked.Increment(ref seq);
            string rec = Path.Combine(folder, "received", n.ToString("D5") + "-" + name);
            if (type == "F") File.WriteAllBytes(Path.Combine(folder, "received", d["FILE"]["Name"].InnerText), payload);
            else File.WriteAllText(rec + ".xml", d.InnerXml);
            if (type == "C" && payload.Length > 0) File.WriteAllBytes(rec + ".dat", payload);
            Console.WriteLine("received " + name);
            switch (name)
            {
                case "LOGIN":
                    var login = new XmlDocument();
                    login.LoadXml("<L>" + d.InnerXml + "</L>");
                    user = data.SelectNodes("/central/user").Cast<XmlElement>().FirstOrDefault(u =>
                        u.GetAttribute("login") == login.DocumentElement["LG"].InnerText && u.GetAttribute("password") == login.DocumentElement["PW"].InnerText);
                    if (user == null) { Send("WRONGUSER", ""); break; }
                    XmlElement site = Site();
                    Send("LOGGED", "<SITE><SITEID>" + site.GetAttribute("id") + "</SITEID><SITENAME>" + SecurityEsc(site.GetAttribute("name")) + "</SITENAME></SITE>");
                    break;
                case "FLDLIST":
                    if (user == null) break;
                    var patients = Site().SelectNodes("patient").Cast<XmlElement>().ToList();
                    Send("FLDLISTSTART", patients.Count.ToString());
                    foreach (XmlElement p in patients)
                        Send("FLDLIST", "", Encoding.Default.GetBytes("<FLD><FLDDESC>" + SecurityEsc(p.InnerText) + "</FLDDESC><FLDID>" + p.GetAttribute("id") +
                            "</FLDID><FLDVID>" + p.GetAttribute("vid") + "</FLDVID><CREATED>" + p.GetAttribute("created") + "</CREATED></FLD>"));
                    Send("FLDLISTSTOP", "");
                    break;
                case "PATIENT":
                    // The Home Unit names the patient it serves: the site of that patient answers.
                    XmlElement patient = data.SelectNodes("/central/site/patient").Cast<XmlElement>().FirstOrDefault(p => p.GetAttribute("id") == d.InnerText);
                    if (patient == null) break;
                    var ps = (XmlElement)patient.ParentNode;
                    Send("CONNECTED", "<SITE><SITEID>" + ps.GetAttribute("id") + "</SITEID><SITENAME>" + SecurityEsc(ps.GetAttribute("name")) + "</SITENAME></SITE>");
                    break;
                case "PING": // a client's ping is echoed; the echo of our own ping is not
                    lock (pinged) if (pinged.Remove(d.InnerXml)) break;
                    Send("PING", d.InnerXml);
                    break;
                case "DISCONNECT":
                    return false;
                // The client's bandwidth test: this side's data, then the end once the client's came.
                case "BEGINBANDWIDTHTEST":
                    Send("BANDWIDTHTESTSTARTED", "");
                    Send("BANDWIDTHTESTDATA", "", new byte[80001]);
                    break;
                case "BANDWIDTHTESTDATA":
                    Send("ENDBANDWIDTHTEST", "");
                    break;
            }
            return true;
        }

        XmlElement Site() { return (XmlElement)data.SelectSingleNode("/central/site[@id='" + user.GetAttribute("site") + "']"); }

        static string SecurityEsc(string s) { return System.Security.SecurityElement.Escape(s); }
    }
}
