/*
 * Hosts two COM ActiveX controls as Windows Forms controls through AxHost, with one wrapper class
 * and one event sink class for each control. Each wrapper keeps the control's COM interface in its
 * ocx field, which AttachInterfaces fills from GetOcx. Every property and method throws
 * InvalidActiveXStateException while ocx is null, and otherwise passes straight through to the COM
 * object. CreateSink registers a multicaster object as the COM event sink through a connection
 * point cookie, and DetachSink disconnects it. The multicaster turns each COM callback into a .NET
 * event on its parent wrapper, packing the callback's arguments into small event classes.
 */
using System;
using System.Runtime.InteropServices;
using System.Resources;
using System.Windows.Forms;
using System.ComponentModel;
namespace AxVCProX {
#region AxHost Class AxvcproIPTransmitterX
/// <summary>
/// The CLSID here matches the string passed to the base constructor, so both identify the same COM
/// class.
/// </summary>
[AxHost.ClsidAttribute("{f0951b51-52be-4891-afa2-31469d3eb770}")]
[DesignTimeVisible(true)]
public class AxvcproIPTransmitterX : AxHost {
    /// <summary>
    /// Null until AttachInterfaces casts GetOcx to this interface. If the cast fails, the exception
    /// is caught and ocx stays null, so every member below throws InvalidActiveXStateException.
    /// </summary>
    VCProX.IvcproIPTransmitterX ocx = null;
    /// <summary>
    /// Kept in a field for the control's lifetime, which keeps the sink object referenced while COM
    /// holds the connection.
    /// </summary>
    AxvcproIPTransmitterXEventMulticaster eventMulticaster = null;
    /// <summary>
    /// Records the connection made in CreateSink so that DetachSink can end that same connection.
    /// </summary>
    AxHost.ConnectionPointCookie cookie = null;
    /// <summary>
    /// AxHost uses this CLSID string to create the underlying COM object.
    /// </summary>
    public AxvcproIPTransmitterX() : base("f0951b51-52be-4891-afa2-31469d3eb770")
    {
        
    }

