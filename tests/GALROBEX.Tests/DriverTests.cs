/*
 * Drives each device driver against a simulated serial device on a numbered port and checks what
 * its events deliver. Each test builds a Device from a command string that names the device kind,
 * the port and the values to send. It hooks a driver event to Device.Add, opens the driver on that
 * same port, and compares the recorded arguments that Next hands back. Handlers are attached
 * before Open_Port in every test.
 */
using System.Collections;
using GALROBEX;
using Xunit;

public class DriverTests
{
    [Fact]
    public void CuffReadingArrives()
    {
        using (var cuff = new Device("bp 11 128/82/71/97"))
        {
            var bp = new BPComm(BPComm.BPType.A_D_42);
            bp.BPReceived += (s, d, m, p, st) => cuff.Add(s, d, m, p, st);
            bp.Open_Port(11);
            Assert.True(bp.IsConnected);
            // The device string 128/82/71/97 arrives with its third and fourth fields swapped in
            // the handler's argument order: s=128, d=82, m=97, p=71, then status 0, each as a
            // short.
            Assert.Equal(new object[] { (short)128, (short)82, (short)97, (short)71, (short)0 }, cuff.Next());
            // ShutdownDevice comes before Dispose, and IsConnected is expected to read false only
            // after both.
            bp.ShutdownDevice();
            bp.Dispose();
            Assert.False(bp.IsConnected);
        }
    }

    [Fact]
    public void CuffErrorStatusClearsValues()
    {
        // With --status 3 the device still sends 128/82, yet the handler must see zeros for both
        // values alongside status 3.
        using (var cuff = new Device("bp 12 128/82/71/97 --status 3"))
        using (var bp = new BPComm(BPComm.BPType.BP506N))
        {
            bp.BPReceived += (s, d, m, p, st) => cuff.Add(s, d, st);
            bp.Open_Port(12);
            Assert.Equal(new object[] { (short)0, (short)0, (short)3 }, cuff.Next());
        }
    }

    /// <summary>
    /// Expected weights are compared to two decimal places. So 70.5 kg expects 155.43 lb (70.5 ×
    /// 2.2046), and the Mobility row's 155.4243 passes the same way; 70.5 lb expects 32.0 kg. The
    /// RD_26 rows send the unit tag in upper case.
    /// </summary>
    [Theory]
    [InlineData("uc321 --unit kg", ScaleComm.ScaleType.RD_54, 155.43, 70.5)]
    [InlineData("uc321 --unit lb", ScaleComm.ScaleType.Cybex, 70.5, 32.0)]
    [InlineData("tht --unit LB", ScaleComm.ScaleType.RD_26, 70.5, 32.0)]
    [InlineData("tht --unit KG", ScaleComm.ScaleType.RD_26, 155.43, 70.5)]
    [InlineData("baby --unit kg", ScaleComm.ScaleType.Mobility, 155.4243, 70.5)]
    public void ScaleReadsWeightInTheUnitSent(string model, ScaleComm.ScaleType type, double lb, double kg)
    {
        using (var scale = new Device("scale 13 70.5 --model " + model))
        using (var driver = new ScaleComm(type))
        {
            driver.WeightReceived += (o, l, k, st) => scale.Add(l, k);
            driver.Open_Port(13);
            object[] weight = scale.Next();
            Assert.Equal(lb, (double)weight[0], 2);
            Assert.Equal(kg, (double)weight[1], 2);
        }
    }

    /// <summary>
    /// A zero weight must come through as exactly 0.0 in both units, whichever unit tag or letter
    /// case the device sends.
    /// </summary>
    [Theory]
    [InlineData("baby --unit kg", ScaleComm.ScaleType.Mobility)]
    [InlineData("baby --unit lb", ScaleComm.ScaleType.Mobility)]
    [InlineData("tht --unit LB", ScaleComm.ScaleType.RD_26)]
    [InlineData("tht --unit KG", ScaleComm.ScaleType.RD_26)]
    public void ScaleReportsAnEmptyPanAsZero(string model, ScaleComm.ScaleType type)
    {
        using (var scale = new Device("scale 18 0 --model " + model))
        using (var driver = new ScaleComm(type))
        {
            driver.WeightReceived += (o, l, k, st) => scale.Add(l, k);
            driver.Open_Port(18);
            Assert.Equal(new object[] { 0.0, 0.0 }, scale.Next());
        }
    }

