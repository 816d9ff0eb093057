/*
 * Declares the managed side of a COM type library, and no logic runs in C#. Every method and
 * property is extern with InternalCall, so the runtime forwards each call to the native object.
 * The ComImport classes are instantiated from their Guid and dispatch each member through the
 * interface it implements. Several classes implement IvcproProvider, IvcproConsumer or both, which
 * take the partner as an interface pointer, while addConsumer2 and removeConsumer2 take a BStr and
 * asConsumer returns one. Events are raised through the source interfaces named in
 * ComSourceInterfaces. The enums cross COM as plain ints numbered from zero, so member order is
 * part of the binary contract.
 */
namespace VCProX
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport on an interface without an InterfaceType attribute makes it dual, so the
    /// declaration order below is the vtable order after the IDispatch slots; reordering, inserting
    /// or removing a member shifts every later slot and sends calls to the wrong native method.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1040), Guid("9E9B604D-8445-4BDB-8FBF-C5C8E8BB0026")]
    public interface IvcproWaveRiffX
    {
        /// <summary>
        /// GetData returns a VARIANT (UnmanagedType.Struct) unwrapped into object, so the caller
        /// must check the runtime type before casting; DispId 220 here pairs with 0xdd, which is
        /// 221, on SetData.
        /// </summary>
        [DispId(220), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        object GetData();
        /// <summary>
        /// The VARIANT is passed by reference but marked In only, so whatever the native side
        /// writes into it is not copied back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xdd)]
        void SetData([In, MarshalAs(UnmanagedType.Struct)] ref object Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd1)]
        void Flush();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd5)]
        int GetVolume([In] int Channel);
        /// <summary>
        /// By default a COM interop bool crosses as VARIANT_BOOL, so the native true value of -1
        /// arrives as true; the title string is sent as a BStr and the int is passed through
        /// unchanged.
        /// </summary>
        [DispId(0xe4), MethodImpl(MethodImplOptions.InternalCall)]
        bool FormatChoose([In, MarshalAs(UnmanagedType.BStr)] string Title, [In] int Handle);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe3)]
        void SetVolume([In] int Channel, [In] int Volume);
        /// <summary>
        /// DispIds 0x14d, 0x14e and 0x14f (333, 334 and 335) are reused with the same meanings on
        /// the classes below, so the string-based consumer calls resolve to the same dispatch ids
        /// across components.
        /// </summary>
        [DispId(0x14d), MethodImpl(MethodImplOptions.InternalCall)]
        void addConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x14e), MethodImpl(MethodImplOptions.InternalCall)]
        void removeConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// Returns a BStr, which the marshaler copies into a managed string and frees, so the
        /// caller owns only the managed copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x14f)][return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x150)]
        int getStatus();
        /// <summary>
        /// Both getters return raw ints with no enum attached, so their meaning comes only from the
        /// native side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x151)]
        int getFileType();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x152)]
        int getMpegFrameSize();
    }

    /// <summary>
    /// Marshaled as an int: unapt_TCP is 0 and unapt_UDP is 1, the values the native Proto property
    /// expects.
    /// </summary>
    [Guid("07B5A882-4588-4EE1-8028-C20509EB12C3")]
    public enum unaProtoType
    {
        unapt_TCP,
        unapt_UDP
    }

    /// <summary>
    /// Implicit values run from 0, so unafam_manual is 0 and unafam_powerOf2 is 1; adding a member
    /// anywhere but the end would renumber the rest.
    /// </summary>
    [Guid("216C7372-E790-4C9E-99BF-5A7C9A67DFB7")]
    public enum unaFreqAssignMode
    {
        unafam_manual,
        unafam_powerOf2
    }

    /// <summary>
    /// Six members numbered 0 to 5 in declaration order, so mgiWaveIn is 0 and mgiWaveOut is 5;
    /// native code sees only these numbers.
    /// </summary>
    [Guid("842BDB79-A791-4A62-83D5-3EB299033D7D")]
    public enum vcMediaGateInternal
    {
        mgiWaveIn,
        mgiCodecIn,
        mgiIpServer,
        mgiIpClient,
        mgiCodecOut,
        mgiWaveOut
    }

    /// <summary>
    /// Used as the ParamType argument of GetClientParam, which returns a BStr for every value, so
    /// even cpPort (2) comes back as a string rather than an int.
    /// </summary>
    [Guid("C5822DF2-D54B-4DE2-AF50-5E131FF482AA")]
    public enum vcClientParam
    {
        cpNone,
        cpIpAddress,
        cpPort
    }

    /// <summary>
    /// Values 0 to 3 in order, with unasdm_none at 0, the default of an uninitialized field of this
    /// type.
    /// </summary>
    [Guid("5E125120-4CE0-4B85-90BB-2F43CE63A110")]
    public enum unaSilenceDetectionMode
    {
        unasdm_none,
        unasdm_VC,
        unasdm_DSP,
        unasdm_3GPPVAD
    }

    /// <summary>
    /// Values 0 to 7; pdTotal is 0, so a default-initialized vcPlayDest means pdTotal rather than
    /// an absent value.
    /// </summary>
    [Guid("A5E959BF-804E-444C-BF60-C9A41374D14A")]
    public enum vcPlayDest
    {
        pdTotal,
        pdMicrophone,
        pdCDAudio,
        pdLineIn,
        pdAux,
        pdPhoneLine,
        pdWave,
        pdWaveTable
    }

    /// <summary>
    /// Coclass binding: creating it activates the COM object with this Guid, and the listed event
    /// interface wires OnDataAvailable through a connection point; the string ends in two nulls
    /// because the list is a double-null-terminated sequence.
    /// </summary>
    [ComImport, ClassInterface((short) 0), ComSourceInterfaces("VCProX.IvcproBaseEvents\0\0"), Guid("28F18E01-DAB6-4CBE-A28D-805EEF71EF49"), TypeLibType((short) 0x26)]
    public class vcproAECXClass : IvcproAECX, vcproAECX, IvcproBaseEvents_Event, IvcproProvider, IvcproConsumer
    {
        /// <summary>
        /// Adding or removing a handler subscribes to the native connection point, so the handler
        /// runs when the COM object fires the event, not when managed code calls anything.
        /// </summary>
        public virtual extern event IvcproBaseEvents_OnDataAvailableEventHandler OnDataAvailable;
        /// <summary>
        /// This class numbers GetData and SetData 0xc9 and 0xca, which are 201 and 202, unlike
        /// IvcproWaveRiffX, so DispIds are per interface and cannot be copied between components.
        /// </summary>
        [DispId(0xc9), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetData();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xca)]
        public virtual extern void SetData([In, MarshalAs(UnmanagedType.Struct)] ref object Value);
        [DispId(0xd7), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Flush();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd8)]
        public virtual extern int GetVolume([In] int Channel);
        [DispId(0x14d), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void addConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x14e), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void removeConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// DispId 335 is the decimal form of the 0x14f used for asConsumer elsewhere in this file.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(335)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string asConsumer();
        /// <summary>
        /// IvcproProvider and IvcproConsumer both declare GetInstanceId and GetInternalObject, so
        /// these public methods bind to one interface and the explicit ones below bind to the
        /// other, each to its own vtable slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInstanceId();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInternalObject();
        /// <summary>
        /// Data is In and Out, so a VARIANT the native Read fills in is copied back into the
        /// caller's object, whereas Write below passes its VARIANT in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Read([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddConsumer([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveConsumer([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
        /// <summary>
        /// Explicit implementations are reachable only through an IvcproConsumer reference; calling
        /// GetInstanceId on the class itself goes to the public IvcproProvider-side method above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int IvcproConsumer.GetInstanceId();
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int IvcproConsumer.GetInternalObject();
        /// <summary>
        /// The provider is passed as an interface pointer, so it must be a COM-visible
        /// IvcproProvider, such as another class in this file.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Write([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider, [In, MarshalAs(UnmanagedType.Struct)] ref object Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddProvider([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveProvider([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        /// <summary>
        /// Properties carry only a DispId and are extern, so getting or setting one is a dispatch
        /// call into the native object with no managed backing field.
        /// </summary>
        [DispId(206)] public virtual extern string DumpInput { get; set; }
        [DispId(207)] public virtual extern string DumpOutput { get; set; }
        [DispId(208)] public virtual extern bool IsFormatProvider { get; set; }
        /// <summary>
        /// Get-only in this binding; DataSizeIn, DataSizeOut, DSRes, AECStatus, AECMode and
        /// StatusStr cannot be assigned from managed code.
        /// </summary>
        [DispId(209)] public virtual extern int DataSizeIn { get; }
        [DispId(210)] public virtual extern int DataSizeOut { get; }
        [DispId(211)] public virtual extern int OverNum { get; set; }
        [DispId(212)] public virtual extern int PcmBitsPerSample { get; set; }
        [DispId(213)] public virtual extern int PcmNumChannels { get; set; }
        [DispId(214)] public virtual extern int PcmSamplesPerSec { get; set; }
        [DispId(217)] public virtual extern bool SyncEvents { get; set; }
        [DispId(218)] public virtual extern int DSRes { get; }
        [DispId(219)] public virtual extern int AECStatus { get; }
        [DispId(220)] public virtual extern int AECMode { get; }
        [DispId(221)] public virtual extern string StatusStr { get; }
        [DispId(203)] public virtual extern bool Active { get; set; }
        [DispId(204)] public virtual extern bool AutoActivate { get; set; }
        [DispId(205)] public virtual extern bool CalcVolume { get; set; }
    }

    /// <summary>
    /// Four values 0 to 3, with unasbo_DontCare at 0.
    /// </summary>
    [Guid("D5684625-308B-48F4-B3EB-EE1569E7BCAD")]
    public enum unaStreamByteOrder
    {
        unasbo_DontCare,
        unasbo_Swap,
        unasbo_AutoDetectOnce,
        unasbo_AutoDetectCont
    }

    /// <summary>
    /// The members share the unapt_ prefix with unaProtoType but belong to a different enum type,
    /// so unapt_VC and unapt_TCP are both 0 yet are not interchangeable without a cast.
    /// </summary>
    [Guid("0644A5A4-6FBE-49A6-A13D-E2A48C84088C")]
    public enum unaStreamingMode
    {
        unapt_VC,
        unapt_RAW
    }

    /// <summary>
    /// Coclass for the conference server; its four events come from a separate source interface,
    /// listed double-null-terminated like the others.
    /// </summary>
    [ComSourceInterfaces("VCProX.IvcproConferenceServerEvents\0\0"), ComImport, Guid("F5F20B13-717C-4536-822F-260CAE8385E6"), TypeLibType((short) 0x26), ClassInterface((short) 0)]
    public class vcproConferenceServerXClass : IvcproConferenceServerX, vcproConferenceServerX, IvcproConferenceServerEvents_Event
    {
        public virtual extern event IvcproConferenceServerEvents_OnReceiveTextEventHandler OnReceiveText;
        public virtual extern event IvcproConferenceServerEvents_OnClientConnectEventHandler OnClientConnect;
        public virtual extern event IvcproConferenceServerEvents_OnClientDisconnectEventHandler OnClientDisconnect;
        public virtual extern event IvcproConferenceServerEvents_OnAcceptClientEventHandler OnAcceptClient;
        /// <summary>
        /// Takes a connection id rather than a list position; GetClientConnId converts a position
        /// into the id that DisconnectClient, GetClientParam and SendText accept.
        /// </summary>
        [DispId(0xce), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void DisconnectClient([In] int ConnId);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd0)]
        public virtual extern int GetClientConnId([In] int ClientIndex);
        /// <summary>
        /// ParamType crosses as the int value of vcClientParam, so cpIpAddress goes as 1 and cpPort
        /// as 2.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd1)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetClientParam([In] int ConnId, [In] vcClientParam ParamType);
        [DispId(210), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SendText([In] int ConnId, [In, MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// Both the room name and the password are marshaled as BStr, so each managed string is
        /// copied into a newly allocated native string for the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(220)]
        public virtual extern void AddRoom([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Password);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xdd)]
        public virtual extern void DeleteRoom([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [DispId(0xde), MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetRoomName([In] int RoomIndex);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xdf)]
        public virtual extern int GetRoomClientCount([In] int RoomIndex);
        /// <summary>
        /// Typed as the unaProtoType enum, so the native int comes back as that enum even when it
        /// matches no declared member.
        /// </summary>
        [DispId(203)] public virtual extern unaProtoType Proto { get; set; }
        [DispId(204)] public virtual extern int ClientCount { get; }
        [DispId(205)] public virtual extern bool SyncEvents { get; set; }
        [DispId(207)] public virtual extern int MaxClients { get; }
        [DispId(211)] public virtual extern int PcmBitsPerSample { get; set; }
        [DispId(212)] public virtual extern int PcmNumChannels { get; set; }
        [DispId(213)] public virtual extern int PcmSamplesPerSec { get; set; }
        [DispId(214)] public virtual extern int FormatTag { get; set; }
        [DispId(215)] public virtual extern int BytesReceived { get; }
        [DispId(216)] public virtual extern int BytesSent { get; }
        /// <summary>
        /// BindTo and Port are strings, so numeric ports are passed as text.
        /// </summary>
        [DispId(217)] public virtual extern string BindTo { get; set; }
        [DispId(218)] public virtual extern int RoomCount { get; }
        [DispId(219)] public virtual extern bool RemoveEmptyRooms { get; set; }
        [DispId(201)] public virtual extern bool Active { get; set; }
        [DispId(202)] public virtual extern string Port { get; set; }
    }

    /// <summary>
    /// Coclass that implements both IvcproConsumer and IvcproProvider, so it can receive data
    /// through Write and hand it on through Read.
    /// </summary>
    [ComSourceInterfaces("VCProX.IvcproBaseEvents\0\0"), TypeLibType((short) 0x26), Guid("EE356AF0-6920-4A6D-B11F-08A82EFBFD54"), ClassInterface((short) 0), ComImport]
    public class vcproEqualizerXClass : IvcproEqualizerX, vcproEqualizerX, IvcproBaseEvents_Event, IvcproConsumer, IvcproProvider
    {
        public virtual extern event IvcproBaseEvents_OnDataAvailableEventHandler OnDataAvailable;
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd3)][return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetData();
        [DispId(0xd4), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetData([In, MarshalAs(UnmanagedType.Struct)] ref object Value);
        /// <summary>
        /// Gains and frequencies cross as 32-bit floats, indexed by an int; the valid index range
        /// is set by the native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd8)]
        public virtual extern float GetGain([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd9)]
        public virtual extern void SetGain([In] int Index, [In] float Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0xdb)]
        public virtual extern float GetFrequency([In] int Index);
        [DispId(220), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFrequency([In] int Index, [In] float Value);
        [DispId(0xdd), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Flush();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x14d)]
        public virtual extern void addConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x14e)]
        public virtual extern void removeConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x14f)][return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string asConsumer();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInstanceId();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInternalObject();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Write([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider, [In, MarshalAs(UnmanagedType.Struct)] ref object Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddProvider([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveProvider([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        /// <summary>
        /// Here the roles are reversed from vcproAECXClass: the public GetInstanceId serves
        /// IvcproConsumer and these explicit forms serve IvcproProvider.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int IvcproProvider.GetInstanceId();
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int IvcproProvider.GetInternalObject();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Read([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddConsumer([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveConsumer([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
    }

    /// <summary>
    /// Values 0 to 5 in order, with rsCurrent at 0.
    /// </summary>
    [Guid("8216E0BD-975A-455C-AB29-B25187A94529")]
    public enum vcRecSource
    {
        rsCurrent,
        rsMicrophone,
        rsCDAudio,
        rsLineIn,
        rsAux,
        rsPhoneLine
    }

    /// <summary>
    /// Implements only IvcproConsumer, so it accepts a provider and data but has no Read or
    /// AddConsumer, and declares no events.
    /// </summary>
    [ComImport, ClassInterface((short) 0), Guid("06DA0807-31AC-4FD9-BB01-A6E6F765E70B"), TypeLibType((short) 0x26)]
    public class vcproDisplayBandsXClass : IvcproDisplayBandsX, vcproDisplayBandsX, IvcproConsumer
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInstanceId();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInternalObject();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Write([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider, [In, MarshalAs(UnmanagedType.Struct)] ref object Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddProvider([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveProvider([In, MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        [DispId(205)] public virtual extern int BandWidth { get; set; }
        [DispId(206)] public virtual extern int Steps { get; set; }
        /// <summary>
        /// Colors are unsigned 32-bit values passed through unchanged; their channel layout is
        /// defined by the native side.
        /// </summary>
        [DispId(207)] public virtual extern uint BandColorLow { get; set; }
        [DispId(208)] public virtual extern uint BandColorMed { get; set; }
        [DispId(209)] public virtual extern uint BandColorTop { get; set; }
        [DispId(210)] public virtual extern uint Color { get; set; }
        [DispId(201)] public virtual extern bool Active { get; set; }
        [DispId(202)] public virtual extern int Interval { get; set; }
        [DispId(203)] public virtual extern int Channel { get; set; }
        [DispId(204)] public virtual extern int BandGap { get; set; }
    }

    /// <summary>
    /// Implements only IvcproProvider, so other components attach to it as consumers; it cannot be
    /// given a provider.
    /// </summary>
    [ComSourceInterfaces("VCProX.IvcproBaseEvents\0\0"), ComImport, Guid("278A4490-CB3F-4CC1-B0BB-19A80BD6AEF7"), ClassInterface((short) 0), TypeLibType((short) 0x26)]
    public class vcproIPReceiverXClass : IvcproIPReceiverX, vcproIPReceiverX, IvcproBaseEvents_Event, IvcproProvider
    {
        public virtual extern event IvcproBaseEvents_OnDataAvailableEventHandler OnDataAvailable;
        [DispId(0x14d), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void addConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x14e), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void removeConsumer2([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [return: MarshalAs(UnmanagedType.BStr)][DispId(0x14f), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string asConsumer();
        /// <summary>
        /// All six values are out parameters written by the native call, and media is a BStr copied
        /// into a managed string, so the caller needs no prior initialization.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x150)]
        public virtual extern void getStreamInfo(out int dynType, out int encoding, [MarshalAs(UnmanagedType.BStr)] out string media, out int pcm_sps, out int pcm_nch, out int pcm_bits);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInstanceId();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetInternalObject();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Read([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddConsumer([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveConsumer([In, MarshalAs(UnmanagedType.Interface)] IvcproConsumer Consumer);
        /// <summary>
        /// SDP, URI and Description are strings, as are bind2port and bind2ip, so ports and
        /// addresses are set as text.
        /// </summary>
        [DispId(207)] public virtual extern string SDP { get; set; }
        [DispId(208)] public virtual extern string bind2port { get; set; }
        [DispId(209)] public virtual extern string bind2ip { get; set; }
        [DispId(203)] public virtual extern bool Active { get; set; }
        [DispId(204)] public virtual extern string URI { get; set; }
        [DispId(205)] public virtual extern bool IsFormatProvider { get; set; }
        [DispId(206)] public virtual extern string Description { get; set; }
    }
}
