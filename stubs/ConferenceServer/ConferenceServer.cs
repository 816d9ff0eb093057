// Stand-in for the station's conference servers (the audio conference server SoAudioConf's client
// joins, the video receiver SoVideoConf2 sends frames to): listens on 127.0.0.1 on each port given
// (e.g. 5004 5006, the defaults of audio/port and video/port), keeps every connection open and
// tells what arrives. Usage: mono ConferenceServer.exe PORT [PORT...]; it runs until stopped.
using System;
using System.Net;
using System.Net.Sockets;
using System.Threading;

static class ConferenceServer
{
    static void Main(string[] args)
    {
        foreach (string port in args)
        {
            TcpListener listener = new TcpListener(IPAddress.Loopback, int.Parse(port));
            listener.Start();
            Console.WriteLine("listening on 127.0.0.1:" + port);
            new Thread(() => { while (true) Serve(listener.AcceptTcpClient(), port); }).Start();
        }
    }

    static void Serve(TcpClient client, string port)
    {
        Console.WriteLine(port + ": joined from " + client.Client.RemoteEndPoint);
        new Thread(() =>
        {
            long total = 0;
            byte[] buffer = new byte[65536];
            try { for (int n; (n = client.GetStream().Read(buffer, 0, buffer.Length)) > 0;) total += n; }
            catch (Exception) { }
            Console.WriteLine(port + ": left after " + total + " bytes");
            client.Close();
        }) { IsBackground = true }.Start();
    }
}
