using System;
using System.Collections.Concurrent;
using System.Diagnostics;
using System.IO;

// Starts a device stand-in (stubs/devices/devices.py) on its pseudo-terminal, with the COMn links
// in a folder of this test run, and stops it on Dispose. Events tells what the driver raised.
sealed class Device : IDisposable
{
    static readonly string Folder = Path.Combine(Path.GetTempPath(), "socom-" + Process.GetCurrentProcess().Id);
    readonly Process process;
    public readonly BlockingCollection<object[]> Events = new BlockingCollection<object[]>();

    public Device(string arguments)
    {
        Environment.SetEnvironmentVariable("SO_COMDIR", Folder);
        string dir = AppDomain.CurrentDomain.BaseDirectory;
        while (!File.Exists(Path.Combine(dir, "stubs/devices/devices.py")))
            dir = Path.GetDirectoryName(dir.TrimEnd('/'));
        var start = new ProcessStartInfo("python3", Path.Combine(dir, "stubs/devices/devices.py") + " " + arguments)
        { UseShellExecute = false, RedirectStandardOutput = true };
        start.EnvironmentVariables["SO_COMDIR"] = Folder;
        process = Process.Start(start);
        process.StandardOutput.ReadLine();
    }

    public void Add(params object[] values) { Events.Add(values); }

    public object[] Next()
    {
        object[] values;
        if (!Events.TryTake(out values, 10000)) throw new TimeoutException("no event");
        return values;
    }

    // Skips events until one whose first value is tag.
    public object[] Until(string tag)
    {
        object[] values;
        while (!Equals((values = Next())[0], tag)) { }
        return values;
    }

    public void Dispose()
    {
        if (!process.HasExited) process.Kill();
        process.WaitForExit();
    }
}
