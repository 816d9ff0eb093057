// The event data classes the delegates of AxvcProX.cs name for the IP server and the media gate
// (as IvcproConferenceServerEvents_*Event are for the conference server).
namespace AxVCProX
{
    /// <summary>
    /// Event data for text received on an IP server connection. connId names the connection and
    /// text holds the message; the constructor sets both, and they are public fields rather than
    /// properties.
    /// </summary>
    public class IvcproIpServerEvents_OnReceiveTextEvent
    {
        public int connId;
        public string text;
        public IvcproIpServerEvents_OnReceiveTextEvent(int connId, string text) { this.connId = connId; this.text = text; }
    }

    public class IvcproIpServerEvents_OnClientConnectEvent
    {
        public int connId;
        public IvcproIpServerEvents_OnClientConnectEvent(int connId) { this.connId = connId; }
    }

    public class IvcproIpServerEvents_OnClientDisconnectEvent
    {
        public int connId;
        public IvcproIpServerEvents_OnClientDisconnectEvent(int connId) { this.connId = connId; }
    }

    public class IvcproIpServerEvents_OnAcceptClientEvent
    {
        public int connId;
        /// <summary>
        /// Only the constructor sets accept. Because it is a public field, any code holding this
        /// instance, such as a handler, can overwrite it afterwards on the same object.
        /// </summary>
        public bool accept;
        public IvcproIpServerEvents_OnAcceptClientEvent(int connId, bool accept) { this.connId = connId; this.accept = accept; }
    }

    /// <summary>
    /// The media gate classes below repeat the IP server ones field for field. They are distinct
    /// types, so each control's delegates name their own argument class, and an instance of one
    /// cannot be passed where the other is expected.
    /// </summary>
    public class IvcproMediaGateEvents_OnReceiveTextEvent
    {
        public int connId;
        public string text;
        public IvcproMediaGateEvents_OnReceiveTextEvent(int connId, string text) { this.connId = connId; this.text = text; }
    }

    public class IvcproMediaGateEvents_OnClientConnectEvent
    {
        public int connId;
        public IvcproMediaGateEvents_OnClientConnectEvent(int connId) { this.connId = connId; }
    }

    public class IvcproMediaGateEvents_OnClientDisconnectEvent
    {
        public int connId;
        public IvcproMediaGateEvents_OnClientDisconnectEvent(int connId) { this.connId = connId; }
    }

    public class IvcproMediaGateEvents_OnAcceptClientEvent
    {
        public int connId;
        public bool accept;
        public IvcproMediaGateEvents_OnAcceptClientEvent(int connId, bool accept) { this.connId = connId; this.accept = accept; }
    }
}
