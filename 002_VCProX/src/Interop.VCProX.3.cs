/*
 * Declares managed wrappers for five COM classes of the VCProX library: an RTP conference client,
 * an RTP conference server, a volume and mixer control, a wave codec device and a wave input
 * device. Each class is ComImport with a CLSID Guid, so `new` asks COM to create the registered
 * native object, and the runtime routes every extern member to that object through the interface
 * that declares it. No member has a managed body, and all state lives in the native object. The
 * client, codec and wave-input classes also implement IvcproProvider, and the client and codec
 * classes implement IvcproConsumer too, so these objects can be linked to each other through
 * AddConsumer and AddProvider.
 */
namespace VCProX
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport with Guid binds the class to a COM CLSID, and each extern member is supplied by
    /// the runtime. ClassInterfaceType.None means no extra class interface is generated, so callers
    /// reach the object only through the listed interfaces. The type-library flags mark the class
    /// as creatable, licensed and a control, so creating it can depend on a license being available
    /// to the class factory.
    /// </summary>
    [ComImport()]
    [Guid("B6BF0D03-61E7-42F5-B3C3-B77733B5D8B8")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("VCProX.IvcproBaseEvents\0\0")]
    public class vcproRTPConfClientXClass : IvcproRTPConfClientX, vcproRTPConfClientX, IvcproBaseEvents_Event, IvcproProvider, IvcproConsumer
    {
        /// <summary>
        /// The event comes from the IvcproBaseEvents source interface named in ComSourceInterfaces,
        /// where names are null-separated and the list ends with a double null. Adding a handler
        /// connects a sink to the native object's connection point, and removing it disconnects
        /// that sink.
        /// </summary>
        public virtual extern event IvcproBaseEvents_OnDataAvailableEventHandler OnDataAvailable;
        
        /// <summary>
        /// DispIds identify members to late-bound IDispatch callers and must match the type
        /// library. They are not sequential here, so a new member cannot simply take the next free
        /// number.
        /// </summary>
        [DispId(201)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void disconnect_client();
        
        /// <summary>
        /// The int result comes back as the return value, and timeLeft is written by native code
        /// through an [Out] parameter. The caller's variable needs no initial value, and whatever
        /// it held before is overwritten.
        /// </summary>
        [DispId(202)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int getConnectionStatus([Out()] out int timeLeft);
        
        /// <summary>
        /// In COM interop a bool crosses as VARIANT_BOOL by default, so true arrives natively as -1
        /// and false as 0.
        /// </summary>
        [DispId(203)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int getBW([In()] bool isIn);
        
        /// <summary>
        /// With UnmanagedType.Error the int is treated as an HRESULT-style code and returned rather
        /// than thrown. Under HRESULT rules a set high bit means failure, e.g. 0x80004005 reads
        /// here as -2147467259, while 0 is S_OK.
        /// </summary>
        [DispId(204)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Error)]
        public virtual extern int getError();
        
        /// <summary>
        /// The key crosses as a COM BSTR. The server class declares a method of the same name and
        /// signature under DispId 224 instead of 205, because dispatch IDs are scoped per
        /// interface.
        /// </summary>
        [DispId(205)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void setSrvMasterKey([In()] [MarshalAs(UnmanagedType.BStr)] string key);
        
        [DispId(206)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void setEncoding([In()] int enc, [In()] int rate);
        
        /// <summary>
        /// DispId 224 is reused by unrelated members in the other classes here; this causes no
        /// clash, since each interface has its own dispatch-ID space.
        /// </summary>
        [DispId(224)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int getSSRC([In()] int Index);
        
        /// <summary>
        /// GetVolume, setVolumeModify, getStreamEnabled and setStreamEnabled all take isRecording
        /// first, and the bool selects which side the native object reads or changes. The getters
        /// pair with the setters below.
        /// </summary>
        [DispId(241)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVolume([In()] bool isRecording);
        
        [DispId(242)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void setVolumeModify([In()] bool isRecording, [In()] int modifier);
        
        [DispId(243)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool getStreamEnabled([In()] bool isRecording);
        
        [DispId(244)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void setStreamEnabled([In()] bool isRecording, [In()] bool isEnabled);
        
        /// <summary>
        /// DispIds 333 to 335 for addConsumer2, removeConsumer2 and asConsumer are the same in the
        /// client, codec and wave-input classes, so late-bound code can call them by the same IDs
        /// on any of the three.
        /// </summary>
        [DispId(333)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string asConsumer();

        /// <summary>
        /// Members without DispId come from the IvcproProvider and IvcproConsumer vtable
        /// interfaces. This public GetInstanceId serves calls made through the class and through
        /// IvcproProvider, while the explicit IvcproConsumer versions below answer calls made
        /// through an IvcproConsumer reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetInstanceId();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetInternalObject();

        /// <summary>
        /// Data is an [In, Out] ref object marshaled as a VARIANT, so native code can replace what
        /// the caller passed. A null object goes in as VT_EMPTY, and the caller must read Data
        /// again after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Read([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        /// <summary>
        /// Consumer crosses as a COM interface pointer, so any object implementing IvcproConsumer
        /// fits, including this class or the codec class. RemoveConsumer takes the same kind of
        /// reference to undo the link.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddConsumer([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RemoveConsumer([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);

        /// <summary>
        /// IvcproProvider and IvcproConsumer both declare GetInstanceId and GetInternalObject, so
        /// explicit implementations give the consumer interface its own slots that only an
        /// IvcproConsumer-typed reference reaches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern int IvcproConsumer.GetInstanceId();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern int IvcproConsumer.GetInternalObject();

        /// <summary>
        /// Write is the consumer-side counterpart of Read. It takes the supplying provider as an
        /// interface pointer and the payload as a VARIANT passed by reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Write([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider, [In()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        /// <summary>
        /// AddProvider and RemoveProvider take IvcproProvider references, which the wave-input,
        /// codec and client classes all implement.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddProvider([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RemoveProvider([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        /// <summary>
        /// Each property get or set is a separate call into the native object, and nothing is
        /// cached on the managed side, so two reads can differ if native code changes the value
        /// between them.
        /// </summary>
        [DispId(209)] public virtual extern bool dsp_AGC { get; set; }
        [DispId(210)] public virtual extern bool dsp_VAD { get; set; }
        [DispId(211)] public virtual extern bool dsp_AEC { get; set; }
        [DispId(212)] public virtual extern string URI { get; set; }
        [DispId(213)] public virtual extern bool IsFormatProvider { get; set; }
        /// <summary>
        /// Active is an ordinary extern property. Nothing shown orders it against the other
        /// setters.
        /// </summary>
        [DispId(219)] public virtual extern bool Active { get; set; }
        [DispId(207)] public virtual extern bool dsp_NS { get; set; }
    }
    
    /// <summary>
    /// The server wrapper follows the same COM binding pattern as the client. It implements neither
    /// IvcproProvider nor IvcproConsumer, and it raises its own IvcproRTPConfServerEvents instead
    /// of OnDataAvailable.
    /// </summary>
    [Guid("FE37FBCD-C8F8-49C8-A8D7-A7DD2752BF62")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("VCProX.IvcproRTPConfServerEvents\0\0")]
    public class vcproRTPConfServerXClass : IvcproRTPConfServerX, vcproRTPConfServerX, IvcproRTPConfServerEvents_Event
    {
        /// <summary>
        /// Each of the three events is wired separately to the IvcproRTPConfServerEvents connection
        /// point, so a handler receives only the event it was added to.
        /// </summary>
        public virtual extern event IvcproRTPConfServerEvents_onUserConnectEventHandler onUserConnect;
        public virtual extern event IvcproRTPConfServerEvents_onUserVerifyEventHandler onUserVerify;
        public virtual extern event IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler onRoomAddRemove;
        
        [DispId(224)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void setSrvMasterKey([In()] [MarshalAs(UnmanagedType.BStr)] string key);
        
        /// <summary>
        /// roomGetBW takes a room ID plus the same kind of direction flag that the client's getBW
        /// takes, and asks the native server about one room.
        /// </summary>
        [DispId(225)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int roomGetBW([In()] int roomID, [In()] bool isIn);
        
        /// <summary>
        /// roomGetCount and userGetCount take no arguments and return totals for the whole server,
        /// while roomGetUserCount narrows the count to one room ID.
        /// </summary>
        [DispId(226)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int roomGetCount();
        
        [DispId(227)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int roomGetUserCount([In()] int roomID);
        
        [DispId(228)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int userGetCount();
        
        /// <summary>
        /// Room and user IDs are plain ints passed through unchanged. No managed code checks them,
        /// so any range rule is applied natively, if at all.
        /// </summary>
        [DispId(229)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int roomGetUserBW([In()] int roomID, [In()] int userID, [In()] bool isIn);
        
        /// <summary>
        /// The room name comes back as a BSTR, which the marshaler turns into a managed string.
        /// </summary>
        [DispId(230)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string roomGetName([In()] int roomID);
        
        /// <summary>
        /// roomGetUserIOFlags reads one bool for a room, a user and a direction. roomSetUserIOFlags
        /// takes the same three keys plus ioEnable, so reading a direction after setting it uses
        /// identical arguments.
        /// </summary>
        [DispId(231)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool roomGetUserIOFlags([In()] int roomID, [In()] int userID, [In()] bool isIn);
        
        [DispId(232)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void roomSetUserIOFlags([In()] int roomID, [In()] int userID, [In()] bool isIn, [In()] bool ioEnable);
        /// <summary>
        /// Port is typed as a string rather than an int, so a number must be passed as text, e.g.
        /// "5004", not 5004. bind2ip is text as well.
        /// </summary>
        [DispId(203)] public virtual extern bool Active { get; set; }
        [DispId(204)] public virtual extern string bind2ip { get; set; }
        [DispId(205)] public virtual extern string Port { get; set; }
        /// <summary>
        /// autoCreateRooms and autoRemoveRooms are independent bools held by the native server.
        /// </summary>
        [DispId(206)] public virtual extern bool autoCreateRooms { get; set; }
        [DispId(207)] public virtual extern bool autoRemoveRooms { get; set; }
    }
    
    /// <summary>
    /// Unlike the other wrappers, this one declares no event source and implements neither
    /// IvcproProvider nor IvcproConsumer. Its first four methods carry DispIds, and the rest come
    /// from IvcproVolumeControl2X without them.
    /// </summary>
    [ComImport()]
    [Guid("49DCE2E5-CAE3-4EF5-8236-EDDADE8E1188")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    public class vcproVolumeControlXClass : IvcproVolumeControlX, vcproVolumeControlX, IvcproVolumeControl2X
    {
        
        [DispId(203)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetRecVolume();
        
        [DispId(204)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetRecVolume([In()] int Value);
        
        /// <summary>
        /// vcPlayDest is an enum, so it crosses as its underlying integer value, and GetPlayVolume
        /// and SetPlayVolume take the same destination.
        /// </summary>
        [DispId(205)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetPlayVolume([In()] vcPlayDest PlayDest);
        
        [DispId(206)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetPlayVolume([In()] vcPlayDest PlayDest, [In()] int Value);

        /// <summary>
        /// SelectMixer takes an index and returns a bool, while GetMixerName, GetLineCount and the
        /// other line queries take no mixer argument. Any mixer choice is therefore held inside the
        /// native object between calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetMixerCount();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool SelectMixer([In()] int iMixer);

        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetMixerName();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetLineCount();

        /// <summary>
        /// ShortName picks between two forms of the line name. The same flag appears on
        /// GetLineConnectionName.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetLineName([In()] int iLine, [In()] bool ShortName);

        /// <summary>
        /// GetLineIndex returns an int line index chosen by the IsOut flag, of the same kind as the
        /// iLine parameter of the methods below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetLineIndex([In()] bool IsOut);

        /// <summary>
        /// Lines and connections are addressed by a pair of int indexes, iLine and iConn.
        /// GetLineConnectionCount reports how many connections one line has.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetLineConnectionCount([In()] int iLine);

        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetLineConnectionName([In()] int iLine, [In()] int iConn, [In()] bool ShortName);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetLineConnectionType([In()] int iLine, [In()] int iConn);

        /// <summary>
        /// GetLineConnectionType maps a line and connection to an int type. GetLineConnectionByType
        /// goes the other way, taking a line and a type and returning an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetLineConnectionByType([In()] int iLine, [In()] int iType);

        /// <summary>
        /// GetVolumeControlId and GetMuteControlId both take the same line and connection pair and
        /// return an int ID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVolumeControlId([In()] int iLine, [In()] int iConn);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVolume([In()] int iLine, [In()] int iConn);

        /// <summary>
        /// Unlike the void SetRecVolume and SetPlayVolume, SetVolume returns a bool from native
        /// code, so callers can check its outcome.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool SetVolume([In()] int iLine, [In()] int iConn, [In()] int Value);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetMuteControlId([In()] int iLine, [In()] int iConn);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool IsMutedConnection([In()] int iLine, [In()] int iConn);
        
        /// <summary>
        /// MuteConnection takes DoMute to set either state and returns a bool. IsMutedConnection
        /// reads the state back with the same indexes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool MuteConnection([In()] int iLine, [In()] int iConn, [In()] bool DoMute);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetRecSource();

        /// <summary>
        /// SetRecSource takes only a connection index, with no line index. EnsureNotMuted is passed
        /// as a separate flag alongside it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool SetRecSource([In()] int iConn, [In()] bool EnsureNotMuted);
    }

    /// <summary>
    /// The codec wrapper implements both IvcproProvider and IvcproConsumer, so it can sit between a
    /// provider such as the wave-input device and a further consumer.
    /// </summary>
    [ComImport()]
    [Guid("7916E1AF-11DC-45F0-9D8E-B973B495A62A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("VCProX.IvcproBaseEvents\0\0")]
    public class vcproWaveCodecDeviceXClass : IvcproWaveCodecDeviceX, vcproWaveCodecDeviceX, IvcproBaseEvents_Event, IvcproProvider, IvcproConsumer
    {
        public virtual extern event IvcproBaseEvents_OnDataAvailableEventHandler OnDataAvailable;
        
        /// <summary>
        /// GetData returns a VARIANT as object, so callers must cast or inspect its runtime type.
        /// SetData takes its value by reference as a VARIANT.
        /// </summary>
        [DispId(201)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetData();
        
        [DispId(202)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetData([In()] [MarshalAs(UnmanagedType.Struct)] ref object Value);
        
        [DispId(206)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Flush();
        
        /// <summary>
        /// GetVolume and SetVolume address a channel by int. Their volume values are ints of the
        /// same kind.
        /// </summary>
        [DispId(215)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVolume([In()] int Channel);
        
        /// <summary>
        /// Handle is a 32-bit int, so a value held in an IntPtr has to be narrowed first.
        /// IntPtr.ToInt32 throws OverflowException when a 64-bit value does not fit.
        /// </summary>
        [DispId(222)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool FormatChoose([In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] int Handle);
        
        /// <summary>
        /// FormatChooseStr returns a BSTR string, and FormatSetStr takes a string and returns a
        /// bool. Both work with the format as text rather than through FormatTag.
        /// </summary>
        [DispId(223)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FormatChooseStr([In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] int Handle);
        
        [DispId(224)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool FormatSetStr([In()] [MarshalAs(UnmanagedType.BStr)] string Format);
        
        [DispId(227)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetVolume([In()] int Channel, [In()] int Volume);
        
        [DispId(333)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string asConsumer();
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetInstanceId();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetInternalObject();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Read([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddConsumer([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RemoveConsumer([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern int IvcproConsumer.GetInstanceId();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern int IvcproConsumer.GetInternalObject();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Write([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider, [In()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddProvider([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RemoveProvider([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        /// <summary>
        /// All of these are extern properties read and written in the native object. DataSizeIn and
        /// DataSizeOut have only getters, so they cannot be assigned.
        /// </summary>
        [DispId(205)] public virtual extern bool CalcVolume { get; set; }
        [DispId(208)] public virtual extern string DumpInput { get; set; }
        [DispId(209)] public virtual extern string DumpOutput { get; set; }
        [DispId(210)] public virtual extern int FormatTag { get; set; }
        [DispId(211)] public virtual extern bool FormatTagImmunable { get; set; }
        [DispId(212)] public virtual extern bool InputIsPcm { get; set; }
        [DispId(213)] public virtual extern bool IsFormatProvider { get; set; }
        [DispId(216)] public virtual extern int OverNum { get; set; }
        /// <summary>
        /// PcmBitsPerSample, PcmNumChannels and PcmSamplesPerSec are separate int properties, each
        /// set by its own call into the native object.
        /// </summary>
        [DispId(217)] public virtual extern int PcmBitsPerSample { get; set; }
        [DispId(218)] public virtual extern int PcmNumChannels { get; set; }
        [DispId(219)] public virtual extern int PcmSamplesPerSec { get; set; }
        [DispId(220)] public virtual extern bool RealTime { get; set; }
        [DispId(203)] public virtual extern bool Active { get; set; }
        [DispId(207)] public virtual extern int DataSizeIn { get; }
        [DispId(214)] public virtual extern int DataSizeOut { get; }
        [DispId(221)] public virtual extern bool SyncEvents { get; set; }
        /// <summary>
        /// SilenceDetectionMode is an enum property and crosses as its underlying integer.
        /// </summary>
        [DispId(225)] public virtual extern unaSilenceDetectionMode SilenceDetectionMode { get; set; }
        [DispId(226)] public virtual extern bool EnableDataProcessing { get; set; }
        [DispId(204)] public virtual extern bool AutoActivate { get; set; }
    }

    /// <summary>
    /// The wave-input wrapper implements IvcproProvider but not IvcproConsumer. It declares no
    /// Write, AddProvider or RemoveProvider, so it can only act as a source that consumers are
    /// added to.
    /// </summary>
    [ComImport()]
    [Guid("4745E3C1-F3C1-4195-BAE6-7FA575082009")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("VCProX.IvcproBaseEvents\0\0")]
    public class vcproWaveInDeviceXClass : IvcproWaveInDeviceX, vcproWaveInDeviceX, IvcproBaseEvents_Event, IvcproProvider
    {
        /// <summary>
        /// Like the client and codec classes, it raises OnDataAvailable through the
        /// IvcproBaseEvents connection point.
        /// </summary>
        public virtual extern event IvcproBaseEvents_OnDataAvailableEventHandler OnDataAvailable;
        
        [DispId(201)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetData();
        
        [DispId(209)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Flush();
        
        [DispId(213)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVolume([In()] int Channel);
        
        /// <summary>
        /// GetDeviceCount returns an int count, and GetDeviceName takes an int DeviceId of the same
        /// kind as the DeviceId property below.
        /// </summary>
        [DispId(222)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetDeviceCount();
        
        [DispId(223)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetDeviceName([In()] int DeviceId);
        
        [DispId(224)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool FormatChoose([In()] [MarshalAs(UnmanagedType.BStr)] string Title, [In()] int Handle);

        /// <summary>
        /// GetMixerId takes a device ID and an IsInput flag and returns an int from native code.
        /// </summary>
        [DispId(225)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetMixerId([In()] int DeviceId, [In()] bool IsInput);
        /// <summary>
        /// DeviceId is declared among the methods, but it is an ordinary extern property. Its
        /// position in the class has no effect on dispatch, which goes by DispId 226.
        /// </summary>
        [DispId(226)] public virtual extern int DeviceId { get; set; }
        
        [DispId(206)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetVolume([In()] int Channel, [In()] int Volume);
        
        [DispId(333)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string asConsumer();
        
        /// <summary>
        /// With no explicit IvcproConsumer members, GetInstanceId and GetInternalObject here serve
        /// only the IvcproProvider and IvcproWaveInDeviceX contracts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetInstanceId();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetInternalObject();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Read([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer, [In()] [Out()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddConsumer([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RemoveConsumer([In()] [MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
    }
}