    /// <summary>
    /// The US header routes the frame to WeightReceivedUS rather than WeightReceived, so only that
    /// event is hooked. The array comparison is exact, so the kg value must be 68.0 and not 150 ×
    /// 0.4536 = 68.04.
    /// </summary>
    [Fact]
    public void ScaleUsFrameRaisesWeightReceivedUS()
    {
        using (var scale = new Device("scale 14 150 --unit lb --header US"))
        using (var driver = new ScaleComm(ScaleComm.ScaleType.Health_O_Meter))
        {
            driver.WeightReceivedUS += (o, l, k, st) => scale.Add(l, k);
            driver.Open_Port(14);
            Assert.Equal(new object[] { 150.0, 68.0 }, scale.Next());
        }
    }

    [Fact]
    public void OximeterReadingArrives()
    {
        using (var oximeter = new Device("oximeter 15 97 160 --status 2"))
        {
            var spo = new SPOComm();
            spo.SPOO2 += (sender, o2, pp, st) => oximeter.Add(o2, pp, st);
            spo.Open_Port(15);
            // Values keep their wire types, SpO2 and pulse as short and status as a byte, so a
            // boxed int would fail this comparison.
            Assert.Equal(new object[] { (short)97, (short)160, (byte)2 }, oximeter.Next());
            spo.Dispose();
        }
    }

    [Fact]
    public void OximeterSkipsBytesBeforeASyncByte()
    {
        // A stray 0x61, then SpO2 90 (address 0) and pulse 75 (address 2).
        using (var oximeter = new Device("oximeter 16 0 0 --raw 6180400D5A8240054B"))
        {
            var spo = new SPOComm();
            spo.SPOO2 += (sender, o2, pp, st) => oximeter.Add(o2, pp);
            // Graph events are recorded as their length too, so any graph event raised before the
            // SpO2 event would be taken first by Next and fail the check below.
            spo.SPOO2GRAPH += (sender, graph) => oximeter.Add(graph.Length);
            spo.Open_Port(16);
            Assert.Equal(new object[] { (short)90, (short)75 }, oximeter.Next());
            spo.Dispose();
        }
    }

    [Fact]
    public void GlucoseMeterUploadsItsValues()
    {
        using (var meter = new Device("glucose 17 104@12/14/26-07:30:00 131@12/15/26-08:05:00 --serial ZX42"))
        using (var gl = new GLComm())
        {
            // The online handler records the serial number and then asks for the upload from
            // inside the handler, so the serial comes out of Next before the value list.
            gl.GLOnLine += sender => { meter.Add(sender.SN); sender.UploadValues(); };
            gl.GLReceived += (sender, list) => meter.Add(list);
            gl.Open_Port(17);
            // OpenDevice runs with false and then with true, in that order, after the port is
            // open.
            gl.OpenDevice(false);
            gl.OpenDevice(true);
            Assert.Equal("ZX42", meter.Next()[0]);
            var values = (ArrayList)meter.Next()[0];
            var last = (GLData)values[1];
            Assert.Equal(2, values.Count);
            // The second record, 131@12/15/26-08:05:00, must arrive with the four-digit date
            // 2026-12-15, the time as sent, units MG/DL and the meter's serial ZX42 copied onto
            // the value.
            Assert.Equal(new object[] { (short)131, "2026-12-15", "08:05:00", "MG/DL", "ZX42" }, new object[] { last.Value, last.Date, last.Time, last.Units, last.SN });
        }
    }
}
