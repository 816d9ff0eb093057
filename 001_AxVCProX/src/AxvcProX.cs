using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxVCProX
{
    /// <summary>
    /// Represents the ActiveX control container for vcproRTPConfClientX. This class is used to interact with vcproRTPConfClientX.
    /// </summary>
    [DesignTimeVisibleAttribute(true)]
    [AxHost.ClsidAttribute("{b6bf0d03-61e7-42f5-b3c3-b77733b5d8b8}")]
    public class AxvcproRTPConfClientX : AxHost
    {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds. Every member checks it first and throws
        /// InvalidActiveXStateException while it is null, so nothing here can be used before the
        /// control's interfaces are attached.
        /// </summary>
        private VCProX.IvcproRTPConfClientX ocx = null;
        /// <summary>
        /// Created in CreateSink and kept in this field for as long as the connection point is
        /// advised.
        /// </summary>
        private AxvcproRTPConfClientXEventMulticaster  eventMulticaster = null;
        /// <summary>
        /// Created in CreateSink and needed by DetachSink to undo the advise. It is null if
        /// CreateSink failed.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie = null;
        /// <summary>
        /// Hosts the activeX control by passing the clsid to the base AxHost class.
        /// </summary>
        public AxvcproRTPConfClientX() : base("b6bf0d03-61e7-42f5-b3c3-b77733b5d8b8")
        {
        }

        /// <summary>
        /// Gets or sets the Active property.<para></para>
        /// Corresponds to the CONTROL BOOLEAN Active member of vcproRTPConfClientX.<para></para>
        /// </summary>
        [DispId(219)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Active
        {
            get
            {
                if (ocx == null) 
                {
                    // The exception names the member and the kind of access, so a failure before
                    // the interfaces are attached points to the exact property and whether it was
                    // a get or a set. Every accessor and method below follows the same pattern.
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The cast mirrors the boolean the control reports. Setting the value goes
                // straight to the control with no caching, so a read always reflects the control's
                // current state.
                return (bool) ocx.Active;
            }
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Active = value;
            }
        }

        /// <summary>
        /// Gets or sets the dsp_NS property.<para></para>
        /// Corresponds to the CONTROL BOOLEAN dsp_NS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        [DispId(207)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool dsp_NS
        {
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_NS", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) ocx.dsp_NS;
            }
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_NS", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.dsp_NS = value;
            }
        }

        /// <summary>
        /// Gets or sets the dsp_AGC property.<para></para>
        /// Corresponds to the CONTROL BOOLEAN dsp_AGC member of vcproRTPConfClientX.<para></para>
        /// </summary>
        [DispId(209)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool dsp_AGC
        {
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_AGC", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) ocx.dsp_AGC;
            }
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_AGC", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.dsp_AGC = value;
            }
        }

        /// <summary>
        /// Gets or sets the dsp_VAD property.<para></para>
        /// Corresponds to the CONTROL BOOLEAN dsp_VAD member of vcproRTPConfClientX.<para></para>
        /// </summary>
        [DispId(210)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool dsp_VAD
        {
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_VAD", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) ocx.dsp_VAD;
            }
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_VAD", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.dsp_VAD = value;
            }
        }

        /// <summary>
        /// Gets or sets the dsp_AEC property.<para></para>
        /// Corresponds to the CONTROL BOOLEAN dsp_AEC member of vcproRTPConfClientX.<para></para>
        /// </summary>
        [DispId(211)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool dsp_AEC
        {
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_AEC", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) ocx.dsp_AEC;
            }
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("dsp_AEC", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.dsp_AEC = value;
            }
        }

        /// <summary>
        /// Gets or sets the URI property.<para></para>
        /// Corresponds to the CONTROL BSTR URI member of vcproRTPConfClientX.<para></para>
        /// </summary>
        [DispId(212)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string URI
        {
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("URI", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The string is passed through unchanged. The wrapper does not validate or
                // normalise it, and a null or empty value reaches the control exactly as given.
                return (string) ocx.URI;
            }
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("URI", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.URI = value;
            }
        }

        /// <summary>
        /// Gets or sets the IsFormatProvider property.<para></para>
        /// Corresponds to the CONTROL BOOLEAN IsFormatProvider member of vcproRTPConfClientX.<para></para>
        /// </summary>
        [DispId(213)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool IsFormatProvider
        {
            get
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return (bool) ocx.IsFormatProvider;
            }
            set
            {
                if (ocx == null) 
                {
                    throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.IsFormatProvider = value;
            }
        }

        /// <summary>
        /// Occurs when the control reports available data.<para></para>
        /// Corresponds to the CONTROL EVENTS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public event System.EventHandler OnDataAvailable = null;
        
        /// <summary>
        /// Dispatches the disconnect_client method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public virtual void disconnect_client()
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("disconnect_client", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Forwards the call directly. The wrapper keeps no connection state of its own to
            // reset afterwards.
            ocx.disconnect_client();
        }
        
        /// <summary>
        /// Dispatches the getConnectionStatus method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        /// <param name="timeLeft">CONTROL Output Parameter</param>
        /// <returns>CONTROL Return Value</returns>
        public virtual int getConnectionStatus(out int timeLeft)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("getConnectionStatus", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // timeLeft is assigned by the control during this call. The status code is returned
            // exactly as the control reports it, without interpretation.
            int retVal = (int)ocx.getConnectionStatus(out timeLeft);
            return retVal;
        }
        
        /// <summary>
        /// Dispatches the getBW method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        /// <returns>CONTROL Return Value</returns>
        public virtual int getBW(bool isIn)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("getBW", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // isIn chooses which direction the control reports. The wrapper adds no conversion, so
            // the value and its units are the control's own.
            int retVal = (int)ocx.getBW(isIn);
            return retVal;
        }
        
        /// <summary>
        /// Dispatches the getError method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        /// <returns>CONTROL Return Value</returns>
        public virtual int getError()
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("getError", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The error code is passed through exactly as the control reports it. The wrapper does
            // not throw on a nonzero value.
            int retVal = (int)ocx.getError();
            return retVal;
        }
        
        /// <summary>
        /// Dispatches the setSrvMasterKey method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public virtual void setSrvMasterKey(string key)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("setSrvMasterKey", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The key string goes straight to the control. It is neither stored in nor copied by
            // this wrapper.
            ocx.setSrvMasterKey(key);
        }
        
        /// <summary>
        /// Dispatches the setEncoding method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public virtual void setEncoding(int enc, int rate)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("setEncoding", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Both enc and rate are forwarded without range checks, so the control alone decides
            // which values it accepts.
            ocx.setEncoding(enc, rate);
        }
        
        /// <summary>
        /// Dispatches the getSSRC method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        /// <returns>CONTROL Return Value</returns>
        public virtual int getSSRC(int index)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("getSSRC", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // index is forwarded unchecked, so the control alone determines what an out-of-range
            // index does.
            int retVal = (int)ocx.getSSRC(index);
            return retVal;
        }
        
        /// <summary>
        /// Dispatches the GetVolume method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        /// <returns>CONTROL Return Value</returns>
        public virtual int GetVolume(bool isRecording)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("GetVolume", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // isRecording selects the recording side or the playback side. The volume is returned
            // exactly as the control reports it.
            int retVal = (int)ocx.GetVolume(isRecording);
            return retVal;
        }
        
        /// <summary>
        /// Dispatches the setVolumeModify method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public virtual void setVolumeModify(bool isRecording, int modifier)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("setVolumeModify", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // modifier is forwarded unchanged. Its scale and any clamping happen inside the
            // control.
            ocx.setVolumeModify(isRecording, modifier);
        }
        
        /// <summary>
        /// Dispatches the getStreamEnabled method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        /// <returns>CONTROL Return Value</returns>
        public virtual bool getStreamEnabled(bool isRecording)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("getStreamEnabled", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Reads the enabled state of the stream chosen by isRecording. The value comes from
            // the control and is not cached.
            bool retVal = (bool)ocx.getStreamEnabled(isRecording);
            return retVal;
        }
        
        /// <summary>
        /// Dispatches the setStreamEnabled method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public virtual void setStreamEnabled(bool isRecording, bool isEnabled)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("setStreamEnabled", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The enabled flag is applied by the control to the recording or playback stream
            // chosen by isRecording.
            ocx.setStreamEnabled(isRecording, isEnabled);
        }
        
        /// <summary>
        /// Dispatches the addConsumer2 method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public virtual void addConsumer2(string value)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("addConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The consumer string is forwarded as given. Any check for duplicates or empty values
            // happens inside the control.
            ocx.addConsumer2(value);
        }
        
        /// <summary>
        /// Dispatches the removeConsumer2 method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        public virtual void removeConsumer2(string value)
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("removeConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The string is forwarded as given. The wrapper does not check that it was added
            // first.
            ocx.removeConsumer2(value);
        }
        
        /// <summary>
        /// Dispatches the asConsumer method.<para></para>
        /// Corresponds to the CONTROL METHODS member of vcproRTPConfClientX.<para></para>
        /// </summary>
        /// <returns>CONTROL Return Value</returns>
        public virtual string asConsumer()
        {
            if (ocx == null) 
            {
                throw new AxHost.InvalidActiveXStateException("asConsumer", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The returned string comes straight from the control with no conversion.
            string retVal = (string)ocx.asConsumer();
            return retVal;
        }
        
        /// <summary>
        /// Creates a connection point between the ActiveX control (connectable object) and 
        /// the multicaster (connection point).  
        /// Corresponds to the CONTROL SINK for the outgoing interface IvcproBaseEvents of vcproRTPConfClientX.<para></para>
        /// </summary>
        protected override void CreateSink()
        {
            try 
            {
                // The multicaster holds this wrapper as its parent, so events the control fires
                // are forwarded back through RaiseOnOnDataAvailable.
                eventMulticaster = new AxvcproRTPConfClientXEventMulticaster(this);
                // The cookie ties the multicaster to the control's IvcproBaseEvents connection
                // point. Until it exists, calls from the control never reach OnDataAvailable on
                // the wrapper. Any exception from building the multicaster or the cookie is
                // swallowed here. In that case the control still works through its properties and
                // methods, but OnDataAvailable is never raised and cookie stays null.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(VCProX.IvcproBaseEvents));
            }
            catch (System.Exception ) 
            {
            }
        }

        /// <summary> 
        /// Detaches the connection point.
        /// </summary>
        protected override void DetachSink()
        {
            try 
            {
                // Disconnect releases the advise made in CreateSink. Any exception from it is
                // swallowed, including the one thrown when cookie is still null because CreateSink
                // did not get as far as assigning it. Detaching therefore never fails, whatever
                // state the sink is in.
                cookie.Disconnect();
            }
            catch (System.Exception ) 
            {
            }
        }

        /// <summary>
        /// Called when the ocx interface is created
        /// </summary>
        protected override void AttachInterfaces()
        {
            try 
            {
                // GetOcx returns the underlying COM object, which is cast to IvcproRTPConfClientX.
                // If the cast or the call throws, the exception is swallowed and ocx stays null.
                // Every property and method below then throws InvalidActiveXStateException rather
                // than a COM or cast error.
                ocx = (VCProX.IvcproRTPConfClientX) GetOcx();
            }
            catch (System.Exception ) 
            {
            }
        }

        /// <summary>
        /// The multicaster calls this when the control fires OnDataAvailable. Subscribers are
        /// invoked only when at least one handler is attached. The sender handlers receive is
        /// whatever the multicaster passes, which is this wrapper.
        /// </summary>
        internal void RaiseOnOnDataAvailable(object sender, System.EventArgs e)
        {
        	if( this.OnDataAvailable != null)
			{
                this.OnDataAvailable(sender, e);
			}
        }
}

/// <summary>
/// Handles the events for vcproRTPConfClientX.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
public class AxvcproRTPConfClientXEventMulticaster : VCProX.IvcproBaseEvents 
{
    /// <summary>
    /// Set once in the constructor and never reassigned, so every event this sink receives is
    /// routed to that single wrapper.
    /// </summary>
    AxvcproRTPConfClientX parent;
    
    public AxvcproRTPConfClientXEventMulticaster(AxvcproRTPConfClientX parent)
    {
        this.parent = parent;
    }

    /// <summary>
    /// Occurs when the control reports available data.
    /// Corresponds to the CONTROL MEMBER OnDataAvailable in vcproRTPConfClientX's IvcproBaseEvents.
    /// </summary>
    public virtual void OnDataAvailable()
    {
        // The COM event carries no data, so handlers always receive a fresh, empty EventArgs.
        System.EventArgs e = new System.EventArgs();
        // The wrapper itself is passed as the sender, so handlers see the AxHost control rather
        // than the multicaster or the COM object.
        parent.RaiseOnOnDataAvailable(parent, e);
    }
} // AxvcproRTPConfClientXEventMulticaster

/// <summary>
///Represents the method that handles the IvcproConferenceServerEvents.OnAcceptClient event of vcproConferenceServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproConferenceServerEvents_OnAcceptClientEvent that contains the event data.</param>
public delegate void IvcproConferenceServerEvents_OnAcceptClientEventHandler(object sender, IvcproConferenceServerEvents_OnAcceptClientEvent e);
/// <summary>
///Represents the method that handles the IvcproConferenceServerEvents.OnClientConnect event of vcproConferenceServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproConferenceServerEvents_OnClientConnectEvent that contains the event data.</param>
public delegate void IvcproConferenceServerEvents_OnClientConnectEventHandler(object sender, IvcproConferenceServerEvents_OnClientConnectEvent e);
/// <summary>
///Represents the method that handles the IvcproConferenceServerEvents.OnClientDisconnect event of vcproConferenceServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproConferenceServerEvents_OnClientDisconnectEvent that contains the event data.</param>
public delegate void IvcproConferenceServerEvents_OnClientDisconnectEventHandler(object sender, IvcproConferenceServerEvents_OnClientDisconnectEvent e);
/// <summary>
///Represents the method that handles the IvcproConferenceServerEvents.OnReceiveText event of vcproConferenceServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproConferenceServerEvents_OnReceiveTextEvent that contains the event data.</param>
public delegate void IvcproConferenceServerEvents_OnReceiveTextEventHandler(object sender, IvcproConferenceServerEvents_OnReceiveTextEvent e);
/// <summary>
///Represents the method that handles the IvcproIpClientEvents.OnReceiveText event of vcproIpClient.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproIpClientEvents_OnReceiveTextEvent that contains the event data.</param>
public delegate void IvcproIpClientEvents_OnReceiveTextEventHandler(object sender, IvcproIpClientEvents_OnReceiveTextEvent e);
/// <summary>
///Represents the method that handles the IvcproIpServerEvents.OnAcceptClient event of vcproIpServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproIpServerEvents_OnAcceptClientEvent that contains the event data.</param>
public delegate void IvcproIpServerEvents_OnAcceptClientEventHandler(object sender, IvcproIpServerEvents_OnAcceptClientEvent e);
/// <summary>
///Represents the method that handles the IvcproIpServerEvents.OnClientConnect event of vcproIpServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproIpServerEvents_OnClientConnectEvent that contains the event data.</param>
public delegate void IvcproIpServerEvents_OnClientConnectEventHandler(object sender, IvcproIpServerEvents_OnClientConnectEvent e);
/// <summary>
///Represents the method that handles the IvcproIpServerEvents.OnClientDisconnect event of vcproIpServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproIpServerEvents_OnClientDisconnectEvent that contains the event data.</param>
public delegate void IvcproIpServerEvents_OnClientDisconnectEventHandler(object sender, IvcproIpServerEvents_OnClientDisconnectEvent e);
/// <summary>
///Represents the method that handles the IvcproIpServerEvents.OnReceiveText event of vcproIpServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproIpServerEvents_OnReceiveTextEvent that contains the event data.</param>
public delegate void IvcproIpServerEvents_OnReceiveTextEventHandler(object sender, IvcproIpServerEvents_OnReceiveTextEvent e);
/// <summary>
///Represents the method that handles the IvcproMediaGateEvents.OnAcceptClient event of vcproMediaGate.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproMediaGateEvents_OnAcceptClientEvent that contains the event data.</param>
public delegate void IvcproMediaGateEvents_OnAcceptClientEventHandler(object sender, IvcproMediaGateEvents_OnAcceptClientEvent e);
/// <summary>
///Represents the method that handles the IvcproMediaGateEvents.OnClientConnect event of vcproMediaGate.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproMediaGateEvents_OnClientConnectEvent that contains the event data.</param>
public delegate void IvcproMediaGateEvents_OnClientConnectEventHandler(object sender, IvcproMediaGateEvents_OnClientConnectEvent e);
/// <summary>
///Represents the method that handles the IvcproMediaGateEvents.OnClientDisconnect event of vcproMediaGate.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproMediaGateEvents_OnClientDisconnectEvent that contains the event data.</param>
public delegate void IvcproMediaGateEvents_OnClientDisconnectEventHandler(object sender, IvcproMediaGateEvents_OnClientDisconnectEvent e);
/// <summary>
///Represents the method that handles the IvcproMediaGateEvents.OnReceiveText event of vcproMediaGate.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproMediaGateEvents_OnReceiveTextEvent that contains the event data.</param>
public delegate void IvcproMediaGateEvents_OnReceiveTextEventHandler(object sender, IvcproMediaGateEvents_OnReceiveTextEvent e);
/// <summary>
///Represents the method that handles the IvcproRTPConfServerEvents.onRoomAddRemove event of vcproRTPConfServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproRTPConfServerEvents_onRoomAddRemoveEvent that contains the event data.</param>
public delegate void IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler(object sender, IvcproRTPConfServerEvents_onRoomAddRemoveEvent e);
/// <summary>
///Represents the method that handles the IvcproRTPConfServerEvents.onUserConnect event of vcproRTPConfServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproRTPConfServerEvents_onUserConnectEvent that contains the event data.</param>
public delegate void IvcproRTPConfServerEvents_onUserConnectEventHandler(object sender, IvcproRTPConfServerEvents_onUserConnectEvent e);
/// <summary>
///Represents the method that handles the IvcproRTPConfServerEvents.onUserVerify event of vcproRTPConfServer.
///</summary>
///<param name="sender">The source of the event.</param>
///<param name="e">A IvcproRTPConfServerEvents_onUserVerifyEvent that contains the event data.</param>
public delegate void IvcproRTPConfServerEvents_onUserVerifyEventHandler(object sender, IvcproRTPConfServerEvents_onUserVerifyEvent e);

}
