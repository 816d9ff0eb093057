/*
 * Checks the SoWavFilter audio filter on generated NAudio signals, and its preset tuning window.
 * The signal tests read a block from a SignalGenerator through the filter and measure its RMS or
 * peak values. The window tests load the shared settings file from a fresh temp folder and open
 * the window. They drive its controls by clicking or by invoking protected handlers through
 * reflection, then read the XML file back from disk.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml;
using NAudio.Wave.SampleProviders;
using Xunit;
using Filter = SoWavFilter.SoWavFilter;

public class SoWavFilterTests
{
    /// <summary>
    /// Reads one second at 8000 Hz and skips the first 2000 samples so the filter's settling does
    /// not count; a full-scale sine has an RMS of 0.707.
    /// </summary>
    static float Rms(Filter f)
    {
        var buf = new float[8000];
        f.Read(buf, 0, buf.Length);
        return (float)Math.Sqrt(buf.Skip(2000).Average(x => x * x));
    }

    /// <summary>
    /// Both cutoffs sit at 500 Hz with bandwidth 1 and unity gain, so each enabled filter is judged
    /// by tones well inside or well outside that corner.
    /// </summary>
    static Filter Tone(double hz, bool lpf, bool hpf)
    {
        var f = new Filter(new SignalGenerator(8000, 1) { Frequency = hz, Gain = 1 });
        f.LPFBandWidth = f.HPFBandWidth = 1;
        f.CutOffFreqAbove = f.CutOffFreqBelow = 500;
        f.EnableLPF = lpf;
        f.EnableHPF = hpf;
        f.FinalGain = 1;
        return f;
    }

    [Fact]
    public void LowPassAndHighPassCutWhatTheyShould()
    {
        const float sine = 0.707f;
        // Pass tones must keep over 90% of the sine's RMS and stop tones under 5%: 100 Hz and 2000
        // Hz pass, while 3000 Hz and 50 Hz are cut.
        Assert.True(Rms(Tone(100, true, false)) > 0.9 * sine);
        Assert.True(Rms(Tone(3000, true, false)) < 0.05 * sine);
        Assert.True(Rms(Tone(2000, false, true)) > 0.9 * sine);
        Assert.True(Rms(Tone(50, false, true)) < 0.05 * sine);
    }

    [Fact]
    public void GainIsAppliedAfterTheFiltersThenClipped()
    {
        var f = new Filter(new SignalGenerator(8000, 1) { Type = SignalGeneratorType.Square, Gain = 0.6 }) { EnableLPF = false, EnableHPF = false };
        var buf = new float[100];
        f.FinalGain = 1.5f;
        f.Read(buf, 0, 100);
        // With filters off, a 0.6 square wave times gain 1.5 peaks at 0.9. At gain 2 it would
        // reach 1.2, so it must clip to exactly -1 and 1.
        Assert.Equal(0.9f, buf.Max(), 3);
        f.FinalGain = 2;
        f.Read(buf, 0, 100);
        Assert.Equal(new[] { -1f, 1f }, buf.Distinct().OrderBy(x => x));
    }

    /// <summary>
    /// Searches nested controls too and takes the first match; a missing name throws.
    /// </summary>
    static T Find<T>(Form form, string name) where T : Control => (T)form.Controls.Find(name, true)[0];

    /// <summary>
    /// The On handlers are protected, so they are called through reflection to stand in for user
    /// input.
    /// </summary>
    static void Raise(Control c, string method, params object[] args) =>
        c.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(c, args);

    static void DragHighMark(Form form, int toX)
    {
        var bar = Find<Control>(form, "soRangeBar1");
        // Finds the high mark's pixel using 8 pixels of margin on each side, with RangeMaximum
        // minus one scaled over 1999 steps. With Width 416 and RangeMaximum 1001 this gives 8 +
        // 1000 × 400 / 1999 = 208. dynamic reaches RangeMaximum, which Control lacks.
        int fromX = 8 + (int)((((dynamic)bar).RangeMaximum - 1) * (bar.Width - 16f) / 1999);
        Raise(bar, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, fromX, 10, 0));
        Raise(bar, "OnMouseMove", new MouseEventArgs(MouseButtons.Left, 0, toX, 10, 0));
        Raise(bar, "OnMouseUp", new MouseEventArgs(MouseButtons.Left, 1, toX, 10, 0));
    }

    static Form OpenTuningForm(string dir, out Filter filter)
    {
        // The settings are loaded before the filter and its window are built, so the window opens
        // on the presets from that folder.
        SoConfigFile.ConfigFile.Instance().LoadCommon(dir, "configHomeUnit.xml", true);
        filter = new Filter(new SignalGenerator(8000, 1));
        var form = (Form)filter.InitFilterTweakWindow();
        form.Show();
        return form;
    }

    static string Saved(string dir, string key)
    {
        var doc = new XmlDocument();
        doc.Load(Path.Combine(dir, "configHomeUnit.xml"));
        // Reads the file fresh from disk; a missing node yields null, which the delete check
        // relies on.
        return doc.DocumentElement.SelectSingleNode(key)?.InnerText;
    }

    [Fact]
    public void AFreshSettingsFileOpensOnAPresetAndSaveAndDeleteDoNotThrow()
    {
        var form = OpenTuningForm(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()), out var filter);
        Assert.Equal(("Intense Bell Mode", 30), (Find<ComboBox>(form, "cbPreset").Text, filter.CutOffFreqBelow));
        Find<Button>(form, "btnPresetSave").PerformClick();
        Find<Button>(form, "btnPresetDelete").PerformClick();
        // A fresh file opens on Intense Bell Mode with the lower cutoff at 30, and save and delete
        // on it must leave three presets listed.
        Assert.Equal(3, Find<ComboBox>(form, "cbPreset").Items.Count);
        form.Close();
    }

    [Fact]
    public void PresetsAreSavedSelectedDeletedAndReloadedFromTheConfigFile()
    {
        string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
        var form = OpenTuningForm(dir, out var filter);
        DragHighMark(form, 450);
        int cutOff = filter.CutOffFreqAbove;
        Assert.InRange(cutOff, 950, 1050);

        // Save New shows a naming dialog that blocks PerformClick. A timer therefore polls every
        // 50 ms, stops at the first sight of the dialog, fills in the name and accepts it.
        var timer = new Timer { Interval = 50, Enabled = true };
        timer.Tick += (s, e) =>
        {
            var ask = Application.OpenForms.OfType<SoWavFilter.frmNewFilterName>().FirstOrDefault();
            if (ask == null) return;
            timer.Stop();
            Find<TextBox>(ask, "txtName").Text = "Quiet room";
            ((Button)ask.AcceptButton).PerformClick();
        };
        Find<Button>(form, "btnPresetSaveNew").PerformClick();
        string guid = Saved(dir, "steth/LastFilterPreset");
        // The preset list is stored as ids each followed by a comma, and each preset's values sit
        // under FilterPreset plus its id.
        Assert.Equal(guid + ",", Saved(dir, "steth/FilterPresets"));
        Assert.Equal("Quiet room", Saved(dir, "steth/FilterPreset" + guid + "/Name"));
        Assert.Equal(cutOff.ToString(), Saved(dir, "steth/FilterPreset" + guid + "/CutOffFreqAbove"));

        DragHighMark(form, 300);
        // Save overwrites the selected preset under the same id.
        Find<Button>(form, "btnPresetSave").PerformClick();
        cutOff = filter.CutOffFreqAbove;
        Assert.Equal(cutOff.ToString(), Saved(dir, "steth/FilterPreset" + guid + "/CutOffFreqAbove"));
        form.Close();

        // Reopening must select the last saved preset and restore its cutoff.
        form = OpenTuningForm(dir, out filter);
        var presets = Find<ComboBox>(form, "cbPreset");
        Assert.Equal("Quiet room", presets.Text);
        Assert.Equal(cutOff, filter.CutOffFreqAbove);

        presets.SelectedIndex = 1;
        // Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the handler
        // is invoked by hand.
        Raise(presets, "OnSelectionChangeCommitted", EventArgs.Empty);
        // Index 1 is Bell Mode with lower cutoff 60, and delete is disabled on it.
        Assert.Equal(("Bell Mode", 60, false), (presets.Text, filter.CutOffFreqBelow, Find<Button>(form, "btnPresetDelete").Enabled));

        // Index 3 is the saved preset, after the three listed on a fresh file.
        presets.SelectedIndex = 3;
        Raise(presets, "OnSelectionChangeCommitted", EventArgs.Empty);
        Find<Button>(form, "btnPresetDelete").PerformClick();
        // Deleting empties the stored list, removes the preset's node and moves the selection to
        // Diaphragm Mode.
        Assert.Equal("", Saved(dir, "steth/FilterPresets"));
        Assert.Null(Saved(dir, "steth/FilterPreset" + guid + "/Name"));
        Assert.Equal(("Diaphragm Mode", 3), (presets.Text, presets.Items.Count));
        form.Close();
    }
}
