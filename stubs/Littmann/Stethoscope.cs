// Stands in for the vendor's Bluetooth stethoscope SDK (namespace MMM.HealthCare.Scopes.Device),
// with the members 006_SoSteth calls. Settings, from the environment:
//   STETH_PAIRED  the serial numbers of the paired stethoscopes, comma-separated;
//   STETH_INPUT   a file whose bytes the stethoscope's microphone delivers, over and over, at
//                 16,000 bytes a second (8 kHz, 16-bit mono) once StartAudioInput ran; silence
//                 when unset;
//   STETH_OUTPUT  a file that keeps what is played on the stethoscope (appended); unset: memory.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Threading;

namespace MMM.HealthCare.Scopes.Device
{
    public class StethoscopeException : Exception
    {
        public StethoscopeException(string message) : base(message) { }
    }

    public interface IBluetoothManager
    {
        IList<Stethoscope> GetPairedDevices();
    }

    public static class ConfigurationFactory
    {
        class Manager : IBluetoothManager
        {
            public IList<Stethoscope> GetPairedDevices() =>
                (Environment.GetEnvironmentVariable("STETH_PAIRED") ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries)
                    .Select(s => new Stethoscope(s.Trim())).ToList();
        }

        public static IBluetoothManager GetBluetoothManager() => new Manager();
    }

    public class Stethoscope : IDisposable
    {
        static readonly HashSet<string> connected = new HashSet<string>();
        readonly InputStream input = new InputStream();
        Stream output;

        internal Stethoscope(string serialNumber) { SerialNumber = serialNumber; }

        public string SerialNumber { get; }
        public bool IsConnected { get; private set; }
        public Bitmap Display { get; set; }
        public Stream AudioInputStream => input;
        public Stream AudioOutputStream => output;

        /// <summary>One connection a stethoscope: a second one throws StethoscopeException.</summary>
        public void Connect()
        {
            lock (connected)
                if (!connected.Add(SerialNumber)) throw new StethoscopeException("Stethoscope " + SerialNumber + " is in use.");
            string path = Environment.GetEnvironmentVariable("STETH_OUTPUT");
            output = string.IsNullOrEmpty(path) ? new MemoryStream() : (Stream)new FileStream(path, FileMode.Append, FileAccess.Write, FileShare.ReadWrite, 1, FileOptions.WriteThrough);
            IsConnected = true;
        }

        public void StartAudioInput()
        {
            string path = Environment.GetEnvironmentVariable("STETH_INPUT");
            input.Samples = string.IsNullOrEmpty(path) ? new byte[] { 0 } : File.ReadAllBytes(path);
        }

        public void StartAudioOutput() { }

        public void Disconnect()
        {
            if (!IsConnected) return;
            IsConnected = false;
            output.Dispose();
            lock (connected) connected.Remove(SerialNumber);
        }

        public void Dispose() => Disconnect();

        /// <summary>The microphone: nothing until StartAudioInput, then the samples in real time.</summary>
        class InputStream : Stream
        {
            internal volatile byte[] Samples;
            int position;

            public override int Read(byte[] buffer, int offset, int count)
            {
                byte[] samples = Samples;
                if (samples == null || samples.Length == 0) return 0;
                Thread.Sleep(count * 1000 / 16000);
                for (int i = 0; i < count; i++, position = (position + 1) % samples.Length)
                    buffer[offset + i] = samples[position];
                return count;
            }

            public override bool CanRead => true;
            public override bool CanSeek => false;
            public override bool CanWrite => false;
            public override long Length => throw new NotSupportedException();
            public override long Position { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
            public override void Flush() { }
            public override long Seek(long offset, SeekOrigin origin) => throw new NotSupportedException();
            public override void SetLength(long value) => throw new NotSupportedException();
            public override void Write(byte[] buffer, int offset, int count) => throw new NotSupportedException();
        }
    }
}
