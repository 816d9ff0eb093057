/*
 * Declares managed views of COM components whose members carry PCM format settings, gain and
 * frequency bands, network ports, rooms and client connections, plus the callback interfaces those
 * components raise and delegate types that mirror each callback. Components pass data as VARIANTs
 * through GetData/SetData and are linked to each other by strings through addConsumer2,
 * removeConsumer2 and asConsumer. For the WaveRiff callbacks, an event provider turns .NET event
 * subscriptions into COM connection-point subscriptions. It obtains the connection point on the
 * first subscription and releases it when the last subscription is removed. Warning 1591 is turned
 * off because these public declarations carry no XML documentation.
 */
#pragma warning disable 1591

namespace VCProX
{
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    using System;
    
    /// <summary>
    /// The component invokes its callbacks by dispatch ID, so the DispId values here must match the
    /// IDs it fires; renaming a member does not affect delivery.
    /// </summary>
    [ComImport()]
    [Guid("7467CE6B-9A07-4194-B944-5F305F34F1F5")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    public interface IvcproBaseEvents
    {
        [PreserveSig]
        [DispId(201)]
        void OnDataAvailable();
    }
    
    /// <summary>
    /// The delegate has no arguments, mirroring OnDataAvailable, so a handler learns only that data
    /// is ready and not what the data is.
    /// </summary>
    [ComVisible(false)]
    public delegate void IvcproBaseEvents_OnDataAvailableEventHandler();

    /// <summary>
    /// No InterfaceType is given, so the runtime treats this ComImport interface as dual. The
    /// declared member order therefore fixes the vtable slots, and reordering or inserting members
    /// would make calls land in the wrong slot.
    /// </summary>
    [ComImport()]
    [TypeLibType((short)4160)]
    [Guid("2AA525FD-F9FD-4570-947C-9ED0FD58B95C")]
    public interface IvcproBase
    {
        [DispId(201)]
        int GetInstanceId();
        
        [DispId(202)]
        int GetInternalObject();
    }

    [ComImport()]
    [Guid("A4F7EA27-6520-4933-A035-167675AD0890")]
    [TypeLibType((short)4160)]
    public interface IvcproIpClientX
    {
        /// <summary>
        /// UnmanagedType.Struct marshals the return as a VARIANT, so the managed caller receives
        /// whatever boxed value or array the component puts in it.
        /// </summary>
        [DispId(209)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetData();
        
        /// <summary>
        /// The value is passed by reference as a VARIANT; the component may read it and may also
        /// write back into it.
        /// </summary>
        [DispId(210)]
        void SetData([In()] [MarshalAs(UnmanagedType.Struct)] ref object Value);
        
        [DispId(214)]
        void SendText([In()] [MarshalAs(UnmanagedType.BStr)] string Text);
        
        /// <summary>
        /// Links this component to another one named by a string. removeConsumer2 undoes the link,
        /// and asConsumer returns the string that another component would pass here.
        /// </summary>
        [DispId(333)]
        void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
        /// <summary>
        /// The properties follow the methods and are not in DispId order, for example Host is 201
        /// and Port is 202 but both come late. Keep this declaration order, because it sets the
        /// vtable layout.
        /// </summary>
        [DispId(205)] bool AutoActivate { get; set; }
        [DispId(206)] string DumpInput { get; set; }
        [DispId(207)] string DumpOutput { get; set; }
        [DispId(208)] bool IsFormatProvider { get; set; }
        [DispId(201)] string Host { get; set; }
        [DispId(211)] int DataSizeIn { get; }
        [DispId(212)] int DataSizeOut { get; }
        [DispId(213)] bool SyncEvents { get; set; }
        [DispId(215)] int BytesReceived { get; }
        [DispId(216)] int BytesSent { get; }
        [DispId(217)] string BindTo { get; set; }
        [DispId(218)] unaStreamingMode StreamingMode { get; set; }
        [DispId(219)] unaStreamByteOrder StreamByteOrderInput { get; set; }
        [DispId(220)] unaStreamByteOrder StreamByteOrderOutput { get; set; }
        [DispId(221)] string RoomName { get; set; }
        [DispId(222)] string RoomPassword { get; set; }
        [DispId(223)] bool EnableDataProcessing { get; set; }
        [DispId(224)] int PingInterval { get; set; }
        [DispId(202)] string Port { get; set; }
        [DispId(203)] unaProtoType Proto { get; set; }
        [DispId(204)] bool Active { get; set; }
    }

    /// <summary>
    /// The component calls this source interface when data arrives, when text arrives, and when it
    /// connects or disconnects.
    /// </summary>
    [ComImport()]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [Guid("A34F8190-C6E3-4017-A094-AF7ABDB00A71")]
    public interface IvcproIpClientEvents
    {
        [DispId(201)]
        void OnDataAvailable();
        
        /// <summary>
        /// ConnId identifies the connection the text came from, so a handler can reply to the same
        /// peer.
        /// </summary>
        [DispId(202)]
        void OnReceiveText([In()] int ConnId, [In()] [MarshalAs(UnmanagedType.BStr)] string Text);
        
        [DispId(203)]
        void OnConnect();
        
        [DispId(204)]
        void OnDisconnect();
    }
    
    /// <summary>
    /// These four delegates match the callback signatures one for one, including the BStr
    /// marshalling of Text.
    /// </summary>
    [ComVisible(false)]
    public delegate void IvcproIpClientEvents_OnReceiveTextEventHandler([In()] int ConnId, [In()] [MarshalAs(UnmanagedType.BStr)] string Text);
    
    [ComVisible(false)]
    public delegate void IvcproIpClientEvents_OnDataAvailableEventHandler();

    [ComVisible(false)]
    public delegate void IvcproIpClientEvents_OnDisconnectEventHandler();

    [ComVisible(false)]
    public delegate void IvcproIpClientEvents_OnConnectEventHandler();

    [ComImport()]
    [Guid("4F723D4D-8A60-4873-90E7-E837BBE017E3")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    public interface IvcproConferenceServerEvents
    {
        /// <summary>
        /// ConnId values here are the same IDs that DisconnectClient, SendText and GetClientParam
        /// on the server interface accept.
        /// </summary>
        [DispId(201)]
        void OnReceiveText([In()] int ConnId, [In()] [MarshalAs(UnmanagedType.BStr)] string Text);
        
        [DispId(202)]
        void OnClientConnect([In()] int ConnId);
        
        [DispId(203)]
        void OnClientDisconnect([In()] int ConnId);
        
        /// <summary>
        /// Accept is passed in and out by reference, so whatever value the handler leaves in it is
        /// returned to the server for this connection.
        /// </summary>
        [DispId(204)]
        void OnAcceptClient([In()] int ConnId, [In()] [Out()] ref bool Accept);
    }
    
    [ComVisible(false)]
    public delegate void IvcproConferenceServerEvents_OnReceiveTextEventHandler([In()] int ConnId, [In()] [MarshalAs(UnmanagedType.BStr)] string Text);
    
    [ComVisible(false)]
    public delegate void IvcproConferenceServerEvents_OnClientConnectEventHandler([In()] int ConnId);
    
    [ComVisible(false)]
    public delegate void IvcproConferenceServerEvents_OnClientDisconnectEventHandler([In()] int ConnId);
    
    /// <summary>
    /// The ref bool keeps the in/out contract of OnAcceptClient, so an assignment in a managed
    /// handler reaches the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void IvcproConferenceServerEvents_OnAcceptClientEventHandler([In()] int ConnId, [In()] [Out()] ref bool Accept);

    /// <summary>
    /// Per-client members take a ConnId, not a position. To visit every client, read ClientCount,
    /// map each index through GetClientConnId, and then use the ID that comes back.
    /// </summary>
    [ComImport()]
    [Guid("90DC2716-3B29-414F-9EFE-C24B9E613408")]
    [TypeLibType((short)4160)]
    public interface IvcproConferenceServerX
    {
        [DispId(206)]
        void DisconnectClient([In()] int ConnId);
        
        [DispId(208)]
        int GetClientConnId([In()] int ClientIndex);
        
        [DispId(209)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetClientParam([In()] int ConnId, [In()] vcClientParam ParamType);
        
        [DispId(210)]
        void SendText([In()] int ConnId, [In()] [MarshalAs(UnmanagedType.BStr)] string Text);
        
        [DispId(220)]
        void AddRoom([In()] [MarshalAs(UnmanagedType.BStr)] string Name, [In()] [MarshalAs(UnmanagedType.BStr)] string Password);
        
        [DispId(221)]
        void DeleteRoom([In()] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Rooms are reached by index, bounded by RoomCount. AddRoom and DeleteRoom identify a room
        /// by its name instead.
        /// </summary>
        [DispId(222)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetRoomName([In()] int RoomIndex);
        
        [DispId(223)]
        int GetRoomClientCount([In()] int RoomIndex);
        /// <summary>
        /// Proto has DispId 203 but comes after the methods and before Active (201) and Port (202).
        /// Declaration order, not DispId, fixes the vtable slot.
        /// </summary>
        [DispId(203)] unaProtoType Proto { get; set; }
        [DispId(204)] int ClientCount { get; }
        [DispId(205)] bool SyncEvents { get; set; }
        [DispId(207)] int MaxClients { get; }
        [DispId(211)] int PcmBitsPerSample { get; set; }
        [DispId(212)] int PcmNumChannels { get; set; }
        [DispId(213)] int PcmSamplesPerSec { get; set; }
        [DispId(214)] int FormatTag { get; set; }
        [DispId(215)] int BytesReceived { get; }
        [DispId(216)] int BytesSent { get; }
        [DispId(217)] string BindTo { get; set; }
        [DispId(218)] int RoomCount { get; }
        [DispId(219)] bool RemoveEmptyRooms { get; set; }
        [DispId(201)] bool Active { get; set; }
        [DispId(202)] string Port { get; set; }
    }

    [ComImport()]
    [TypeLibType((short)4160)]
    [Guid("0D74E2AE-49F5-4FAA-932E-AB733A6B9C39")]
    public interface IvcproAECX
    {
        /// <summary>
        /// Flush and GetVolume(Channel) sit between the data methods and the consumer-link methods,
        /// and the vtable keeps this order.
        /// </summary>
        [DispId(201)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetData();
        
        [DispId(202)]
        void SetData([In()] [MarshalAs(UnmanagedType.Struct)] ref object Value);
        
        [DispId(215)]
        void Flush();
        
        [DispId(216)]
        int GetVolume([In()] int Channel);
        
        [DispId(333)]
        void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
        /// <summary>
        /// The last four properties are read-only status values reported by the component. Setting
        /// them is not possible through this interface.
        /// </summary>
        [DispId(206)] string DumpInput { get; set; }
        [DispId(207)] string DumpOutput { get; set; }
        [DispId(208)] bool IsFormatProvider { get; set; }
        [DispId(209)] int DataSizeIn { get; }
        [DispId(210)] int DataSizeOut { get; }
        [DispId(211)] int OverNum { get; set; }
        [DispId(212)] int PcmBitsPerSample { get; set; }
        [DispId(213)] int PcmNumChannels { get; set; }
        [DispId(214)] int PcmSamplesPerSec { get; set; }
        [DispId(217)] bool SyncEvents { get; set; }
        [DispId(218)] int DSRes { get; }
        [DispId(219)] int AECStatus { get; }
        [DispId(220)] int AECMode { get; }
        [DispId(221)] string StatusStr { get; }
        [DispId(203)] bool Active { get; set; }
        [DispId(204)] bool AutoActivate { get; set; }
        [DispId(205)] bool CalcVolume { get; set; }
    }

    /// <summary>
    /// COM interop does not pass inherited members into a derived ComImport interface's vtable.
    /// GetInstanceId and GetInternalObject are therefore declared again with new, so they take the
    /// first slots here as they do in the base.
    /// </summary>
    [ComImport()]
    [TypeLibType((short)4160)]
    [Guid("8952A24B-04D2-4BAE-A2E2-5372AB8177E5")]
    public interface IvcproConsumer : IvcproBase
    {
        [DispId(201)]
        new int GetInstanceId();
        
        [DispId(202)]
        new int GetInternalObject();
        
        /// <summary>
        /// Write receives a data VARIANT by reference, together with the provider it came from.
        /// AddProvider and RemoveProvider register and unregister such providers.
        /// </summary>
        [DispId(301)]
        void Write([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider, [In()] [MarshalAs(UnmanagedType.Struct)] ref object Data);
        
        [DispId(302)]
        void AddProvider([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
        
        [DispId(303)]
        void RemoveProvider([In()] [MarshalAs(UnmanagedType.Interface)] IvcproProvider Provider);
    }

    [ComImport()]
    [Guid("D5997426-7C66-4A5D-8314-ABB9F6C3D61D")]
    [TypeLibType((short)4160)]
    public interface IvcproEqualizerX
    {
        [DispId(211)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetData();
        
        [DispId(212)]
        void SetData([In()] [MarshalAs(UnmanagedType.Struct)] ref object Value);
        
        /// <summary>
        /// Gain and frequency are read and written per band through an int Index, each as a float.
        /// </summary>
        [DispId(216)]
        float GetGain([In()] int Index);
        
        [DispId(217)]
        void SetGain([In()] int Index, [In()] float Value);
        
        [DispId(219)]
        float GetFrequency([In()] int Index);
        
        [DispId(220)]
        void SetFrequency([In()] int Index, [In()] float Value);
        
        [DispId(221)]
        void Flush();
        
        [DispId(333)]
        void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
    }

    [ComImport()]
    [Guid("ABC55889-0F46-4D94-9E9D-FAFA36784FA5")]
    [TypeLibType((short)4160)]
    public interface IvcproIPReceiverX
    {
        [DispId(333)]
        void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
        
        /// <summary>
        /// Every stream detail comes back through an out parameter: payload type, encoding, media
        /// string and PCM rate, channels and bits.
        /// </summary>
        [DispId(336)]
        void getStreamInfo(out int dynType, out int encoding, [MarshalAs(UnmanagedType.BStr)] out string media, out int pcm_sps, out int pcm_nch, out int pcm_bits);
        [DispId(207)] string SDP { get; set; }
        [DispId(208)] string bind2port { get; set; }
        [DispId(209)] string bind2ip { get; set; }
        [DispId(203)] bool Active { get; set; }
        [DispId(204)] string URI { get; set; }
        [DispId(205)] bool IsFormatProvider { get; set; }
        [DispId(206)] string Description { get; set; }
    }

    [ComImport()]
    [Guid("BD102009-C616-48E4-A216-7674B85EA186")]
    [TypeLibType((short)4160)]
    public interface IvcproIPTransmitterX
    {
        [DispId(335)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
        
        [DispId(336)]
        void getStreamInfo(out int dynType, out int encoding, [MarshalAs(UnmanagedType.BStr)] out string media, out int pcm_sps, out int pcm_nch, out int pcm_bits);
        
        /// <summary>
        /// This interface declares no addConsumer2 or removeConsumer2, so its vtable starts at
        /// asConsumer.
        /// </summary>
        [DispId(337)]
        void setFrameSize([In()] int frameSize);
        [DispId(203)] bool Active { get; set; }
        [DispId(204)] string URI { get; set; }
        [DispId(205)] bool IsFormatProvider { get; set; }
        [DispId(206)] string Description { get; set; }
        [DispId(207)] string SDP { get; set; }
        [DispId(208)] string bind2port { get; set; }
        [DispId(209)] string bind2ip { get; set; }
        [DispId(210)] bool DoEncode { get; set; }
    }

    [ComImport()]
    [Guid("85D31F21-26A0-4483-BACA-D48340FD68AB")]
    [TypeLibType((short)4160)]
    public interface IvcproIpBroadcastClientX
    {
        [DispId(206)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetData();
        
        [DispId(333)]
        void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
        /// <summary>
        /// These properties have no DispId attribute, so early-bound calls through this interface
        /// depend only on their slot position after the methods.
        /// </summary>
        int DataSizeIn { get; }
        int DataSizeOut { get; }
        bool EnableDataProcessing { get; set; }
        bool IsFormatProvider { get; set; }
        string DumpInput { get; set; }
        string DumpOutput { get; set; }
        bool SyncEvents { get; set; }
        string Port { get; set; }
        bool Active { get; set; }
        bool AutoActivate { get; set; }
        string BindTo { get; set; }
    }

    [ComImport()]
    [Guid("5197CF1C-D09D-42E6-9CF7-582A05ED9F65")]
    [TypeLibType((short)4160)]
    public interface IvcproIpBroadcastServerX
    {
        /// <summary>
        /// Data goes into this component only: it has SetData and no GetData.
        /// </summary>
        [DispId(206)]
        void SetData([In()] [MarshalAs(UnmanagedType.Struct)] ref object Value);
        
        [DispId(333)]
        void addConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(334)]
        void removeConsumer2([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [DispId(335)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string asConsumer();
    }

    /// <summary>
    /// The callbacks are data ready and stream done. IvcproWaveRiffEvents_Event and its provider
    /// below let .NET code subscribe to them as ordinary events.
    /// </summary>
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    [Guid("29AD3A71-2FCF-4880-942D-B10D3423DB4A")]
    [ComVisible(false)]
    [ComImport()]
    public interface IvcproWaveRiffEvents
    {
        [DispId(201)]
        void OnDataAvailable();
        
        [DispId(202)]
        void OnStreamIsDone();
    }

    [ComVisible(false)]
    public delegate void IvcproWaveRiffEvents_OnStreamIsDoneEventHandler();

    [ComVisible(false)]
    public delegate void IvcproWaveRiffEvents_OnDataAvailableEventHandler();

    /// <summary>
    /// ComEventInterface pairs this event interface with the source interface and the provider
    /// class that implements its add and remove accessors.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType(2)]
    [Guid("057CE8BE-8435-4F73-A427-CD1E69769D4E")]
    [ComEventInterface(typeof(IvcproWaveRiffEvents), typeof(IvcproWaveRiffEvents_EventProvider))]
    public interface IvcproWaveRiffEvents_Event
    {
        [DispId(201)]
        event IvcproWaveRiffEvents_OnDataAvailableEventHandler OnDataAvailable;
        
        [DispId(202)]
        event IvcproWaveRiffEvents_OnStreamIsDoneEventHandler OnStreamIsDone;
    }

    internal sealed partial class IvcproWaveRiffEvents_EventProvider : IvcproWaveRiffEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor. Every call to Init asks this container for the connection
        /// point again.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds the sink helpers for both events in a single list. It is null before the first
        /// subscription and again after the last one is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// When this is null, no connection is active, and the add accessors use that to decide
        /// whether to call Init.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// The argument is cast at construction, so an object that is not a connection-point
        /// container fails here and not at subscription time.
        /// </summary>
        public IvcproWaveRiffEvents_EventProvider(object connectionPointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Called only under the lock from an add accessor. It replaces both the connection point
        /// and the sink list, so it must not run while sinks are still advised.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            // Builds the interface ID from raw bytes and passes it to FindConnectionPoint to pick
            // the matching outgoing interface.
            Guid eventsGuid = new Guid(new byte[] { 113, 58, 173, 41, 207, 47, 128, 72, 148, 45, 177, 13, 52, 35, 219, 74 });
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }

        public event IvcproWaveRiffEvents_OnDataAvailableEventHandler OnDataAvailable
        {
            add
            {
                // The lock makes the lazy Init, the Advise and the list insert one step against
                // concurrent adds and removes.
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    // Each subscription gets its own sink and its own Advise cookie, so adding the
                    // same handler twice creates two independent connections.
                    IvcproWaveRiffEvents_SinkHelper sinkHelper = new IvcproWaveRiffEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    // The cookie is stored on the sink because Unadvise needs it later to end
                    // exactly this connection.
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnDataAvailableDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    // If there was no subscription, or the last one was already removed, there is
                    // nothing to remove and the call does nothing.
                    if (m_aEventSinkHelpers == null)
                    {
                        return;
                    }
                    // count is the size before removal. It is only used to bound the loop and for
                    // the last-sink check, and the loop stops after the first removal.
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IvcproWaveRiffEvents_SinkHelper sinkHelper = (IvcproWaveRiffEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // The null check skips sinks created for OnStreamIsDone, which share this
                        // list but leave this delegate unset.
                        if (sinkHelper.m_OnDataAvailableDelegate != null && sinkHelper.m_OnDataAvailableDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // Example: one handler on each event gives count 2. Removing the data
                            // handler leaves the connection point in place. The later
                            // OnStreamIsDone removal sees count 1, releases the point and clears
                            // the list, so the next add runs Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Only the first matching sink is removed, so a handler added twice
                            // must be removed twice.
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Works like OnDataAvailable but fills the stream-done delegate. Its sinks go into the
        /// same list and use the same connection point.
        /// </summary>
        public event IvcproWaveRiffEvents_OnStreamIsDoneEventHandler OnStreamIsDone
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    IvcproWaveRiffEvents_SinkHelper sinkHelper = new IvcproWaveRiffEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // Only this delegate is set on the sink, and that is how the remove accessors
                    // tell the two events apart.
                    sinkHelper.m_OnStreamIsDoneDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (m_aEventSinkHelpers == null)
                    {
                        return;
                    }
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        IvcproWaveRiffEvents_SinkHelper sinkHelper = (IvcproWaveRiffEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // The null check skips sinks that belong to OnDataAvailable.
                        if (sinkHelper.m_OnStreamIsDoneDelegate != null && sinkHelper.m_OnStreamIsDoneDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count <= 1)
                            {
                                // count includes sinks of both events, so the connection point is
                                // released only when this removal empties the shared list.
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Dispose runs the finalization path itself and then suppresses the finalizer, so that
        /// cleanup does not run a second time for this object.
        /// </summary>
        public void Dispose()
        {
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
