// Stand-in for DialUpClient, the Windows dial-up networking (RAS) client, which can't be had
// here. Its phone-book entries are the names in the environment setting DIALUP_CONNECTIONS
// (comma separated) plus those added by NewRasConnection; there is no modem, so the link stays
// down and HangUp has nothing to drop.
using System;
using System.Collections;
using System.Linq;

namespace DialUpClient
{
    public enum ConnectionStatus { WM_RAS_DISCONNECTED, WM_RAS_CONNECTING, WM_RAS_CONNECTED }

    public class DialUp
    {
        public delegate void ConnectedHandler();
        public delegate void StatusHandler(Enum Status);
        public event ConnectedHandler OnConnected;
        public event ConnectedHandler OnDisconnect;
        public event StatusHandler OnStatus;

        readonly ArrayList entries = new ArrayList(
            (Environment.GetEnvironmentVariable("DIALUP_CONNECTIONS") ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).Select(s => s.Trim()).ToArray());

        public ArrayList GetProvList() { return new ArrayList(entries); }
        public ArrayList GetAvailableConnectionList() { return new ArrayList(entries); }

        public void NewRasConnection(string name)
        {
            if (!entries.Contains(name)) entries.Add(name);
            if (OnStatus != null) OnStatus(GetConnStatus);
        }

        public ConnectionStatus GetConnStatus { get { return ConnectionStatus.WM_RAS_DISCONNECTED; } }

        public static void HangUp() { }
    }
}
