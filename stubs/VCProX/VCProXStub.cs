// Stand-in for the VCPro audio library's objects (vcprox.ocx, not to be had here), created with
// CreateObject by the ProgIds the real controls register. Only the members SoAudioConf calls work;
// the rest throw NotSupportedException. No sound is captured or played.
using System;
using System.Net.Sockets;
using System.Runtime.InteropServices;
using System.Threading;
using VCProX;

namespace VCProXStub
{
    /// <summary>
    /// The RTP conference client: Active = true connects (TCP) to the host:port of URI, and
    /// getConnectionStatus reports 1 while connecting, 2 while connected and 0 once the server
    /// refuses, doesn't answer within 5 s, or closes the connection (getError then gives the socket
    /// error) or once asked to disconnect.
    /// </summary>
    [ProgId("VCProX.vcproRTPConfClientX")]
    public class RTPConfClient : IvcproRTPConfClientX
    {
        private const int ConnectTimeoutMs = 5000;
        private TcpClient _tcp;
        private volatile int _status;
        private int _error;
        private DateTime _started;

        public string URI { get; set; }

        public bool Active
        {
            get { return _status != 0; }
            set { if (value) Start(); else disconnect_client(); }
        }

        private void Start()
        {
            disconnect_client();
            Uri uri = new Uri(URI);
            TcpClient tcp = new TcpClient();
            _tcp = tcp;
            _error = 0;
            _started = DateTime.UtcNow;
            _status = 1;
            new Thread(() => Run(tcp, uri)) { IsBackground = true }.Start();
        }

        private void Run(TcpClient tcp, Uri uri)
        {
            try
            {
                if (!tcp.ConnectAsync(uri.Host, uri.Port).Wait(ConnectTimeoutMs))
                    throw new SocketException((int)SocketError.TimedOut);
                if (tcp != _tcp) return;
                _status = 2;
                byte[] buffer = new byte[4096];
                while (tcp.GetStream().Read(buffer, 0, buffer.Length) > 0) { }
                throw new SocketException((int)SocketError.ConnectionReset);
            }
            catch (Exception ex)
            {
                if (tcp != _tcp) return;
                SocketException se = (ex.GetBaseException() as SocketException);
                _error = se != null ? se.ErrorCode : (int)SocketError.ConnectionReset;
                _status = 0;
            }
        }

        public int getConnectionStatus(out int timeLeft)
        {
            timeLeft = _status == 1 ? Math.Max(0, ConnectTimeoutMs - (int)(DateTime.UtcNow - _started).TotalMilliseconds) : 0;
            return _status;
        }

        public int getError() { return _error; }

        public void disconnect_client()
        {
            TcpClient tcp = _tcp;
            _tcp = null;
            _status = 0;
            if (tcp != null) tcp.Close();
        }

        public string asConsumer() { return "RTPConfClient:" + GetHashCode(); }

        public int getBW(bool isIn) { throw new NotSupportedException(); }
        public void setSrvMasterKey(string key) { throw new NotSupportedException(); }
        public void setEncoding(int enc, int rate) { throw new NotSupportedException(); }
        public int getSSRC(int Index) { throw new NotSupportedException(); }
        public int GetVolume(bool isRecording) { throw new NotSupportedException(); }
        public void setVolumeModify(bool isRecording, int modifier) { throw new NotSupportedException(); }
        public bool getStreamEnabled(bool isRecording) { throw new NotSupportedException(); }
        public void setStreamEnabled(bool isRecording, bool isEnabled) { throw new NotSupportedException(); }
        public void addConsumer2(string Value) { throw new NotSupportedException(); }
        public void removeConsumer2(string Value) { throw new NotSupportedException(); }
        public bool dsp_AGC { get; set; }
        public bool dsp_VAD { get; set; }
        public bool dsp_AEC { get; set; }
        public bool dsp_NS { get; set; }
        public bool IsFormatProvider { get; set; }
    }

    /// <summary>
    /// The wave-in (recording) device: its devices are named by the setting VCPROX_WAVEIN_DEVICES
    /// (environment; names split by ';'), else two stand-in names.
    /// </summary>
    [ProgId("VCProX.vcproWaveInDeviceX")]
    public class WaveInDevice : IvcproWaveInDeviceX
    {
        private string _consumer;

        private static string[] Devices()
        {
            return (Environment.GetEnvironmentVariable("VCPROX_WAVEIN_DEVICES") ?? "Microphone (stand-in);Line in (stand-in)").Split(';');
        }

        public int GetDeviceCount() { return Devices().Length; }
        public string GetDeviceName(int DeviceId) { return Devices()[DeviceId]; }
        public int DeviceId { get; set; }
        public void addConsumer2(string Value) { _consumer = Value; }
        public void removeConsumer2(string Value) { if (_consumer == Value) _consumer = null; }
        public string asConsumer() { throw new NotSupportedException(); }

        public object GetData() { throw new NotSupportedException(); }
        public void Flush() { throw new NotSupportedException(); }
        public int GetVolume(int Channel) { throw new NotSupportedException(); }
        public bool FormatChoose(string Title, int Handle) { throw new NotSupportedException(); }
        public int GetMixerId(int DeviceId, bool IsInput) { throw new NotSupportedException(); }
        public void SetVolume(int Channel, int Volume) { throw new NotSupportedException(); }
    }

    /// <summary>The mixer's volume control: the recording level is kept (0..100, shared).</summary>
    [ProgId("VCProX.vcproVolumeControlX")]
    public class VolumeControl : IvcproVolumeControlX
    {
        private static int _recVolume = 50;

        public int GetRecVolume() { return _recVolume; }
        public void SetRecVolume(int Value) { _recVolume = Value; }
        public int GetPlayVolume(vcPlayDest PlayDest) { throw new NotSupportedException(); }
        public void SetPlayVolume(vcPlayDest PlayDest, int Value) { throw new NotSupportedException(); }
    }
}
