/*
 * Hosts a COM control as a Windows Forms control and forwards every member to it. AxHost creates
 * the COM object from the class id, AttachInterfaces casts it to IvcproIpClientX and stores it in
 * ocx, and every property and method after that calls straight through to ocx. Each member tests
 * ocx first and throws InvalidActiveXStateException while it is still null, so nothing may be used
 * before the control is attached. Events go the other way: CreateSink connects an
 * AxvcproIpClientXEventMulticaster to ocx, COM calls the multicaster, and it fires the matching
 * .NET event on the wrapper through the internal Raise methods.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Drawing.Design;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Permissions;
using System.Windows.Forms;
using VCProX;


namespace AxVCProX {
    /// <summary>
    /// DesignTimeVisible lets the control be placed in the forms designer; the class id here is the
    /// same one the constructor passes to AxHost, so the two have to be kept in step.
    /// </summary>
    [ClsidAttribute("{c684787e-ef9c-461c-b77f-81ee6d52e318}")]
    [DesignTimeVisible(true)]
    public class AxvcproIpClientX : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed reference to the hosted COM object, set only by AttachInterfaces; nothing here
        /// sets it back to null, and every public member tests it before use.
        /// </summary>
        private IvcproIpClientX ocx;

        /// <summary>
        /// Sink object created in CreateSink and handed to COM; the field keeps it referenced from
        /// the wrapper while the connection exists.
        /// </summary>
        private AxvcproIpClientXEventMulticaster eventMulticaster;

        /// <summary>
        /// Handle of the event connection made in CreateSink and ended in DetachSink. It stays null
        /// if CreateSink failed, and Disconnect on it then throws inside DetachSink's try, where
        /// the exception is dropped.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// AxHost uses this class id string, the attribute's id without braces, to create the COM
        /// object.
        /// </summary>
        public AxvcproIpClientX() : 
                base("c684787e-ef9c-461c-b77f-81ee6d52e318") {
        }

        /// <summary>
        /// Every property in this class follows the same pattern: test ocx, throw
        /// InvalidActiveXStateException naming the member and whether it was a get or a set,
        /// otherwise read or write the same-named member on ocx. Hidden serialization keeps the
        /// designer from writing the value into form code, so it has to be assigned at run time
        /// once the control is attached.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(202)]
        public virtual string Port {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Port", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Port;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Port", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Port = value;
            }
        }

        /// <summary>
        /// The value is an enumeration from the VCProX interop namespace and passes through in both
        /// directions without conversion.
        /// </summary>
        [DispId(203)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual VCProX.unaProtoType Proto {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Proto", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Proto;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Proto", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Proto = value;
            }
        }

        /// <summary>
        /// Setting this is a single COM property write; whatever the control does in response
        /// happens inside it, and the setter returns when that call returns.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(204)]
        public virtual bool Active {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Active", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Active;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Active", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Active = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(205)]
        public virtual bool AutoActivate {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("AutoActivate", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoActivate;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("AutoActivate", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoActivate = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(206)]
        public virtual string DumpInput {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("DumpInput", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DumpInput;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("DumpInput", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DumpInput = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(207)]
        public virtual string DumpOutput {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("DumpOutput", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DumpOutput;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("DumpOutput", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DumpOutput = value;
            }
        }

        [DispId(208)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsFormatProvider {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("IsFormatProvider", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IsFormatProvider;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("IsFormatProvider", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IsFormatProvider = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(201)]
        public virtual string Host {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Host", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Host;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Host", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Host = value;
            }
        }

        /// <summary>
        /// There is no setter, so this value can only be read; DataSizeOut, BytesReceived and
        /// BytesSent are read-only in the same way.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(211)]
        public virtual int DataSizeIn {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("DataSizeIn", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSizeIn;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(212)]
        public virtual int DataSizeOut {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("DataSizeOut", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSizeOut;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(213)]
        public virtual bool SyncEvents {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("SyncEvents", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SyncEvents;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("SyncEvents", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SyncEvents = value;
            }
        }

        [DispId(215)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int BytesReceived {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BytesReceived", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BytesReceived;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(216)]
        public virtual int BytesSent {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BytesSent", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BytesSent;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(217)]
        public virtual string BindTo {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BindTo", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BindTo;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BindTo", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BindTo = value;
            }
        }

        [DispId(218)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual VCProX.unaStreamingMode StreamingMode {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("StreamingMode", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.StreamingMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("StreamingMode", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.StreamingMode = value;
            }
        }

        /// <summary>
        /// Input and output byte order are separate properties of the same enum type, so each
        /// direction must be set on its own.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(219)]
        public virtual VCProX.unaStreamByteOrder StreamByteOrderInput {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("StreamByteOrderInput", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.StreamByteOrderInput;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("StreamByteOrderInput", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.StreamByteOrderInput = value;
            }
        }

        [DispId(220)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual VCProX.unaStreamByteOrder StreamByteOrderOutput {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("StreamByteOrderOutput", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.StreamByteOrderOutput;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("StreamByteOrderOutput", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.StreamByteOrderOutput = value;
            }
        }

        [DispId(221)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string RoomName {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("RoomName", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RoomName;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("RoomName", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RoomName = value;
            }
        }

        /// <summary>
        /// Passed to the control as a plain string like the other string properties; the getter
        /// returns whatever the control reports.
        /// </summary>
        [DispId(222)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string RoomPassword {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("RoomPassword", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RoomPassword;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("RoomPassword", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RoomPassword = value;
            }
        }

        [DispId(223)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool EnableDataProcessing {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("EnableDataProcessing", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableDataProcessing;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("EnableDataProcessing", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableDataProcessing = value;
            }
        }

        /// <summary>
        /// The wrapper adds no range check; zero or negative values reach the control exactly as
        /// given.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(224)]
        public virtual int PingInterval {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("PingInterval", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PingInterval;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("PingInterval", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PingInterval = value;
            }
        }

        /// <summary>
        /// Raised by RaiseOnOnDataAvailable when COM calls the multicaster; handlers receive this
        /// wrapper as sender, not the multicaster, and an empty EventArgs.
        /// </summary>
        public event System.EventHandler OnDataAvailable;

        /// <summary>
        /// Handlers receive an IvcproIpClientEvents_OnReceiveTextEvent holding the connId and text
        /// passed in the COM callback.
        /// </summary>
        public event IvcproIpClientEvents_OnReceiveTextEventHandler OnReceiveText;

        public event System.EventHandler OnConnect;

        public event System.EventHandler OnDisconnect;

        /// <summary>
        /// Methods use the same ocx test as the properties but report
        /// ActiveXInvokeKind.MethodInvoke; arguments and results pass through unchanged.
        /// </summary>
        public virtual void addConsumer2(string value) {
            if ((this.ocx == null)) {
                throw new InvalidActiveXStateException("addConsumer2", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.addConsumer2(value);
        }

        public virtual void removeConsumer2(string value) {
            if ((this.ocx == null)) {
                throw new InvalidActiveXStateException("removeConsumer2", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.removeConsumer2(value);
        }

        public virtual string asConsumer() {
            if ((this.ocx == null)) {
                throw new InvalidActiveXStateException("asConsumer", ActiveXInvokeKind.MethodInvoke);
            }
            string ret = this.ocx.asConsumer();
            return ret;
        }

        public virtual object GetData() {
            if ((this.ocx == null)) {
                throw new InvalidActiveXStateException("GetData", ActiveXInvokeKind.MethodInvoke);
            }
            object ret = this.ocx.GetData();
            return ret;
        }

        /// <summary>
        /// Because value is passed by ref, the COM call may replace the object, and the caller's
        /// variable holds that replacement after the call returns.
        /// </summary>
        public virtual void SetData(ref object value) {
            if ((this.ocx == null)) {
                throw new InvalidActiveXStateException("SetData", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetData(ref value);
        }

        public virtual void SendText(string text) {
            if ((this.ocx == null)) {
                throw new InvalidActiveXStateException("SendText", ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SendText(text);
        }

        /// <summary>
        /// Depends on AttachInterfaces having set ocx, since the cookie connects to ocx for the
        /// IvcproIpClientEvents interface. Any exception is dropped; cookie then stays null and no
        /// event connection exists, so the wrapper's events do not fire from the control.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The multicaster has to exist before the cookie because the cookie registers it
                // as the sink.
                this.eventMulticaster = new AxvcproIpClientXEventMulticaster(this);
                // The type argument names the event interface the cookie looks up on ocx; the
                // multicaster implements exactly that interface, which is what lets COM call it.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(VCProX.IvcproIpClientEvents));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Ending the connection stops COM from calling the multicaster; any exception, including
        /// the one from a null cookie after a failed CreateSink, is swallowed.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// GetOcx returns the underlying COM object. If the cast fails, the catch drops the
        /// exception, ocx stays null and every member afterwards throws
        /// InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((VCProX.IvcproIpClientX)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// Each Raise method fires its event only when at least one handler is attached and does
        /// nothing otherwise; they are internal so the multicaster can call them.
        /// </summary>
        internal void RaiseOnOnDataAvailable(object sender, System.EventArgs e) {
            if ((this.OnDataAvailable != null)) {
                this.OnDataAvailable(sender, e);
            }
        }

        internal void RaiseOnOnReceiveText(object sender, IvcproIpClientEvents_OnReceiveTextEvent e) {
            if ((this.OnReceiveText != null)) {
                this.OnReceiveText(sender, e);
            }
        }

        internal void RaiseOnOnConnect(object sender, System.EventArgs e) {
            if ((this.OnConnect != null)) {
                this.OnConnect(sender, e);
            }
        }

        internal void RaiseOnOnDisconnect(object sender, System.EventArgs e) {
            if ((this.OnDisconnect != null)) {
                this.OnDisconnect(sender, e);
            }
        }
    }

    /// <summary>
    /// Carries both arguments of the COM OnReceiveText callback as public fields; the multicaster
    /// builds a new instance for each call.
    /// </summary>
    public class IvcproIpClientEvents_OnReceiveTextEvent {
        
        public int connId;

        public string text;

        public IvcproIpClientEvents_OnReceiveTextEvent(int connId, string text) {
            this.connId = connId;
            this.text = text;
        }
    }

    /// <summary>
    /// Implements the COM event interface that CreateSink connects; ClassInterfaceType.None exposes
    /// only that interface to COM, with no extra class interface. Each method wraps its arguments
    /// and forwards to the parent's Raise method, passing the parent as sender.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxvcproIpClientXEventMulticaster : IvcproIpClientEvents {
        
        private AxvcproIpClientX parent;

        public AxvcproIpClientXEventMulticaster(AxvcproIpClientX parent) {
            this.parent = parent;
        }

        public virtual void OnDataAvailable() {
            // A new EventArgs is made for every callback, as in OnConnect and OnDisconnect below.
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDataAvailable(parent, e);
        }

        public virtual void OnReceiveText(int connId, string text) {
            // connId and text are copied into the event object as received, with no check or
            // conversion.
            IvcproIpClientEvents_OnReceiveTextEvent e = new IvcproIpClientEvents_OnReceiveTextEvent(connId, text);
            this.parent.RaiseOnOnReceiveText(parent, e);
        }

        public virtual void OnConnect() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnConnect(parent, e);
        }

        public virtual void OnDisconnect() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDisconnect(parent, e);
        }
    }
}
