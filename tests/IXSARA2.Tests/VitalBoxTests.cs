/*
 * Runs the VPBVital box against a simulated vital-signs device and checks its readings and
 * lifecycle events. Box wires the lifecycle events to labelled Device.Add entries. Each test then
 * waits with Until for a label, which yields that entry's values with the label first.
 */
using System.IO;
using IXSARA2;
using Xunit;

public class VitalBoxTests
{
    /// <summary>
    /// Only the error code is recorded from PBError, and the message is dropped, so index 1 of an
    /// error entry is the code.
    /// </summary>
    static VPBVital Box(Device device, byte port)
    {
        var box = new VPBVital { SerPort = port };
        box.PBInitialized += () => device.Add("initialized");
        box.PBRunning += () => device.Add("running");
        box.PBDisconnected += () => device.Add("disconnected");
        box.PBError += (code, message) => device.Add("error", code);
        box.PBStopped += () => device.Add("stopped");
        return box;
    }

    [Fact]
    public void BoxDeliversEachReadingFromStartToStopped()
    {
        using (var device = new Device("vitalbox 21 --every 0.2 --hr 72 --spo2 97.5,70 --temp 36.9 --lead 11:2 --ecg 400 --filters 1,0,3,2 --nibp 121/79/93/66"))
        {
            VPBVital box = Box(device, 21);
            box.HRReceived += (v, st) => device.Add("hr", v, st);
            box.SPO2Received += (v, pp, st) => device.Add("spo2", v, pp, st);
            box.TemperatureReceived += (v, st) => device.Add("temp", v, st);
            box.OnLeadIIStatus += (sender, id, st) => device.Add("lead", id, st);
            box.NIBPReceived += (s, d, m, p, st) => device.Add("nibp", s, d, m, p, st);
            // Lead selection, the record stream and wave recording are all set before StartPB.
            box.LeadID = LEADS.II;
            box.RecordStream = new MemoryStream();
            box.BRecording_Wave = true;
            box.StartPB();
            // StartPB returns while the box is still Initializing; the initialized and running
            // events follow afterwards.
            Assert.Equal(PBStatus.Initializing, box.Status);
            device.Until("initialized");
            device.Until("running");
            Assert.Equal(new object[] { "hr", (short)72, HRStatus.ReadingGood }, device.Until("hr"));
            // SpO2 97.5 arrives scaled by ten as 975 and temperature 36.9 as 369, while --lead
            // 11:2 comes back as lead 11 with LeadOff.
            Assert.Equal(new object[] { "spo2", (short)975, (short)70, SPO2Status.OK }, device.Until("spo2"));
            Assert.Equal(new object[] { "temp", (short)369, TemperatureStatus.Data }, device.Until("temp"));
            Assert.Equal(new object[] { "lead", 11, ECGStatus.LeadOff }, device.Until("lead"));
            // StartStopNIBP starts a measurement whose status goes ReadyToRead, then Measuring,
            // then ReadingGood with the --nibp values.
            box.StartStopNIBP();
            Assert.Equal(NIBPStatus.ReadyToRead, device.Until("nibp")[5]);
            Assert.Equal(NIBPStatus.Measuring, device.Until("nibp")[5]);
            Assert.Equal(3, box.N_NIBP_SYS.Status);
            Assert.Equal(new object[] { "nibp", (short)121, (short)79, (short)93, (short)66, NIBPStatus.ReadingGood }, device.Until("nibp"));
            // --filters 1,0,3,2 is read back in the order NF, MG, BL, cable type.
            Assert.Equal(new[] { 1, 0, 3, 2 }, new[] { box.GetECG_NF(), box.GetECG_MG(), box.GetECG_BL(), box.GetECG_CableType() });
            box.StopPB();
            device.Until("stopped");
            Assert.Equal(PBStatus.Stopped, box.Status);
            byte[] ecg = box.RecordStream.ToArray();
            // Packets of lead II (11), the samples 16-bit little-endian: the beats are 400 (90 01).
            Assert.Equal(new byte[] { 11, 0 }, new[] { ecg[0], ecg[1] });
            Assert.Contains("-90-01-", System.BitConverter.ToString(ecg));
        }
    }

    [Fact]
    public void BoxThatGoesAwayDisconnectsThenStops()
    {
        // The device is disposed in the middle of the test to make it go away, so it has no using
        // block. After that the box must report disconnected, then error CannotInitialize, then
        // stopped.
        var device = new Device("vitalbox 22 --every 0.2 --spo2 0,0:3");
        VPBVital box = Box(device, 22);
        box.SPO2Received += (v, pp, st) => device.Add("spo2", st);
        box.StartPB();
        Assert.Equal(SPO2Status.NoSignal, device.Until("spo2")[1]);
        device.Dispose();
        device.Until("disconnected");
        Assert.Equal(PBErrorCode.CannotInitialize, device.Until("error")[1]);
        device.Until("stopped");
        Assert.Equal(PBStatus.Stopped, box.Status);
    }
}
