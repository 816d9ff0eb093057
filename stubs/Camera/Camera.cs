// Stand-in for the camera, a capture device that can't be had here. SoVideoConf2 creates it with
// CreateObject("VideoCapture.Camera"); it names its devices (env SOCAMERA_DEVICES, names split by
// ';', else one) and gives 320x240 JPEG frames: a moving bar, the device's name and the time.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;

namespace VideoCapture
{
[ProgId("VideoCapture.Camera")]
public class Camera
{
    private string _device;
    private int _frame;

    public string[] DeviceNames()
    {
        return (Environment.GetEnvironmentVariable("SOCAMERA_DEVICES") ?? "Camera (stand-in)").Split(';');
    }

    /// <summary>Opens the named device, or the first when there is no such name.</summary>
    public void Open(string name)
    {
        _device = Array.IndexOf(DeviceNames(), name) >= 0 ? name : DeviceNames()[0];
    }

    public byte[] GrabFrame()
    {
        using (Bitmap bmp = new Bitmap(320, 240))
        using (Graphics g = Graphics.FromImage(bmp))
        using (MemoryStream ms = new MemoryStream())
        {
            g.Clear(Color.DarkSlateBlue);
            g.FillRectangle(Brushes.Orange, (_frame++ * 8) % 320, 0, 16, 240);
            g.DrawString(_device + " " + DateTime.Now.ToString("HH:mm:ss.f"), SystemFonts.DefaultFont, Brushes.White, 8, 8);
            bmp.Save(ms, ImageFormat.Jpeg);
            return ms.ToArray();
        }
    }
}
}
