// Stand-in for Managed DirectX 1.1 (Microsoft.DirectX.Direct3D), a Windows-only renderer that
// can't be had here. Only the members the Home Unit calls: the Device draws the line strips it is
// given into a bitmap of the window it was made for and shows that bitmap on Present. (The media
// player, Microsoft.DirectX.AudioVideoPlayback, is in AudioVideoPlayback.cs.)
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.DirectX.Direct3D
{
    public enum DeviceType { Hardware = 1 }
    [Flags] public enum CreateFlags { SoftwareVertexProcessing = 32 }
    [Flags] public enum ClearFlags { Target = 1 }
    public enum PresentInterval { Immediate = -2147483648 }
    public enum SwapEffect { Discard = 1 }
    public enum Format { Unknown = 0 }
    public enum PrimitiveType { LineStrip = 3 }
    [Flags] public enum VertexFormats { Transformed = 4, Diffuse = 64 }

    public class PresentParameters
    {
        public bool EnableAutoDepthStencil, Windowed;
        public int BackBufferCount, BackBufferHeight, BackBufferWidth;
        public Control DeviceWindow;
        public PresentInterval PresentationInterval;
        public SwapEffect SwapEffect;
        public Format BackBufferFormat;
    }

    public static class CustomVertex
    {
        public struct TransformedColored
        {
            public float X, Y, Z, Rhw;
            public int Color;
            public const VertexFormats Format = VertexFormats.Transformed | VertexFormats.Diffuse;
        }
    }

    public class Device : IDisposable
    {
        readonly Control window;
        Bitmap buffer;
        // Drawn since the last Present, and presented but not yet painted.
        Rectangle drawn, presented;
        bool pending;

        public event EventHandler DeviceLost, DeviceReset, Disposing;
        public event CancelEventHandler DeviceResizing;
        public VertexFormats VertexFormat { get; set; }

        public Device(int adapter, DeviceType type, Control renderWindow, CreateFlags flags, params PresentParameters[] presentationParameters)
        {
            window = renderWindow;
            buffer = new Bitmap(Math.Max(window.Width, 1), Math.Max(window.Height, 1));
            window.Paint += Paint;
            window.Resize += Resize;
        }

        // As Direct3D does for a window: a resize (unless cancelled) resets the device with a
        // back buffer of the window's new size.
        void Resize(object sender, EventArgs e)
        {
            var resizing = new CancelEventArgs();
            DeviceResizing?.Invoke(this, resizing);
            if (resizing.Cancel) return;
            lock (this)
            {
                buffer.Dispose();
                buffer = new Bitmap(Math.Max(window.Width, 1), Math.Max(window.Height, 1));
            }
            DeviceReset?.Invoke(this, EventArgs.Empty);
        }

        public void BeginScene() { }
        public void EndScene() { }

        public void Clear(ClearFlags flags, Color color, float zdepth, int stencil)
        {
            Clear(flags, color, zdepth, stencil, new[] { new Rectangle(Point.Empty, buffer.Size) });
        }

        public void Clear(ClearFlags flags, Color color, float zdepth, int stencil, Rectangle[] regions)
        {
            lock (this)
                using (Graphics g = Graphics.FromImage(buffer))
                using (var b = new SolidBrush(color))
                    foreach (Rectangle r in regions)
                    {
                        g.FillRectangle(b, r);
                        drawn = Add(drawn, r);
                    }
        }

        // Draws primitiveCount segments of a line strip of TransformedColored vertices (X and Y
        // are pixels of the window).
        public void DrawUserPrimitives(PrimitiveType primitiveType, int primitiveCount, object vertexStreamZeroData)
        {
            var v = (CustomVertex.TransformedColored[])vertexStreamZeroData;
            lock (this)
                using (Graphics g = Graphics.FromImage(buffer))
                    for (int i = 0; i < primitiveCount && i + 1 < v.Length; i++)
                        using (var p = new Pen(Color.FromArgb(v[i + 1].Color)))
                        {
                            g.DrawLine(p, v[i].X, v[i].Y, v[i + 1].X, v[i + 1].Y);
                            drawn = Add(drawn, Rectangle.FromLTRB((int)Math.Min(v[i].X, v[i + 1].X) - 1, (int)Math.Min(v[i].Y, v[i + 1].Y) - 1,
                                (int)Math.Max(v[i].X, v[i + 1].X) + 2, (int)Math.Max(v[i].Y, v[i + 1].Y) + 2));
                        }
        }

        // Shows what was drawn since the last Present, as Direct3D puts it over the window: the
        // window repaints on its own thread, frames coming faster are shown together. Repaints the
        // window asks for itself show what it painted (e.g. its background image) until then.
        public void Present()
        {
            if (pending || !window.IsHandleCreated) return;
            pending = true;
            window.BeginInvoke((MethodInvoker)(() =>
            {
                Rectangle r;
                lock (this) { r = drawn; presented = Add(presented, r); drawn = Rectangle.Empty; pending = false; }
                window.Invalidate(r);
            }));
        }

        static Rectangle Add(Rectangle a, Rectangle b) { return a.IsEmpty ? b : b.IsEmpty ? a : Rectangle.Union(a, b); }

        void Paint(object sender, PaintEventArgs e)
        {
            lock (this)
            {
                Rectangle r = Rectangle.Intersect(presented, e.ClipRectangle);
                if (!r.IsEmpty) e.Graphics.DrawImage(buffer, r, r, GraphicsUnit.Pixel);
                presented = Rectangle.Empty;
            }
        }

        public void Dispose()
        {
            Disposing?.Invoke(this, EventArgs.Empty);
        }
    }
}
