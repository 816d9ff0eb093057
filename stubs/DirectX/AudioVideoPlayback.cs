// Stand-in for Managed DirectX 1.1's media player (Microsoft.DirectX.AudioVideoPlayback.Video), a
// Windows-only library that can't be had here. Only the members the Home Unit calls: it reads the
// file it is given and, decoding nothing, "plays" it for a length taken from the file's size
// (64 KiB a second, at least one second), then raises Ending on the thread that called Play, as
// the real player raises its events through its owner's window. Stopping comes with no Stop here.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace Microsoft.DirectX.AudioVideoPlayback
{
    public class Video : IDisposable
    {
        const double BytesPerSecond = 65536;
        readonly double length;
        readonly Timer timer = new Timer();
        DateTime started;
        double startPosition;

        public event EventHandler Stopping, Ending;
        public Control Owner { get; set; }
        public Size Size { get; set; }

        public Video(string fileName)
        {
            length = Math.Max(1, File.ReadAllBytes(fileName).Length / BytesPerSecond);
            timer.Tick += (s, e) => { timer.Stop(); startPosition = length; Ending?.Invoke(this, EventArgs.Empty); };
        }

        public double CurrentPosition
        {
            get { return timer.Enabled ? Math.Min(length, startPosition + (DateTime.Now - started).TotalSeconds) : startPosition; }
            set { startPosition = Math.Max(0, Math.Min(length, value)); }
        }

        public void Play()
        {
            started = DateTime.Now;
            timer.Interval = Math.Max(1, (int)((length - startPosition) * 1000));
            timer.Start();
        }

        public void Dispose() { timer.Dispose(); }
    }
}
