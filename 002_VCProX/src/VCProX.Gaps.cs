// What the VCProX interop slices name but do not declare: the coclass interfaces, the *_Event
// interfaces, the interfaces of the controls declared nowhere else, the IpClient sink helper and
// the providers' Finalize (the cleanup their Dispose calls).
namespace VCProX
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Each ComImport interface with CoClass lets C# code write new vcproAECX() and get an instance
    /// of the named class. The object's events come through the *_Event interface it inherits;
    /// DisplayBands and VolumeControl inherit none, so they expose no events.
    /// </summary>
    [ComImport, Guid("0D74E2AE-49F5-4FAA-932E-AB733A6B9C39"), CoClass(typeof(vcproAECXClass))]
    public interface vcproAECX : IvcproAECX, IvcproBaseEvents_Event { }
    [ComImport, Guid("90DC2716-3B29-414F-9EFE-C24B9E613408"), CoClass(typeof(vcproConferenceServerXClass))]
    public interface vcproConferenceServerX : IvcproConferenceServerX, IvcproConferenceServerEvents_Event { }
    [ComImport, Guid("D5997426-7C66-4A5D-8314-ABB9F6C3D61D"), CoClass(typeof(vcproEqualizerXClass))]
    public interface vcproEqualizerX : IvcproEqualizerX, IvcproBaseEvents_Event { }
    [ComImport, Guid("BF15D273-B44D-4DB8-80C4-A5968D4AC771"), CoClass(typeof(vcproDisplayBandsXClass))]
    public interface vcproDisplayBandsX : IvcproDisplayBandsX { }
    [ComImport, Guid("ABC55889-0F46-4D94-9E9D-FAFA36784FA5"), CoClass(typeof(vcproIPReceiverXClass))]
    public interface vcproIPReceiverX : IvcproIPReceiverX, IvcproBaseEvents_Event { }
    [ComImport, Guid("8899311F-09CA-4DDF-BA22-439B8F4CC57F"), CoClass(typeof(vcproRTPConfClientXClass))]
    public interface vcproRTPConfClientX : IvcproRTPConfClientX, IvcproBaseEvents_Event { }
    [ComImport, Guid("92CDD019-E862-4AE9-A1B6-20D8BB49ECE6"), CoClass(typeof(vcproRTPConfServerXClass))]
    public interface vcproRTPConfServerX : IvcproRTPConfServerX, IvcproRTPConfServerEvents_Event { }
    [ComImport, Guid("119DA32B-0888-4AF3-8409-B6057C335ACF"), CoClass(typeof(vcproVolumeControlXClass))]
    public interface vcproVolumeControlX : IvcproVolumeControlX { }
    [ComImport, Guid("BD38A265-8CAA-437F-AFAB-2F4742E49313"), CoClass(typeof(vcproWaveCodecDeviceXClass))]
    public interface vcproWaveCodecDeviceX : IvcproWaveCodecDeviceX, IvcproBaseEvents_Event { }
    [ComImport, Guid("F4018CFB-9A08-4929-8265-0370A3F19660"), CoClass(typeof(vcproWaveInDeviceXClass))]
    public interface vcproWaveInDeviceX : IvcproWaveInDeviceX, IvcproBaseEvents_Event { }

    [ComVisible(false)]
    public interface IvcproBaseEvents_Event
    {
        event IvcproBaseEvents_OnDataAvailableEventHandler OnDataAvailable;
    }

    [ComVisible(false)]
    public interface IvcproConferenceServerEvents_Event
    {
        event IvcproConferenceServerEvents_OnReceiveTextEventHandler OnReceiveText;
        event IvcproConferenceServerEvents_OnClientConnectEventHandler OnClientConnect;
        event IvcproConferenceServerEvents_OnClientDisconnectEventHandler OnClientDisconnect;
        event IvcproConferenceServerEvents_OnAcceptClientEventHandler OnAcceptClient;
    }

    /// <summary>
    /// ComEventInterface links this .NET event interface to the COM source interface and to the
    /// provider class. When code first adds a handler to one of these events on the COM object, the
    /// runtime creates that provider and routes add and remove to it.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(IvcproRTPConfServerEvents), typeof(IvcproRTPConfServerEvents_EventProvider))]
    public interface IvcproRTPConfServerEvents_Event
    {
        event IvcproRTPConfServerEvents_onUserConnectEventHandler onUserConnect;
        event IvcproRTPConfServerEvents_onUserVerifyEventHandler onUserVerify;
        event IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler onRoomAddRemove;
    }

    [ComVisible(false), ComEventInterface(typeof(IvcproIpClientEvents), typeof(IvcproIpClientEvents_EventProvider))]
    public interface IvcproIpClientEvents_Event
    {
        event IvcproIpClientEvents_OnDataAvailableEventHandler OnDataAvailable;
        event IvcproIpClientEvents_OnReceiveTextEventHandler OnReceiveText;
        event IvcproIpClientEvents_OnConnectEventHandler OnConnect;
        event IvcproIpClientEvents_OnDisconnectEventHandler OnDisconnect;
    }

    [ComVisible(false), ComEventInterface(typeof(IvcproMediaGateEvents), typeof(IvcproMediaGateEvents_EventProvider))]
    public interface IvcproMediaGateEvents_Event
    {
        event IvcproMediaGateEvents_OnReceiveTextEventHandler OnReceiveText;
        event IvcproMediaGateEvents_OnClientConnectEventHandler OnClientConnect;
        event IvcproMediaGateEvents_OnClientDisconnectEventHandler OnClientDisconnect;
        event IvcproMediaGateEvents_OnAcceptClientEventHandler OnAcceptClient;
    }

    /// <summary>Sink the IpClient provider advises; one delegate set per sink.</summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IvcproIpClientEvents_SinkHelper : IvcproIpClientEvents
    {
        /// <summary>
        /// There is one delegate per source method, and a sink carries the handlers of one
        /// subscription. A field left null makes the matching callback do nothing.
        /// </summary>
        public IvcproIpClientEvents_OnDataAvailableEventHandler m_OnDataAvailableDelegate;
        public IvcproIpClientEvents_OnReceiveTextEventHandler m_OnReceiveTextDelegate;
        public IvcproIpClientEvents_OnConnectEventHandler m_OnConnectDelegate;
        public IvcproIpClientEvents_OnDisconnectEventHandler m_OnDisconnectDelegate;
        /// <summary>
        /// The cookie the connection point returned when this sink was advised. Release reads it
        /// back so it can Unadvise the same sink.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// The null checks let the COM object call any source method on a sink that holds only some
        /// of the delegates, without a NullReferenceException.
        /// </summary>
        public void OnDataAvailable() { if (m_OnDataAvailableDelegate != null) m_OnDataAvailableDelegate(); }
        public void OnReceiveText(int ConnId, string Text) { if (m_OnReceiveTextDelegate != null) m_OnReceiveTextDelegate(ConnId, Text); }
        public void OnConnect() { if (m_OnConnectDelegate != null) m_OnConnectDelegate(); }
        public void OnDisconnect() { if (m_OnDisconnectDelegate != null) m_OnDisconnectDelegate(); }
        /// <summary>
        /// The internal constructor means only code in this assembly can create a sink; other
        /// assemblies cannot.
        /// </summary>
        internal IvcproIpClientEvents_SinkHelper() { }
    }

    /// <summary>The cleanup the providers' Dispose runs: every sink is unadvised, the point released.</summary>
    internal static class EventProviderCleanup
    {
        /// <summary>
        /// Unadvises every sink in sinks from cp, then releases cp, all under lock(provider);
        /// provider must not be null, or lock throws. The cookie delegate turns each untyped
        /// ArrayList entry into its advise cookie, so one method serves providers whose sink types
        /// differ. Any exception is swallowed: if the second of three Unadvise calls throws, the
        /// third sink stays advised, cp is not released, and the caller sees nothing.
        /// </summary>
        internal static void Release(object provider, IConnectionPoint cp, ArrayList sinks, Func<object, int> cookie)
        {
            lock (provider)
            {
                try
                {
                    // With no connection point there is nothing to unadvise. Returning from inside
                    // try still exits the lock.
                    if (cp == null) return;
                    // An empty sinks list skips straight to the release. An entry that is not the
                    // expected sink type throws InvalidCastException inside cookie, and the catch
                    // below swallows it.
                    foreach (object sink in sinks) cp.Unadvise(cookie(sink));
                    // Lowers the reference count of the runtime callable wrapper for cp. Once the
                    // count reaches zero the wrapper can no longer be used, so cp must not be
                    // touched after this.
                    Marshal.ReleaseComObject(cp);
                }
                catch (Exception) { }
            }
        }
    }

    internal sealed partial class IvcproIpClientEvents_EventProvider
    {
        /// <summary>
        /// These explicit implementations of the event interface forward each add and remove to the
        /// provider's add_ and remove_ methods. Subscribing through the interface therefore has no
        /// logic of its own beyond those methods.
        /// </summary>
        event IvcproIpClientEvents_OnDataAvailableEventHandler IvcproIpClientEvents_Event.OnDataAvailable { add { add_OnDataAvailable(value); } remove { remove_OnDataAvailable(value); } }
        event IvcproIpClientEvents_OnReceiveTextEventHandler IvcproIpClientEvents_Event.OnReceiveText { add { add_OnReceiveText(value); } remove { remove_OnReceiveText(value); } }
        event IvcproIpClientEvents_OnConnectEventHandler IvcproIpClientEvents_Event.OnConnect { add { add_OnConnect(value); } remove { remove_OnConnect(value); } }
        event IvcproIpClientEvents_OnDisconnectEventHandler IvcproIpClientEvents_Event.OnDisconnect { add { add_OnDisconnect(value); } remove { remove_OnDisconnect(value); } }
#pragma warning disable 465
        private void Finalize() { EventProviderCleanup.Release(this, m_ConnectionPoint, m_aEventSinkHelpers, s => ((IvcproIpClientEvents_SinkHelper)s).m_dwCookie); }
    }

    internal sealed partial class IvcproRTPConfServerEvents_EventProvider
    {
        event IvcproRTPConfServerEvents_onUserConnectEventHandler IvcproRTPConfServerEvents_Event.onUserConnect { add { add_onUserConnect(value); } remove { remove_onUserConnect(value); } }
        event IvcproRTPConfServerEvents_onUserVerifyEventHandler IvcproRTPConfServerEvents_Event.onUserVerify { add { add_onUserVerify(value); } remove { remove_onUserVerify(value); } }
        event IvcproRTPConfServerEvents_onRoomAddRemoveEventHandler IvcproRTPConfServerEvents_Event.onRoomAddRemove { add { add_onRoomAddRemove(value); } remove { remove_onRoomAddRemove(value); } }
        /// <summary>
        /// Same cleanup as the IpClient provider, reading cookies through the RTPConfServer sink
        /// type. Passing another provider's sink type here would throw on the first cast; Release
        /// would swallow that, leaving all sinks advised and the point unreleased.
        /// </summary>
        private void Finalize() { EventProviderCleanup.Release(this, m_ConnectionPoint, m_aEventSinkHelpers, s => ((IvcproRTPConfServerEvents_SinkHelper)s).m_dwCookie); }
    }

    internal sealed partial class IvcproMediaGateEvents_EventProvider
    {
        event IvcproMediaGateEvents_OnReceiveTextEventHandler IvcproMediaGateEvents_Event.OnReceiveText { add { add_OnReceiveText(value); } remove { remove_OnReceiveText(value); } }
        event IvcproMediaGateEvents_OnClientConnectEventHandler IvcproMediaGateEvents_Event.OnClientConnect { add { add_OnClientConnect(value); } remove { remove_OnClientConnect(value); } }
        event IvcproMediaGateEvents_OnClientDisconnectEventHandler IvcproMediaGateEvents_Event.OnClientDisconnect { add { add_OnClientDisconnect(value); } remove { remove_OnClientDisconnect(value); } }
        event IvcproMediaGateEvents_OnAcceptClientEventHandler IvcproMediaGateEvents_Event.OnAcceptClient { add { add_OnAcceptClient(value); } remove { remove_OnAcceptClient(value); } }
        private void Finalize() { EventProviderCleanup.Release(this, m_ConnectionPoint, m_aEventSinkHelpers, s => ((IvcproMediaGateEvents_SinkHelper)s).m_dwCookie); }
    }

    internal sealed partial class IvcproWaveRiffEvents_EventProvider
    {
        /// <summary>
        /// This provider gets only its Finalize here, with no event forwarding. Warning 465 is
        /// restored right after it, so the suppression covers exactly these four methods.
        /// </summary>
        private void Finalize() { EventProviderCleanup.Release(this, m_ConnectionPoint, m_aEventSinkHelpers, s => ((IvcproWaveRiffEvents_SinkHelper)s).m_dwCookie); }
#pragma warning restore 465
    }

    /// <summary>
    /// Without an InterfaceType attribute a ComImport interface is treated as dual, and calls go
    /// through the vtable in declaration order, not by DispId. Each property takes a slot per
    /// accessor. The members must stay in this order to match the object's layout; for example,
    /// Active (DispId 201) comes after DispId 210.
    /// </summary>
    [ComImport, Guid("1F5EB15D-F13F-4FAE-858B-F056FE9810A2")]
    public interface IvcproDisplayBandsX
    {
        [DispId(205)] int BandWidth { get; set; }
        [DispId(206)] int Steps { get; set; }
        [DispId(207)] uint BandColorLow { get; set; }
        [DispId(208)] uint BandColorMed { get; set; }
        [DispId(209)] uint BandColorTop { get; set; }
        [DispId(210)] uint Color { get; set; }
        [DispId(201)] bool Active { get; set; }
        [DispId(202)] int Interval { get; set; }
        [DispId(203)] int Channel { get; set; }
        [DispId(204)] int BandGap { get; set; }
    }

    [ComImport, Guid("7C54139E-5B86-4008-B772-7615558245CF")]
    public interface IvcproVolumeControlX
    {
        /// <summary>
        /// Recording and playback volumes are read and set through separate method pairs rather
        /// than properties. Nothing on this side checks the range of Value.
        /// </summary>
        [DispId(203)] int GetRecVolume();
        [DispId(204)] void SetRecVolume(int Value);
        [DispId(205)] int GetPlayVolume(vcPlayDest PlayDest);
        [DispId(206)] void SetPlayVolume(vcPlayDest PlayDest, int Value);
    }

    /// <summary>
    /// This interface has no DispIds, so every call binds purely by position; inserting or
    /// reordering a method shifts every slot after it. Mixers, lines and connections are passed as
    /// plain int indexes.
    /// </summary>
    [ComImport, Guid("332F4694-6339-4B64-B016-B7BB85CACFEC")]
    public interface IvcproVolumeControl2X
    {
        int GetMixerCount();
        bool SelectMixer(int iMixer);
        /// <summary>
        /// BStr matches the default for string returns on COM interfaces. The runtime frees the
        /// returned BSTR after copying it into a .NET string.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)] string GetMixerName();
        int GetLineCount();
        [return: MarshalAs(UnmanagedType.BStr)] string GetLineName(int iLine, bool ShortName);
        int GetLineIndex(bool IsOut);
        int GetLineConnectionCount(int iLine);
        [return: MarshalAs(UnmanagedType.BStr)] string GetLineConnectionName(int iLine, int iConn, bool ShortName);
        int GetLineConnectionType(int iLine, int iConn);
        int GetLineConnectionByType(int iLine, int iType);
        int GetVolumeControlId(int iLine, int iConn);
        int GetVolume(int iLine, int iConn);
        bool SetVolume(int iLine, int iConn, int Value);
        int GetMuteControlId(int iLine, int iConn);
        bool IsMutedConnection(int iLine, int iConn);
        bool MuteConnection(int iLine, int iConn, bool DoMute);
        int GetRecSource();
        bool SetRecSource(int iConn, bool EnsureNotMuted);
    }

    [ComImport, Guid("136707D6-45F3-4C06-ACA7-76E2BADED6DC")]
    public interface IvcproWaveCodecDeviceX
    {
        [DispId(205)] bool CalcVolume { get; set; }
        /// <summary>
        /// Strings without MarshalAs here are marshalled as BSTR, the default for COM interface
        /// parameters and returns.
        /// </summary>
        [DispId(208)] string DumpInput { get; set; }
        [DispId(209)] string DumpOutput { get; set; }
        [DispId(210)] int FormatTag { get; set; }
        [DispId(211)] bool FormatTagImmunable { get; set; }
        [DispId(212)] bool InputIsPcm { get; set; }
        [DispId(213)] bool IsFormatProvider { get; set; }
        [DispId(216)] int OverNum { get; set; }
        [DispId(217)] int PcmBitsPerSample { get; set; }
        [DispId(218)] int PcmNumChannels { get; set; }
        [DispId(219)] int PcmSamplesPerSec { get; set; }
        [DispId(220)] bool RealTime { get; set; }
        /// <summary>
        /// These methods without DispId sit between properties. Their position still fixes their
        /// vtable slot, so they cannot be regrouped with the other methods.
        /// </summary>
        int GetVolume(int channel);
        bool FormatChoose(string title, int handle);
        string FormatChooseStr(string title, int handle);
        bool FormatSetStr(string format);
        void SetVolume(int channel, int volume);
        void addConsumer2(string value);
        void removeConsumer2(string value);
        string asConsumer();
        object GetData();
        /// <summary>
        /// value is passed as a VARIANT by reference, so the object may replace the value the
        /// caller's variable holds after the call.
        /// </summary>
        void SetData(ref object value);
        void Flush();
        [DispId(203)] bool Active { get; set; }
        [DispId(207)] int DataSizeIn { get; }
        [DispId(214)] int DataSizeOut { get; }
        [DispId(221)] bool SyncEvents { get; set; }
        [DispId(225)] unaSilenceDetectionMode SilenceDetectionMode { get; set; }
        [DispId(226)] bool EnableDataProcessing { get; set; }
        [DispId(204)] bool AutoActivate { get; set; }
    }

    [ComImport, Guid("0F086608-E358-4535-A189-6F28070782A0")]
    public interface IvcproWaveInDeviceX
    {
        /// <summary>
        /// UnmanagedType.Struct on an object return marshals it as a VARIANT, which is also the
        /// default for the GetData methods of the codec and mixer interfaces that lack the
        /// attribute.
        /// </summary>
        [DispId(201)] [return: MarshalAs(UnmanagedType.Struct)] object GetData();
        [DispId(209)] void Flush();
        [DispId(213)] int GetVolume(int Channel);
        [DispId(222)] int GetDeviceCount();
        [DispId(223)] [return: MarshalAs(UnmanagedType.BStr)] string GetDeviceName(int DeviceId);
        [DispId(224)] bool FormatChoose([MarshalAs(UnmanagedType.BStr)] string Title, int Handle);
        [DispId(225)] int GetMixerId(int DeviceId, bool IsInput);
        [DispId(206)] void SetVolume(int Channel, int Volume);
        [DispId(226)] int DeviceId { get; set; }
        /// <summary>
        /// DispIds 333 to 335 jump past the 2xx range of the other members. Only position decides
        /// the slot, so the gap has no effect on calls made through this interface.
        /// </summary>
        [DispId(333)] void addConsumer2([MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(334)] void removeConsumer2([MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(335)] [return: MarshalAs(UnmanagedType.BStr)] string asConsumer();
    }

    /// <summary>
    /// The mixer interface shares most member names with the codec device's, but in a different
    /// order, with different DispIds and a different GUID. One cannot be cast to or used as the
    /// other.
    /// </summary>
    [ComImport, Guid("93D88A5F-455A-4116-B80B-3743257C70A3")]
    public interface IvcproWaveMixerX
    {
        [DispId(203)] bool CalcVolume { get; set; }
        [DispId(206)] string DumpInput { get; set; }
        [DispId(207)] string DumpOutput { get; set; }
        [DispId(211)] bool IsFormatProvider { get; set; }
        [DispId(214)] int OverNum { get; set; }
        [DispId(215)] int PcmBitsPerSample { get; set; }
        [DispId(216)] int PcmNumChannels { get; set; }
        [DispId(217)] int PcmSamplesPerSec { get; set; }
        [DispId(221)] bool AddSilence { get; set; }
        [DispId(204)] bool RealTime { get; set; }
        [DispId(208)] int DataSizeIn { get; }
        [DispId(209)] int DataSizeOut { get; }
        [DispId(212)] bool SyncEvents { get; set; }
        [DispId(218)] unaSilenceDetectionMode SilenceDetectionMode { get; set; }
        [DispId(222)] bool EnableDataProcessing { get; set; }
        bool FormatChoose(string title, int handle);
        void SetVolume(int channel, int volume);
        void addConsumer2(string value);
        void removeConsumer2(string value);
        string asConsumer();
        object GetData();
        void SetData(ref object value);
        void Flush();
        int GetVolume(int channel);
        [DispId(201)] bool Active { get; set; }
        [DispId(202)] bool AutoActivate { get; set; }
    }
}