	#region Properties
	/// <summary>
	/// Hidden serialization stops the designer from reading this value to generate code. Reading it
	/// before the control exists would throw, because the getter needs ocx.
	/// </summary>
	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(203)]
	public virtual bool Active {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.Active; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.Active = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(204)]
	public virtual string URI {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("URI", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.URI; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("URI", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.URI = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(205)]
	public virtual bool IsFormatProvider {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.IsFormatProvider; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.IsFormatProvider = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(206)]
	public virtual string Description {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("Description", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.Description; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Description", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.Description = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(207)]
	public virtual string SDP {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("SDP", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.SDP; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("SDP", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.SDP = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(208)]
	public virtual string bind2port {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("bind2port", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.bind2port; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("bind2port", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.bind2port = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(209)]
	public virtual string bind2ip {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("bind2ip", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.bind2ip; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("bind2ip", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.bind2ip = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(210)]
	public virtual bool DoEncode {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("DoEncode", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.DoEncode; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("DoEncode", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.DoEncode = value; } }

	#endregion

	#region	Methods

	public virtual string asConsumer() {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("asConsumer",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		string retVal = ocx.asConsumer();
		return retVal;
	}
	/// <summary>
	/// All six out parameters are filled by the single COM call. Nothing is checked or converted
	/// here, so callers receive exactly what the control reports.
	/// </summary>
	public virtual void getStreamInfo( out int dynType,  out int encoding,  out string media,  out int pcm_sps,  out int pcm_nch,  out int pcm_bits){
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("getStreamInfo",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		ocx.getStreamInfo( out dynType,  out encoding,  out media,  out pcm_sps,  out pcm_nch,  out pcm_bits);
	}
	public virtual void setFrameSize(int frameSize){
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("setFrameSize",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		ocx.setFrameSize(frameSize);
	}
	#endregion

    /// <summary>
    /// Passes ocx to the cookie, so AttachInterfaces must have set it first. If ocx is null or the
    /// control has no connection point for IvcproBaseEvents, the exception is caught. In that case
    /// no events reach OnDataAvailable, but the properties and methods still work.
    /// </summary>
    protected override void CreateSink() {
        try {
           eventMulticaster = new AxvcproIPTransmitterXEventMulticaster(this);
           cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(VCProX.IvcproBaseEvents));
        } catch (Exception ) {
        }
    }

    /// <summary>
    /// If CreateSink never produced a cookie, cookie is null here. The resulting exception is
    /// caught, so teardown continues either way.
    /// </summary>
    protected override void DetachSink() {
        try {
            cookie.Disconnect();
        } catch (Exception ) {
        }
    }
    /// <summary>
    /// This is the only place ocx is assigned, so all of the null checks above depend on it.
    /// </summary>
    protected override void AttachInterfaces() {
        try {
            ocx = (VCProX.IvcproIPTransmitterX)GetOcx();
        } catch (Exception ) {
        }
    }


    public event System.EventHandler OnDataAvailable;
    /// <summary>
    /// The null check lets the COM callback arrive harmlessly when no handler is subscribed.
    /// </summary>
    internal void RaiseOnOnDataAvailable(object sender, System.EventArgs e){
        if(OnDataAvailable!=null) OnDataAvailable(sender, e);
    }

}

/// <summary>
/// ClassInterfaceType.None means COM sees only the implemented event interface, which is how the
/// connection point calls into this class.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
public class AxvcproIPTransmitterXEventMulticaster: VCProX.IvcproBaseEvents {
  /// <summary>
  /// Set once by the constructor and used to forward every callback to the wrapper that created
  /// this sink.
  /// </summary>
  AxvcproIPTransmitterX parent;
  
  public AxvcproIPTransmitterXEventMulticaster(AxvcproIPTransmitterX parent) {
    this.parent = parent;
  }
  

  /// <summary>
  /// The COM callback carries no data, so an empty EventArgs is raised with the wrapper, not this
  /// sink, as the sender.
  /// </summary>
  public virtual void OnDataAvailable() {
    System.EventArgs e = new System.EventArgs();
    parent.RaiseOnOnDataAvailable(parent, e);
  }

}

#endregion AxHost Class AxvcproIPTransmitterX

#region AxHost Class IvcproRTPConfServerEvents_onUserConnectEvent
/// <summary>
/// Holds the arguments of one onUserConnect callback in public fields for the event handler. The
/// handler gets a fresh instance for each callback.
/// </summary>
public class IvcproRTPConfServerEvents_onUserConnectEvent {
    public int userID;
    public int roomID;
    public string ip;
    public string port;
    public bool isConnected;
    
    public IvcproRTPConfServerEvents_onUserConnectEvent(int userID, int roomID, string ip, string port, bool isConnected) {
        this.userID = userID;
        this.roomID = roomID;
        this.ip = ip;
        this.port = port;
        this.isConnected = isConnected;
    }
}
#endregion IvcproRTPConfServerEvents_onUserConnectEvent
#region AxHost Class IvcproRTPConfServerEvents_onUserVerifyEvent
/// <summary>
/// Holds the arguments of one onUserVerify callback. accept is the only field whose value is sent
/// back to COM, so a handler decides the outcome by setting it.
/// </summary>
public class IvcproRTPConfServerEvents_onUserVerifyEvent {
    public int userID;
    public int roomID;
    public string ip;
    public string port;
    public bool accept;
    
    public IvcproRTPConfServerEvents_onUserVerifyEvent(int userID, int roomID, string ip, string port, bool accept) {
        this.userID = userID;
        this.roomID = roomID;
        this.ip = ip;
        this.port = port;
        this.accept = accept;
    }
}
#endregion IvcproRTPConfServerEvents_onUserVerifyEvent
#region AxHost Class IvcproRTPConfServerEvents_onRoomAddRemoveEvent
/// <summary>
/// Holds the arguments of one onRoomAddRemove callback. isAdded tells an added room apart from a
/// removed one.
/// </summary>
public class IvcproRTPConfServerEvents_onRoomAddRemoveEvent {
    public int roomID;
    public bool isAdded;
    
    public IvcproRTPConfServerEvents_onRoomAddRemoveEvent(int roomID, bool isAdded) {
        this.roomID = roomID;
        this.isAdded = isAdded;
    }
}
#endregion IvcproRTPConfServerEvents_onRoomAddRemoveEvent


#region AxHost Class AxvcproRTPConfServerX
[AxHost.ClsidAttribute("{fe37fbcd-c8f8-49c8-a8d7-a7dd2752bf62}")]
[DesignTimeVisible(true)]
public class AxvcproRTPConfServerX : AxHost {
    /// <summary>
    /// Same lifecycle as in the transmitter wrapper: assigned only in AttachInterfaces, and null
    /// means every member throws.
    /// </summary>
    VCProX.IvcproRTPConfServerX ocx = null;
    AxvcproRTPConfServerXEventMulticaster eventMulticaster = null;
    AxHost.ConnectionPointCookie cookie = null;
    /// <summary>
    /// AxHost uses this CLSID string to create the COM object, the same one named in the
    /// ClsidAttribute above.
    /// </summary>
    public AxvcproRTPConfServerX() : base("fe37fbcd-c8f8-49c8-a8d7-a7dd2752bf62")
    {
        
    }

	#region Properties
	/// <summary>
	/// These DispIds start at 203, like the transmitter's, because each wrapper maps its own COM
	/// interface independently.
	/// </summary>
	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(203)]
	public virtual bool Active {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.Active; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.Active = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(204)]
	public virtual string bind2ip {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("bind2ip", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.bind2ip; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("bind2ip", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.bind2ip = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(205)]
	public virtual string Port {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.Port; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.Port = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(206)]
	public virtual bool autoCreateRooms {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("autoCreateRooms", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.autoCreateRooms; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("autoCreateRooms", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.autoCreateRooms = value; } }

	[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(207)]
	public virtual bool autoRemoveRooms {
        get { if (ocx == null) {	throw new AxHost.InvalidActiveXStateException("autoRemoveRooms", AxHost.ActiveXInvokeKind.PropertyGet); }
	 return ocx.autoRemoveRooms; }
        set { if (ocx == null) { throw new AxHost.InvalidActiveXStateException("autoRemoveRooms", AxHost.ActiveXInvokeKind.PropertySet); }
	  ocx.autoRemoveRooms = value; } }

	#endregion

	#region	Methods

	/// <summary>
	/// Forwards the key string unchanged. This wrapper does not validate or store it.
	/// </summary>
	public virtual void setSrvMasterKey(string key) {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("setSrvMasterKey",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		ocx.setSrvMasterKey(key);
	}
	/// <summary>
	/// Every room query passes its IDs and the isIn flag straight to COM, so the valid ID ranges
	/// are defined by the control, not here.
	/// </summary>
	public virtual int roomGetBW(int roomID,  bool isIn) {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("roomGetBW",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		int retVal = ocx.roomGetBW(roomID,  isIn);
		return retVal;
	}
	public virtual int roomGetCount() {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("roomGetCount",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		int retVal = ocx.roomGetCount();
		return retVal;
	}
	public virtual int roomGetUserCount(int roomID) {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("roomGetUserCount",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		int retVal = ocx.roomGetUserCount(roomID);
		return retVal;
	}
	public virtual int userGetCount() {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("userGetCount",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		int retVal = ocx.userGetCount();
		return retVal;
	}
	public virtual int roomGetUserBW(int roomID,  int userID,  bool isIn) {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("roomGetUserBW",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		int retVal = ocx.roomGetUserBW(roomID,  userID,  isIn);
		return retVal;
	}
	public virtual string roomGetName(int roomID) {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("roomGetName",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		string retVal = ocx.roomGetName(roomID);
		return retVal;
	}
	/// <summary>
	/// Reads the flag that roomSetUserIOFlags below writes, for the same roomID, userID and isIn
	/// combination.
	/// </summary>
	public virtual bool roomGetUserIOFlags(int roomID,  int userID,  bool isIn) {
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("roomGetUserIOFlags",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		bool retVal = ocx.roomGetUserIOFlags(roomID,  userID,  isIn);
		return retVal;
	}
	/// <summary>
	/// ioEnable is the value to store, and isIn chooses which of the two flags for that user in
	/// that room is changed.
	/// </summary>
	public virtual void roomSetUserIOFlags(int roomID,  int userID,  bool isIn,  bool ioEnable){
	    if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("roomSetUserIOFlags",
            AxHost.ActiveXInvokeKind.MethodInvoke);
        }
		ocx.roomSetUserIOFlags(roomID,  userID,  isIn,  ioEnable);
	}
	#endregion

    /// <summary>
    /// Connects to IvcproRTPConfServerEvents, so all three server events flow through one sink. If
    /// the connection fails, the exception is caught and none of the three events is raised.
    /// </summary>
    protected override void CreateSink() {
        try {
           eventMulticaster = new AxvcproRTPConfServerXEventMulticaster(this);
           cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(VCProX.IvcproRTPConfServerEvents));
        } catch (Exception ) {
        }
    }

    /// <summary>
    /// Runs the same catch-all pattern as the transmitter: a null cookie or a failed disconnect is
    /// absorbed.
    /// </summary>
    protected override void DetachSink() {
        try {
            cookie.Disconnect();
        } catch (Exception ) {
        }
    }
    protected override void AttachInterfaces() {
        try {
            ocx = (VCProX.IvcproRTPConfServerX)GetOcx();
        } catch (Exception ) {
        }
    }


    /// <summary>
    /// These three events are raised only through the Raise methods below, which the multicaster
    /// calls.
    /// </summary>
    public event IvcproRTPConfServerEvents_onUserConnectEventHandler onUserConnect;
    public event IvcproRTPConfServerEvents_onUserVerifyEventHandler onUserVerify;
    public event IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler onRoomAddRemove;
    internal void RaiseOnonUserConnect(object sender, IvcproRTPConfServerEvents_onUserConnectEvent e){
        if(onUserConnect!=null) onUserConnect(sender, e);
    }
    /// <summary>
    /// Handlers receive the same event object that the multicaster later reads accept from, so
    /// changes they make to e.accept take effect.
    /// </summary>
    internal void RaiseOnonUserVerify(object sender, IvcproRTPConfServerEvents_onUserVerifyEvent e){
        if(onUserVerify!=null) onUserVerify(sender, e);
    }
    internal void RaiseOnonRoomAddRemove(object sender, IvcproRTPConfServerEvents_onRoomAddRemoveEvent e){
        if(onRoomAddRemove!=null) onRoomAddRemove(sender, e);
    }

}

/// <summary>
/// Implements the server's COM event interface and forwards each callback to the owning wrapper.
/// </summary>
[ClassInterface(ClassInterfaceType.None)]
public class AxvcproRTPConfServerXEventMulticaster: VCProX.IvcproRTPConfServerEvents {
  AxvcproRTPConfServerX parent;
  
  public AxvcproRTPConfServerXEventMulticaster(AxvcproRTPConfServerX parent) {
    this.parent = parent;
  }
  

  /// <summary>
  /// Copies the five callback arguments into a new event object and raises onUserConnect. Nothing
  /// is read back afterward.
  /// </summary>
  public virtual void onUserConnect(int userID, int roomID, string ip, string port, bool isConnected) {
    IvcproRTPConfServerEvents_onUserConnectEvent e = new IvcproRTPConfServerEvents_onUserConnectEvent(userID, roomID, ip, port, isConnected);
    parent.RaiseOnonUserConnect(parent, e);
  }

  /// <summary>
  /// accept is passed in by reference. Its incoming value seeds e.accept, handlers may change
  /// e.accept, and the final value is written back so COM sees the decision. For example, if it
  /// arrives as true and a handler sets e.accept to false, COM receives false. With no handler, it
  /// returns unchanged.
  /// </summary>
  public virtual void onUserVerify(int userID, int roomID, string ip, string port, ref bool accept) {
    IvcproRTPConfServerEvents_onUserVerifyEvent e = new IvcproRTPConfServerEvents_onUserVerifyEvent(userID, roomID, ip, port, accept);
    parent.RaiseOnonUserVerify(parent, e);
    // Without this line, changes made by a handler would never reach the COM caller.
    accept = e.accept;
  }

  /// <summary>
  /// Wraps roomID and isAdded and raises onRoomAddRemove. Like onUserConnect, it returns nothing to
  /// COM.
  /// </summary>
  public virtual void onRoomAddRemove(int roomID, bool isAdded) {
    IvcproRTPConfServerEvents_onRoomAddRemoveEvent e = new IvcproRTPConfServerEvents_onRoomAddRemoveEvent(roomID, isAdded);
    parent.RaiseOnonRoomAddRemove(parent, e);
  }

}

#endregion AxHost Class AxvcproRTPConfServerX

}
