/*
 * Declares the managed view of a set of native COM components so .NET code can drive an IP text
 * server, a media gateway, a provider with consumers, and an RTP conference client and server, and
 * can receive their callbacks. Each control interface is called through COM. Each events interface
 * is dispatch-only and is invoked by DispId when a client connects, text arrives or a room
 * changes. The delegates at the end copy those event signatures one for one, so managed handlers
 * can be bound to them. Strings cross as BSTRs and object parameters as VARIANTs, so every
 * declared marshaling must match the native type library exactly.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace VCProX
{
	/// <summary>
	/// InterfaceType(2) is ComInterfaceType.InterfaceIsIDispatch, so these handlers are reached
	/// only by DispId; the numbers, not the order of the methods, must match the native source
	/// interface.
	/// </summary>
	[ComImport]
	[TypeLibType(4096)]
	[Guid("A23175FC-C3E8-4AA3-B1F3-4028ECC8164E")]
	[InterfaceType(2)]
	public interface IvcproIpServerEvents
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(201)]
		void OnDataAvailable();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(202)]
		void OnReceiveText([In] int ConnId, [In][MarshalAs(UnmanagedType.BStr)] string Text);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(203)]
		void OnClientConnect([In] int ConnId);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(204)]
		void OnClientDisconnect([In] int ConnId);

		/// <summary>
		/// Accept is passed by reference in both directions, so the value the handler leaves in it
		/// is marshaled back to the native caller after the handler returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(205)]
		void OnAcceptClient([In] int ConnId, [In][Out] ref bool Accept);
	}

	/// <summary>
	/// This interface has no InterfaceType attribute, so it defaults to dual and its members are
	/// called through vtable slots in declaration order; inserting, removing or reordering members
	/// shifts every later slot even though the DispIds stay the same.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("1980463B-94B4-4805-BBA7-8ECEA83A7DB1")]
	public interface IvcproIpServerX
	{
		/// <summary>
		/// MarshalAs(UnmanagedType.Struct) on an object means a VARIANT, so the returned object can
		/// hold any type a VARIANT carries, and callers have to check what they got.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(209)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object GetData();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(210)]
		void SetData([In][MarshalAs(UnmanagedType.Struct)] ref object Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(215)]
		void SendText([In] int ConnId, [In][MarshalAs(UnmanagedType.BStr)] string Text);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(216)]
		int GetClientConnId([In] int ClientIndex);

		/// <summary>
		/// ConnId is the value GetClientConnId returns for a client index, so walking the clients
		/// means turning each index into a ConnId first and then querying or disconnecting by that
		/// ConnId.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(217)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetClientParam([In] int ConnId, [In] vcClientParam ParamType);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(220)]
		void DisconnectClient([In] int ConnId);

		/// <summary>
		/// addConsumer2, removeConsumer2 and asConsumer pass string forms instead of interface
		/// pointers; the same three members with DispIds 333 to 335 also appear on
		/// IvcproRTPConfClientX.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(333)]
		void addConsumer2([In][MarshalAs(UnmanagedType.BStr)] string Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(334)]
		void removeConsumer2([In][MarshalAs(UnmanagedType.BStr)] string Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(335)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string asConsumer();
	}

	/// <summary>
	/// These events reuse DispIds 201 to 204, but not in the order of IvcproIpServerEvents, where
	/// 201 is OnDataAvailable; a sink bound to the wrong interface would send each call to a
	/// different handler.
	/// </summary>
	[ComImport]
	[TypeLibType(4096)]
	[Guid("FCBBA6D7-7B68-431E-B0CE-BA5BFFD54B4C")]
	[InterfaceType(2)]
	public interface IvcproMediaGateEvents
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(201)]
		void OnReceiveText([In] int ConnId, [In][MarshalAs(UnmanagedType.BStr)] string Text);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(202)]
		void OnClientConnect([In] int ConnId);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(203)]
		void OnClientDisconnect([In] int ConnId);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(204)]
		void OnAcceptClient([In] int ConnId, [In][Out] ref bool Accept);
	}

	/// <summary>
	/// This interface is also dual with no InterfaceType attribute, so the same declaration-order
	/// vtable rule applies here.
	/// </summary>
	[ComImport]
	[Guid("9FABB08C-2487-4BD7-95FB-CE23552F3222")]
	[TypeLibType(4160)]
	public interface IvcproMediaGateX
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(209)]
		void Connect([In][MarshalAs(UnmanagedType.BStr)] string Host);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(210)]
		void Disconnect();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(211)]
		void SendText([In] int ConnId, [In][MarshalAs(UnmanagedType.BStr)] string Text);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(220)]
		int GetVolume([In] bool VolumeIn, [In] int Channel);

		/// <summary>
		/// GetInternalActive and SetInternalActive form a read/write pair keyed by
		/// vcMediaGateInternal, so each value of that enum can be queried or toggled on its own.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(224)]
		bool GetInternalActive([In] vcMediaGateInternal Internal);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(225)]
		void SetInternalActive([In] vcMediaGateInternal Internal, [In] bool Active);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(228)]
		void DisconnectClient([In] int ConnId);

		/// <summary>
		/// Handle is a 32-bit int in this signature, so any handle passed here has to be converted
		/// to int before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(229)]
		bool FormatChoose([In][MarshalAs(UnmanagedType.BStr)] string Title, [In] int Handle);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(230)]
		int GetClientConnId([In] int ClientIndex);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(231)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetClientParam([In] int ConnId, [In] vcClientParam ParamType);

		/// <summary>
		/// FormatChooseStr takes the same Title and Handle as FormatChoose but returns a BSTR
		/// instead of a bool; FormatSetStr takes a format string directly and reports its result as
		/// a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(236)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string FormatChooseStr([In][MarshalAs(UnmanagedType.BStr)] string Title, [In] int Handle);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(237)]
		bool FormatSetStr([In][MarshalAs(UnmanagedType.BStr)] string Format);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(243)]
		void SetDeviceID([In] bool IsOut, [In] int DeviceId);
	}

	/// <summary>
	/// Inherits IvcproBase, so an object cast to this interface is also treated as exposing the
	/// base members.
	/// </summary>
	[ComImport]
	[TypeLibType(4160)]
	[Guid("751A9DB2-1CD4-4742-9435-5D2A2CF18046")]
	public interface IvcproProvider : IvcproBase
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(201)]
		int GetInstanceId();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(202)]
		int GetInternalObject();

		/// <summary>
		/// Data is an in/out VARIANT: the caller passes a value in and reads back whatever the
		/// native Read leaves there. Consumer is an interface pointer here, not the string form
		/// used by addConsumer2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(301)]
		void Read([In][MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer, [In][Out][MarshalAs(UnmanagedType.Struct)] ref object Data);

		/// <summary>
		/// AddConsumer and RemoveConsumer both identify the consumer by an IvcproConsumer interface
		/// pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(303)]
		void AddConsumer([In][MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(304)]
		void RemoveConsumer([In][MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
	}

	[ComImport]
	[TypeLibType(4160)]
	[Guid("8899311F-09CA-4DDF-BA22-439B8F4CC57F")]
	public interface IvcproRTPConfClientX
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(201)]
		void disconnect_client();

		/// <summary>
		/// Because timeLeft is declared out, C# callers need not initialise it; it carries a second
		/// result alongside the returned int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(202)]
		int getConnectionStatus(out int timeLeft);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(203)]
		int getBW([In] bool isIn);

		/// <summary>
		/// UnmanagedType.Error marshals the returned int as an HRESULT, so the error code comes
		/// back as ordinary data instead of being raised as an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(204)]
		[return: MarshalAs(UnmanagedType.Error)]
		int getError();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(205)]
		void setSrvMasterKey([In][MarshalAs(UnmanagedType.BStr)] string key);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(206)]
		void setEncoding([In] int enc, [In] int rate);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(224)]
		int getSSRC([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(241)]
		int GetVolume([In] bool isRecording);

		/// <summary>
		/// isRecording is the same direction flag used by GetVolume, getStreamEnabled and
		/// setStreamEnabled, so each of these settings exists once for each value of the flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(242)]
		void setVolumeModify([In] bool isRecording, [In] int modifier);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(243)]
		bool getStreamEnabled([In] bool isRecording);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(244)]
		void setStreamEnabled([In] bool isRecording, [In] bool isEnabled);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(333)]
		void addConsumer2([In][MarshalAs(UnmanagedType.BStr)] string Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(334)]
		void removeConsumer2([In][MarshalAs(UnmanagedType.BStr)] string Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(335)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string asConsumer();
		/// <summary>
		/// These properties are declared after the methods, so their get and set accessors take the
		/// last vtable slots. dsp_NS keeps DispId 207 although it is declared last; moving a
		/// property changes the slot order but leaves dispatch by number unchanged.
		/// </summary>
		[DispId(209)] bool dsp_AGC { get; set; }
		[DispId(210)] bool dsp_VAD { get; set; }
		[DispId(211)] bool dsp_AEC { get; set; }
		[DispId(212)] string URI { get; set; }
		[DispId(213)] bool IsFormatProvider { get; set; }
		[DispId(219)] bool Active { get; set; }
		[DispId(207)] bool dsp_NS { get; set; }
	}

	/// <summary>
	/// Dispatch-only like the other events interfaces, so only the DispIds 201 to 203 tie these
	/// handlers to the native events.
	/// </summary>
	[ComImport]
	[TypeLibType(4096)]
	[Guid("D428235D-5FF0-4C59-9862-1AB7AC92C784")]
	[InterfaceType(2)]
	public interface IvcproRTPConfServerEvents
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(201)]
		void onUserConnect([In] int userID, [In] int roomID, [In][MarshalAs(UnmanagedType.BStr)] string ip, [In][MarshalAs(UnmanagedType.BStr)] string Port, [In] bool isConnected);

		/// <summary>
		/// Accept follows the same in/out pattern as OnAcceptClient, with the user, room, ip and
		/// Port passed alongside it; ip and Port both arrive as BSTR strings.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(202)]
		void onUserVerify([In] int userID, [In] int roomID, [In][MarshalAs(UnmanagedType.BStr)] string ip, [In][MarshalAs(UnmanagedType.BStr)] string Port, [In][Out] ref bool Accept);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(203)]
		void onRoomAddRemove([In] int roomID, [In] bool isAdded);
	}

	/// <summary>
	/// This is a dual interface without InterfaceType, so declaration order again fixes the vtable
	/// slots.
	/// </summary>
	[ComImport]
	[Guid("92CDD019-E862-4AE9-A1B6-20D8BB49ECE6")]
	[TypeLibType(4160)]
	public interface IvcproRTPConfServerX
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(224)]
		void setSrvMasterKey([In][MarshalAs(UnmanagedType.BStr)] string key);

		/// <summary>
		/// Rooms and users are addressed by int IDs, and each bandwidth or I/O-flag query takes
		/// isIn to select a single direction per call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(225)]
		int roomGetBW([In] int roomID, [In] bool isIn);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(226)]
		int roomGetCount();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(227)]
		int roomGetUserCount([In] int roomID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(228)]
		int userGetCount();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(229)]
		int roomGetUserBW([In] int roomID, [In] int userID, [In] bool isIn);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(230)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string roomGetName([In] int roomID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(231)]
		bool roomGetUserIOFlags([In] int roomID, [In] int userID, [In] bool isIn);

		/// <summary>
		/// roomSetUserIOFlags writes the flag that roomGetUserIOFlags reads for the same roomID,
		/// userID and isIn combination.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(232)]
		void roomSetUserIOFlags([In] int roomID, [In] int userID, [In] bool isIn, [In] bool ioEnable);
		/// <summary>
		/// These accessors follow the methods, so they take the final vtable slots; Port is a
		/// string here, just as it is in the onUserConnect and onUserVerify events.
		/// </summary>
		[DispId(203)] bool Active { get; set; }
		[DispId(204)] string bind2ip { get; set; }
		[DispId(205)] string Port { get; set; }
		[DispId(206)] bool autoCreateRooms { get; set; }
		[DispId(207)] bool autoRemoveRooms { get; set; }
	}

	/// <summary>
	/// Each delegate repeats one event method's parameter list and marshaling exactly, with the
	/// interface name as a prefix, so a handler of this type matches that event; ComVisible(false)
	/// keeps the delegate types out of COM.
	/// </summary>
	[ComVisible(false)]
	public delegate void IvcproIpServerEvents_OnAcceptClientEventHandler([In] int ConnId, [In][Out] ref bool Accept);

	[ComVisible(false)]
	public delegate void IvcproIpServerEvents_OnClientConnectEventHandler([In] int ConnId);

	[ComVisible(false)]
	public delegate void IvcproIpServerEvents_OnClientDisconnectEventHandler([In] int ConnId);

	[ComVisible(false)]
	public delegate void IvcproIpServerEvents_OnDataAvailableEventHandler();

	[ComVisible(false)]
	public delegate void IvcproIpServerEvents_OnReceiveTextEventHandler([In] int ConnId, [In][MarshalAs(UnmanagedType.BStr)] string Text);

	[ComVisible(false)]
	public delegate void IvcproMediaGateEvents_OnAcceptClientEventHandler([In] int ConnId, [In][Out] ref bool Accept);

	[ComVisible(false)]
	public delegate void IvcproMediaGateEvents_OnClientConnectEventHandler([In] int ConnId);

	[ComVisible(false)]
	public delegate void IvcproMediaGateEvents_OnClientDisconnectEventHandler([In] int ConnId);

	[ComVisible(false)]
	public delegate void IvcproMediaGateEvents_OnReceiveTextEventHandler([In] int ConnId, [In][MarshalAs(UnmanagedType.BStr)] string Text);

	[ComVisible(false)]
	public delegate void IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler([In] int roomID, [In] bool isAdded);

	[ComVisible(false)]
	public delegate void IvcproRTPConfServerEvents_onUserConnectEventHandler([In] int userID, [In] int roomID, [In][MarshalAs(UnmanagedType.BStr)] string ip, [In][MarshalAs(UnmanagedType.BStr)] string Port, [In] bool isConnected);

	/// <summary>
	/// As in the OnAcceptClient delegates, Accept is a ref parameter, so a handler of this type
	/// writes its answer back through it.
	/// </summary>
	[ComVisible(false)]
	public delegate void IvcproRTPConfServerEvents_onUserVerifyEventHandler([In] int userID, [In] int roomID, [In][MarshalAs(UnmanagedType.BStr)] string ip, [In][MarshalAs(UnmanagedType.BStr)] string Port, [In][Out] ref bool Accept);
}
