/*
 * Hosts a COM ActiveX conference-server control on a Windows Forms surface and exposes its
 * properties, methods and events as ordinary .NET members. AxHost attaches the control and stores
 * its interface in the host's ocx field. Each public property and method forwards to ocx, and
 * throws InvalidActiveXStateException while that field is null. Events travel the other way: the
 * control calls the multicaster sink through a connection point, the sink wraps the arguments in
 * small event objects and calls the host's internal Raise methods, and those invoke the subscribed
 * delegates. For the accept-client callback, the sink copies the handler's accept field back into
 * the control's by-ref argument, so the subscriber's choice reaches the control.
 */
namespace AxVCProX
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Binds this host to one COM class by its class id, and the constructor passes that same id to
    /// AxHost, which uses it to create the control instance. DesignTimeVisible lets the Windows
    /// Forms designer offer the control. State moves through three stages: construction,
    /// AttachInterfaces filling ocx, and CreateSink connecting events. Members that need ocx fail
    /// until the second stage has succeeded.
    /// </summary>
    [AxHost.ClsidAttribute("{f5f20b13-717c-4536-822f-260cae8385e6}")]
    [DesignTimeVisible(true)]
    public class AxvcproConferenceServerX : AxHost
    {
        /// <summary>
        /// Set only in AttachInterfaces. It stays null if the cast there throws, because that
        /// exception is swallowed, and then every property and method in this class throws
        /// InvalidActiveXStateException instead of reaching COM.
        /// </summary>
        private VCProX.IvcproConferenceServerX ocx;
        /// <summary>
        /// Sink object handed to the connection point in CreateSink; holding it in a field keeps it
        /// referenced for as long as the host lives.
        /// </summary>
        private AxvcproConferenceServerXEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection returned by CreateSink and released in DetachSink; it stays null when
        /// CreateSink fails, in which case DetachSink's Disconnect call throws and the exception is
        /// swallowed.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegates for the four events, one field each; a field is null while its event
        /// has no subscribers, and the Raise methods check for that before invoking.
        /// </summary>
        private IvcproConferenceServerEvents_OnReceiveTextEventHandler _IvcproConferenceServerEvents_OnReceiveTextEventHandler;
        private IvcproConferenceServerEvents_OnClientConnectEventHandler _IvcproConferenceServerEvents_OnClientConnectEventHandler;
        private IvcproConferenceServerEvents_OnClientDisconnectEventHandler _IvcproConferenceServerEvents_OnClientDisconnectEventHandler;
        private IvcproConferenceServerEvents_OnAcceptClientEventHandler _IvcproConferenceServerEvents_OnAcceptClientEventHandler;

        /// <summary>
        /// The id string must match the ClsidAttribute value above, or AxHost would create a
        /// different COM class than the attribute declares.
        /// </summary>
        public AxvcproConferenceServerX() : 
                base("f5f20b13-717c-4536-822f-260cae8385e6")
        {
        }

        /// <summary>
        /// Hidden keeps the designer from writing this value into form initialization code, so it
        /// is only set at run time; DispId 201 is the dispatch id this property maps to on the
        /// control.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(201)]
        public virtual bool Active
        {
            get
            {
                // The guard throws before any COM call is attempted, and the PropertyGet kind
                // tells the caller which access failed; the setter below uses the same pattern
                // with PropertySet.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Active;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Active = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(202)]
        public virtual string Port
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Port;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Port = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(203)]
        public virtual VCProX.unaProtoType Proto
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Proto", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Proto;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Proto", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Proto = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(204)]
        public virtual int ClientCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ClientCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ClientCount;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(205)]
        public virtual bool SyncEvents
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SyncEvents;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SyncEvents = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(207)]
        public virtual int MaxClients
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MaxClients", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MaxClients;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(211)]
        public virtual int PcmBitsPerSample
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmBitsPerSample", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PcmBitsPerSample;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmBitsPerSample", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PcmBitsPerSample = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(212)]
        public virtual int PcmNumChannels
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmNumChannels", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PcmNumChannels;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmNumChannels", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PcmNumChannels = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(213)]
        public virtual int PcmSamplesPerSec
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmSamplesPerSec", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PcmSamplesPerSec;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmSamplesPerSec", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PcmSamplesPerSec = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(214)]
        public virtual int FormatTag
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FormatTag", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FormatTag;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FormatTag", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FormatTag = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(215)]
        public virtual int BytesReceived
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BytesReceived", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BytesReceived;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(216)]
        public virtual int BytesSent
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BytesSent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BytesSent;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(217)]
        public virtual string BindTo
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BindTo", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BindTo;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BindTo", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BindTo = value;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(218)]
        public virtual int RoomCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RoomCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RoomCount;
            }
        }

        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(219)]
        public virtual bool RemoveEmptyRooms
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RemoveEmptyRooms", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RemoveEmptyRooms;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RemoveEmptyRooms", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RemoveEmptyRooms = value;
            }
        }

        /// <summary>
        /// Custom accessors marked Synchronized take a lock on this instance, so concurrent adds
        /// and removes cannot lose a delegate. Adding the same handler twice makes it run twice per
        /// event; removing it once takes off only the last occurrence, and removing a handler that
        /// was never added leaves the list unchanged.
        /// </summary>
        public event IvcproConferenceServerEvents_OnReceiveTextEventHandler OnReceiveText
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Worked example: with the field null and handler A added, Combine yields A;
                // adding B then yields an invocation list A, B, which runs in that order when the
                // event is raised.
                this._IvcproConferenceServerEvents_OnReceiveTextEventHandler = ((IvcproConferenceServerEvents_OnReceiveTextEventHandler)System.Delegate.Combine(this._IvcproConferenceServerEvents_OnReceiveTextEventHandler, value));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._IvcproConferenceServerEvents_OnReceiveTextEventHandler = ((IvcproConferenceServerEvents_OnReceiveTextEventHandler)System.Delegate.Remove(this._IvcproConferenceServerEvents_OnReceiveTextEventHandler, value));
            }
        }

        public event IvcproConferenceServerEvents_OnClientConnectEventHandler OnClientConnect
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._IvcproConferenceServerEvents_OnClientConnectEventHandler = ((IvcproConferenceServerEvents_OnClientConnectEventHandler)System.Delegate.Combine(this._IvcproConferenceServerEvents_OnClientConnectEventHandler, value));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._IvcproConferenceServerEvents_OnClientConnectEventHandler = ((IvcproConferenceServerEvents_OnClientConnectEventHandler)System.Delegate.Remove(this._IvcproConferenceServerEvents_OnClientConnectEventHandler, value));
            }
        }

        public event IvcproConferenceServerEvents_OnClientDisconnectEventHandler OnClientDisconnect
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._IvcproConferenceServerEvents_OnClientDisconnectEventHandler = ((IvcproConferenceServerEvents_OnClientDisconnectEventHandler)System.Delegate.Combine(this._IvcproConferenceServerEvents_OnClientDisconnectEventHandler, value));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._IvcproConferenceServerEvents_OnClientDisconnectEventHandler = ((IvcproConferenceServerEvents_OnClientDisconnectEventHandler)System.Delegate.Remove(this._IvcproConferenceServerEvents_OnClientDisconnectEventHandler, value));
            }
        }

        /// <summary>
        /// All handlers on the list receive the same event object, so if several handlers set
        /// accept, the last one to write decides what goes back to the control.
        /// </summary>
        public event IvcproConferenceServerEvents_OnAcceptClientEventHandler OnAcceptClient
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this._IvcproConferenceServerEvents_OnAcceptClientEventHandler = ((IvcproConferenceServerEvents_OnAcceptClientEventHandler)System.Delegate.Combine(this._IvcproConferenceServerEvents_OnAcceptClientEventHandler, value));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this._IvcproConferenceServerEvents_OnAcceptClientEventHandler = ((IvcproConferenceServerEvents_OnAcceptClientEventHandler)System.Delegate.Remove(this._IvcproConferenceServerEvents_OnAcceptClientEventHandler, value));
            }
        }

        /// <summary>
        /// The index is passed to the control unchecked; what an out-of-range index does is up to
        /// the control.
        /// </summary>
        public virtual int GetRoomClientCount(int roomIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetRoomClientCount", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.GetRoomClientCount(roomIndex);
            return result;
        }

        /// <summary>
        /// Takes a connection id, the value carried by the connect, disconnect and receive-text
        /// events or returned by GetClientConnId, not a list position.
        /// </summary>
        public virtual void DisconnectClient(int connId)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DisconnectClient", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisconnectClient(connId);
        }

        /// <summary>
        /// Turns a position in the client list into the connection id that DisconnectClient,
        /// GetClientParam and SendText expect.
        /// </summary>
        public virtual int GetClientConnId(int clientIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetClientConnId", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int result = this.ocx.GetClientConnId(clientIndex);
            return result;
        }

        /// <summary>
        /// Every parameter kind comes back as a string, so numeric values must be parsed by the
        /// caller.
        /// </summary>
        public virtual string GetClientParam(int connId, VCProX.vcClientParam paramType)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetClientParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string result = this.ocx.GetClientParam(connId, paramType);
            return result;
        }

        public virtual void SendText(int connId, string text)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SendText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SendText(connId, text);
        }

        /// <summary>
        /// Rooms are added and deleted by name, but GetRoomName and GetRoomClientCount address them
        /// by index.
        /// </summary>
        public virtual void AddRoom(string name, string password)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AddRoom", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AddRoom(name, password);
        }

        public virtual void DeleteRoom(string name)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DeleteRoom", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteRoom(name);
        }

        public virtual string GetRoomName(int roomIndex)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetRoomName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string result = this.ocx.GetRoomName(roomIndex);
            return result;
        }

        /// <summary>
        /// AxHost calls this to hook up events. The multicaster has to exist before the cookie,
        /// because the cookie connects that object to the control. Any failure is swallowed, so the
        /// host keeps working and the four events simply never fire.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxvcproConferenceServerXEventMulticaster(this);
                // Connects the sink to the control's IvcproConferenceServerEvents connection point
                // through ocx. This throws if ocx is null or the control lacks that point, and the
                // catch below absorbs the exception.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(VCProX.IvcproConferenceServerEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Ends event delivery by releasing the connection; exceptions, including the null cookie
        /// left by a failed CreateSink, are ignored.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Obtains the control object from AxHost and casts it to the server interface; if the cast
        /// fails, ocx keeps its previous value and the failure is not reported.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((VCProX.IvcproConferenceServerX)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Called by the sink for each received text; it invokes every subscribed handler in order
        /// with the host as sender, and does nothing when nobody has subscribed.
        /// </summary>
        internal void RaiseOnOnReceiveText(object sender, IvcproConferenceServerEvents_OnReceiveTextEvent e)
        {
            if ((this._IvcproConferenceServerEvents_OnReceiveTextEventHandler != null))
            {
                this._IvcproConferenceServerEvents_OnReceiveTextEventHandler(sender, e);
            }
        }

        /// <summary>
        /// Same pattern as RaiseOnOnReceiveText for client connections: it does nothing when the
        /// backing field is null.
        /// </summary>
        internal void RaiseOnOnClientConnect(object sender, IvcproConferenceServerEvents_OnClientConnectEvent e)
        {
            if ((this._IvcproConferenceServerEvents_OnClientConnectEventHandler != null))
            {
                this._IvcproConferenceServerEvents_OnClientConnectEventHandler(sender, e);
            }
        }

        /// <summary>
        /// Same pattern for client disconnects.
        /// </summary>
        internal void RaiseOnOnClientDisconnect(object sender, IvcproConferenceServerEvents_OnClientDisconnectEvent e)
        {
            if ((this._IvcproConferenceServerEvents_OnClientDisconnectEventHandler != null))
            {
                this._IvcproConferenceServerEvents_OnClientDisconnectEventHandler(sender, e);
            }
        }

        /// <summary>
        /// Runs the accept handlers on the caller's event object, so their changes to accept are
        /// visible to the sink after this returns.
        /// </summary>
        internal void RaiseOnOnAcceptClient(object sender, IvcproConferenceServerEvents_OnAcceptClientEvent e)
        {
            if ((this._IvcproConferenceServerEvents_OnAcceptClientEventHandler != null))
            {
                this._IvcproConferenceServerEvents_OnAcceptClientEventHandler(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Event data for received text. It uses public fields rather than properties, and holds the
    /// connection id and text exactly as the control passed them.
    /// </summary>
    public class IvcproConferenceServerEvents_OnReceiveTextEvent
    {
        
        public int connId;
        
        public string text;
        
        public IvcproConferenceServerEvents_OnReceiveTextEvent(int connId, string text)
        {
            this.connId = connId;
            this.text = text;
        }
    }

    public class IvcproConferenceServerEvents_OnClientConnectEvent
    {
        
        public int connId;
        
        public IvcproConferenceServerEvents_OnClientConnectEvent(int connId)
        {
            this.connId = connId;
        }
    }

    public class IvcproConferenceServerEvents_OnClientDisconnectEvent
    {
        
        public int connId;
        
        public IvcproConferenceServerEvents_OnClientDisconnectEvent(int connId)
        {
            this.connId = connId;
        }
    }

    /// <summary>
    /// Carries the accept decision both ways: it starts as the control's incoming value and may be
    /// changed by handlers before the sink reads it back.
    /// </summary>
    public class IvcproConferenceServerEvents_OnAcceptClientEvent
    {
        
        public int connId;
        
        public bool accept;
        
        public IvcproConferenceServerEvents_OnAcceptClientEvent(int connId, bool accept)
        {
            this.connId = connId;
            this.accept = accept;
        }
    }

    /// <summary>
    /// ClassInterfaceType.None means COM sees only the implemented event interface and no generated
    /// class interface. Each callback builds one event object and forwards it to the parent's
    /// matching Raise method, with the parent as sender.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxvcproConferenceServerXEventMulticaster : VCProX.IvcproConferenceServerEvents
    {
        /// <summary>
        /// The host that owns this sink; it is assigned once in the constructor and used for every
        /// forwarded event.
        /// </summary>
        private AxvcproConferenceServerX parent;

        public AxvcproConferenceServerXEventMulticaster(AxvcproConferenceServerX parent)
        {
            this.parent = parent;
        }

        public virtual void OnReceiveText(int connId, string text)
        {
            AxVCProX.IvcproConferenceServerEvents_OnReceiveTextEvent e = new AxVCProX.IvcproConferenceServerEvents_OnReceiveTextEvent(connId, text);
            this.parent.RaiseOnOnReceiveText(this.parent, e);
        }

        public virtual void OnClientConnect(int connId)
        {
            AxVCProX.IvcproConferenceServerEvents_OnClientConnectEvent e = new AxVCProX.IvcproConferenceServerEvents_OnClientConnectEvent(connId);
            this.parent.RaiseOnOnClientConnect(this.parent, e);
        }

        public virtual void OnClientDisconnect(int connId)
        {
            AxVCProX.IvcproConferenceServerEvents_OnClientDisconnectEvent e = new AxVCProX.IvcproConferenceServerEvents_OnClientDisconnectEvent(connId);
            this.parent.RaiseOnOnClientDisconnect(this.parent, e);
        }

        /// <summary>
        /// Worked example: the control calls with accept true. With no handlers, e.accept stays
        /// true and true is written back. With a handler that sets e.accept to false, false is
        /// written back and the control receives the refusal.
        /// </summary>
        public virtual void OnAcceptClient(int connId, ref bool accept)
        {
            AxVCProX.IvcproConferenceServerEvents_OnAcceptClientEvent e = new AxVCProX.IvcproConferenceServerEvents_OnAcceptClientEvent(connId, accept);
            this.parent.RaiseOnOnAcceptClient(this.parent, e);
            // This write-back is the only path by which a handler's decision returns through the
            // by-ref parameter to the control.
            accept = e.accept;
        }
    }
}
