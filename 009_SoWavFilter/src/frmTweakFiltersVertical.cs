/*
 * Edits the live settings of a SoWavFilter instance and keeps named presets of those settings in
 * the shared config file. The constructor gives the filter object the waveform picture box,
 * subscribes to range-bar drags and pushes every control's current value into the filter. It then
 * loads the presets, which selects one and copies its values into the controls and from there into
 * the filter. Presets live under "steth": a comma-terminated list of GUIDs in "FilterPresets", one
 * "FilterPreset{guid}" node per preset, and "LastFilterPreset" holding the GUID to reselect. Three
 * built-in presets are always listed first and cannot be saved over or deleted.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using SoConfigFile;
using System.Text;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Xml;

namespace SoWavFilter
{
    public partial class frmTweakFiltersVertical : Form
    {
        //From here http://www.vbforums.com/showthread.php?701659-RESOLVED-Disable-quot-close-quot-on-window-forms

        const int MF_BYPOSITION = 0x400;

        /// <summary>
        /// Win32 imports used only by the Load handler to remove an entry from the window's system
        /// menu.
        /// </summary>
        [DllImport("User32")]
        private static extern int RemoveMenu(IntPtr hMenu, int nPosition, int wFlags);

        [DllImport("User32")]
        private static extern IntPtr GetSystemMenu(IntPtr hWnd, bool bRevert);

        [DllImport("User32")]
        private static extern int GetMenuItemCount(IntPtr hWnd);

        /// <summary>
        /// Filter engine this form drives; every control handler writes its value straight into it,
        /// so it must be set before any handler runs.
        /// </summary>
        SoWavFilter filters;

        /// <summary>
        /// Builds the controls only; nothing here assigns filters.
        /// </summary>
        public frmTweakFiltersVertical()
        {
            InitializeComponent();
        }



        public frmTweakFiltersVertical(SoWavFilter f)
        {
            // Assigned before InitializeComponent so that any handler raised while the controls
            // are built already has a target.
            filters = f;
            
            InitializeComponent();

            filters.pbWaveForm = pbWaveForm;

            soRangeBar1.RangeChanging += new SORangeBar.SORangeBar.RangeChangedEventHandler(soRangeBar1_RangeChanging);

            // TrackBar.Scroll is not raised when Value is set from code, so the designer's
            // starting values reach the filter only through these direct calls.
            TriggerAllChanged();

            LoadConfigPresets();
            
        }

        /// <summary>
        /// Calls every control handler so the filter matches what the controls show; needed
        /// whenever control values were set from code, as after choosing a preset.
        /// </summary>
        private void TriggerAllChanged()
        {
            tbGain_Scroll(tbGain, new EventArgs());
            tbLPFBandwidth_Scroll(tbLPFBandwidth, new EventArgs());
            tbHPFBandwidth_Scroll(tbHPFBandwidth,new EventArgs());
            chkHPF_CheckedChanged(chkHPF, new EventArgs());
            chkLPF_CheckedChanged(chkLPF, new EventArgs());
            rbHPFFirst_CheckedChanged(rbHPFFirst, new EventArgs());
            rbLPFFirst_CheckedChanged(rbLPFFirst, new EventArgs());
            // The checkbox handlers above already ran GetUsingRange; this call repeats it with the
            // final enable state.
            soRangeBar1_RangeChanging(soRangeBar1, new EventArgs());
        }

        /// <summary>
        /// Rebuilds filterPresets from scratch: the three built-ins, then each GUID from the config
        /// list in stored order, then selects the last-used preset. Any exception inside the block
        /// is caught and ignored, leaving whatever had been bound or selected by then.
        /// </summary>
        private void LoadConfigPresets()
        {
            filterPresets = new List<FilterPreset>();

            LoadDefaultConfigPreset();

            ConfigFile configfile = ConfigFile.Instance();
            
     
            try
            {
                string FilterPresets = configfile.GetString("steth/FilterPresets", "");

                // The list is written as "guid," per preset, so "a,b," splits into "a", "b" and a
                // trailing "", which the empty check skips.
                string[] arrFilterPresets = FilterPresets.Split(new Char[] { ',' });

                foreach (string item in arrFilterPresets)
                {
                    if (string.IsNullOrEmpty(item))
                        continue;

                    FilterPreset fp = new FilterPreset();

                    fp.Guid = item;
                    fp.Name = configfile.GetString("steth/FilterPreset" + item + "/Name", "");
                    // Missing keys fall back to these values; Gain and the two bandwidths must
                    // stay within the sliders' 1..50 or assigning them to TrackBar.Value later
                    // throws.
                    fp.OrderHPFFirst = configfile.GetBoolean("steth/FilterPreset" + item + "/OrderHPFFirst", true);
                    fp.Gain = configfile.GetInteger("steth/FilterPreset" + item + "/Gain", 6);
                    fp.CutOffFreqAbove = configfile.GetInteger("steth/FilterPreset" + item + "/CutOffFreqAbove", 337);
                    fp.CutOffFreqBelow = configfile.GetInteger("steth/FilterPreset" + item + "/CutOffFreqBelow", 152);
                    fp.LPFEnabled = configfile.GetBoolean("steth/FilterPreset" + item + "/LPFEnabled", true);
                    fp.HPFEnabled = configfile.GetBoolean("steth/FilterPreset" + item + "/HPFEnabled", true);
                    fp.LPFBandwidth = configfile.GetInteger("steth/FilterPreset" + item + "/LPFBandwidth", 6);
                    fp.HPFBandwidth = configfile.GetInteger("steth/FilterPreset" + item + "/HPFBandwidth", 20);
                    fp.AllowDeleteAndSave = true;

                    filterPresets.Add(fp);
                }

                // SelectionChangeCommitted fires only on a user's choice, so every selection made
                // from code below is followed by a direct call to the handler.
                cbPreset.SelectionChangeCommitted += new EventHandler(cbPreset_SelectedValueChanged);

                BindPresetDropDown();


                string lastFilterPreset = configfile.GetString("steth/LastFilterPreset", "");

                if (!string.IsNullOrEmpty(lastFilterPreset))
                {
                    // A stored GUID that matches no preset leaves the selection null.
                    cbPreset.SelectedItem = filterPresets.Where(x => x.Guid.ToString() == lastFilterPreset).FirstOrDefault();
                    cbPreset_SelectedValueChanged(this, new EventArgs());
                }
                else
                {
                    cbPreset.SelectedItem = filterPresets.FirstOrDefault();
                    cbPreset_SelectedValueChanged(this, new EventArgs());
                }



            }
            catch (Exception err)
            {
            }
        }

        /// <summary>
        /// Rebinds the dropdown to filterPresets; when lastIndexUsed is given it selects the item
        /// one position before it, e.g. deleting index 4 selects index 3.
        /// </summary>
        private void BindPresetDropDown(int lastIndexUsed = -1)
        {
            cbPreset.DataBindings.Clear();
            // Items cannot be cleared while a DataSource is set, so the source is detached first;
            // rebinding the same list also makes the combo re-read its current contents.
            cbPreset.DataSource = null;
            cbPreset.Items.Clear();
            cbPreset.DataSource = filterPresets;
            cbPreset.DisplayMember = "Name";


            if (lastIndexUsed > -1)
            {
                // Only the delete path passes an index, and deletable presets sit after the three
                // built-ins, so the index is at least 3 and the selected item is at least index 2.
                cbPreset.SelectedItem = cbPreset.Items[lastIndexUsed-1];
                cbPreset_SelectedValueChanged(this, new EventArgs());
            }
        }

        /// <summary>
        /// Backing list for the dropdown; positions in it are the combo's indexes.
        /// </summary>
        private List<FilterPreset> filterPresets = new List<FilterPreset>();

        /// <summary>
        /// Adds the three built-in presets with fixed GUIDs; they differ only in the lower cutoff
        /// (30, 60 or 80) and are marked as not deletable or savable.
        /// </summary>
        private void LoadDefaultConfigPreset()
        {
            FilterPreset fp = new FilterPreset();

            fp.Guid = "ce276acb-70f4-40da-870f-2a90d2ffdcc1";
            fp.Name = "Intense Bell Mode";
            fp.OrderHPFFirst = true;
            fp.Gain = 2;
            fp.CutOffFreqAbove = 500;
            fp.CutOffFreqBelow = 30;
            fp.LPFEnabled = true;
            fp.HPFEnabled = true;
            fp.LPFBandwidth = 1;
            fp.HPFBandwidth = 1;
            fp.AllowDeleteAndSave = false;


            filterPresets.Add(fp);



            fp = new FilterPreset();

            fp.Guid = "c695346e-4e11-4abc-ba0c-020bc57b0a80";
            fp.Name = "Bell Mode";
            fp.OrderHPFFirst = true;
            fp.Gain = 2;
            fp.CutOffFreqAbove = 500;
            fp.CutOffFreqBelow = 60;
            fp.LPFEnabled = true;
            fp.HPFEnabled = true;
            fp.LPFBandwidth = 1;
            fp.HPFBandwidth = 1;
            fp.AllowDeleteAndSave = false;


            filterPresets.Add(fp);


            fp = new FilterPreset();

            fp.Guid = "6f9c8138-7944-4cef-a366-3dcbc951466c";
            fp.Name = "Diaphragm Mode";
            fp.OrderHPFFirst = true;
            fp.Gain = 2;
            fp.CutOffFreqAbove = 500;
            fp.CutOffFreqBelow = 80;
            fp.LPFEnabled = true;
            fp.HPFEnabled = true;
            fp.LPFBandwidth = 1;
            fp.HPFBandwidth = 1;
            fp.AllowDeleteAndSave = false;


            filterPresets.Add(fp);

        }

        /// <summary>
        /// Copies the selected preset into the controls, pushes them to the filter, and records its
        /// GUID as the last-used preset, saving the config each time, including during startup.
        /// </summary>
        private void cbPreset_SelectedValueChanged(object sender, EventArgs e)
        {
            FilterPreset fp = cbPreset.SelectedItem as FilterPreset;

            // The buttons follow the preset's flag; Save also checks the name itself.
            btnPresetDelete.Enabled = btnPresetSave.Enabled = fp.AllowDeleteAndSave ? true : false;


            tbGain.Value = fp.Gain;

            if (fp.OrderHPFFirst)
                rbHPFFirst.Checked = true;
            else
                rbLPFFirst.Checked = true;

            tbLPFBandwidth.Value = fp.LPFBandwidth;
            tbHPFBandwidth.Value = fp.HPFBandwidth;

            chkLPF.Checked = fp.LPFEnabled;
            chkHPF.Checked = fp.HPFEnabled;

            // Only the marks of enabled filters are moved, so a disabled filter's cutoff keeps its
            // earlier position on the range bar and is still copied to the filter by
            // GetUsingRange.
            if (fp.HPFEnabled && fp.LPFEnabled)
            {
                soRangeBar1.RangeMinimum = fp.CutOffFreqBelow;

                soRangeBar1.RangeMaximum = fp.CutOffFreqAbove;
            }

            if (fp.HPFEnabled && !fp.LPFEnabled)
            {
                soRangeBar1.RangeMinimum = fp.CutOffFreqBelow;
            }

            if (!fp.HPFEnabled && fp.LPFEnabled)
            {
                soRangeBar1.RangeMaximum = fp.CutOffFreqAbove;

            }

            chkLPF.Checked = fp.LPFEnabled;
            chkHPF.Checked = fp.HPFEnabled;
            
            // Needed because the TrackBar values set above do not raise Scroll.
            TriggerAllChanged();

            ConfigFile configfile = ConfigFile.Instance();

            configfile.SetString("steth/LastFilterPreset", fp.Guid);
            configfile.Save(null);
        }



        /// <summary>
        /// Removes the last entry of the window's system menu by position, which on a standard
        /// system menu is Close.
        /// </summary>
        private void frmTweakFiltersVertical_Load(object sender, EventArgs e)
        {
            //From here http://www.vbforums.com/showthread.php?701659-RESOLVED-Disable-quot-close-quot-on-window-forms

            IntPtr hSysMenu;
            int nCnt;

            hSysMenu = GetSystemMenu(Handle, false);
            nCnt = GetMenuItemCount(hSysMenu);
            RemoveMenu(hSysMenu, nCnt - 1, MF_BYPOSITION);
        }

        private void soRangeBar1_RangeChanging(object sender, EventArgs e)
        {
            GetUsingRange();
        }

        /// <summary>
        /// Both radio handlers read rbHPFFirst, so whichever one fires when the choice flips, the
        /// filter gets the same value.
        /// </summary>
        private void rbLPFFirst_CheckedChanged(object sender, EventArgs e)
        {
            filters.OrderHPFFirst = rbHPFFirst.Checked;
        }

        private void rbHPFFirst_CheckedChanged(object sender, EventArgs e)
        {
            filters.OrderHPFFirst = rbHPFFirst.Checked;
        }

        private void chkHPF_CheckedChanged(object sender, EventArgs e)
        {
            GetUsingRange();
        }

        private void chkLPF_CheckedChanged(object sender, EventArgs e)
        {
            GetUsingRange();
        }

        /// <summary>
        /// Slider positions map to bandwidth by dividing by 5: the 1..50 range gives 0.2..10, and a
        /// position of 6 gives 1.2. The label and filter get the same value.
        /// </summary>
        private void tbLPFBandwidth_Scroll(object sender, EventArgs e)
        {
            TrackBar tb = sender as TrackBar;

            lblLPFBandwidth.Text = "Bandwidth/Quality: " + (double.Parse(tb.Value.ToString()) / 5).ToString();
            filters.LPFBandWidth = float.Parse(tb.Value.ToString()) / 5;
        }

        private void tbHPFBandwidth_Scroll(object sender, EventArgs e)
        {
            TrackBar tb = sender as TrackBar;
            lblHPFBandwidth.Text = "Bandwidth/Quality: " + (double.Parse(tb.Value.ToString()) / 5).ToString();
            filters.HPFBandWidth = float.Parse(tb.Value.ToString()) / 5;
        }

        private void soRangeBar1_Load(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// Gain is passed as the raw slider position, 1..50, with no scaling.
        /// </summary>
        private void tbGain_Scroll(object sender, EventArgs e)
        {
            TrackBar tb = sender as TrackBar;
            lblGain.Text = "Final Gain: " + tb.Value.ToString();
            filters.FinalGain = tb.Value;
        }

        /// <summary>
        /// Copies enable state and cutoff range into the filter and updates dependent controls: a
        /// bandwidth slider is active only while its filter is on, and the order group only while
        /// both are on.
        /// </summary>
        private void GetUsingRange()
        {
            filters.EnableHPF = chkHPF.Checked;

            filters.EnableLPF = chkLPF.Checked;

            tbHPFBandwidth.Enabled = filters.EnableHPF;
            tbLPFBandwidth.Enabled= filters.EnableLPF;

            groupBox4.Enabled = filters.EnableHPF && filters.EnableLPF;

            // The high mark belongs to the lowpass filter and the low mark to the highpass filter;
            // each shows only while its filter is enabled.
            if (chkLPF.Checked && chkHPF.Checked)
            {
                soRangeBar1.ShowHighMark = true;
                soRangeBar1.ShowLowMark = true;
            }

            if (chkLPF.Checked && !chkHPF.Checked)
            {
                soRangeBar1.ShowHighMark = true;
                soRangeBar1.ShowLowMark = false;
            }

            if (!chkLPF.Checked && chkHPF.Checked)
            {
                soRangeBar1.ShowHighMark = false;
                soRangeBar1.ShowLowMark = true;
            }

            if (!chkLPF.Checked && !chkHPF.Checked)
            {
                soRangeBar1.ShowHighMark = false;
                soRangeBar1.ShowLowMark = false;
            }

            // Both cutoffs are copied whatever the enable state, so a disabled filter's cutoff is
            // still stored and saved.
            filters.CutOffFreqAbove = soRangeBar1.RangeMaximum;

            filters.CutOffFreqBelow = soRangeBar1.RangeMinimum;

        }

        /// <summary>
        /// Overwrites the selected user preset's settings under its GUID, leaving its name
        /// unchanged, then reloads all presets.
        /// </summary>
        private void btnPresetSave_Click(object sender, EventArgs e)
        {
            FilterPreset fp = cbPreset.SelectedItem as FilterPreset;

            // Matches by name, so a user preset named like a built-in is also refused.
            if (fp.Name == "Intense Bell Mode" || fp.Name == "Bell Mode" || fp.Name == "Diaphragm Mode")
            {
                MessageBox.Show("You can not modify a default preset. You can however save a new preset with these settings.");
            }
            else
            {
                ConfigFile configfile = ConfigFile.Instance();

                configfile.SetBoolean("steth/FilterPreset" + fp.Guid + "/OrderHPFFirst", filters.OrderHPFFirst);
                // Gain and bandwidths are saved as raw slider positions, not the divided values
                // the filter holds, so reloading feeds them back to the sliders unchanged.
                configfile.SetInteger("steth/FilterPreset" + fp.Guid + "/Gain", tbGain.Value);
                configfile.SetInteger("steth/FilterPreset" + fp.Guid + "/CutOffFreqAbove", filters.CutOffFreqAbove);
                configfile.SetInteger("steth/FilterPreset" + fp.Guid + "/CutOffFreqBelow", filters.CutOffFreqBelow);
                configfile.SetBoolean("steth/FilterPreset" + fp.Guid + "/LPFEnabled", filters.EnableLPF);
                configfile.SetBoolean("steth/FilterPreset" + fp.Guid + "/HPFEnabled", filters.EnableHPF);
                configfile.SetInteger("steth/FilterPreset" + fp.Guid + "/LPFBandwidth", tbLPFBandwidth.Value);
                configfile.SetInteger("steth/FilterPreset" + fp.Guid + "/HPFBandwidth", tbHPFBandwidth.Value);
                configfile.Save(null);


                // The reload reselects this preset, since selecting it stored its GUID as
                // LastFilterPreset.
                LoadConfigPresets();
            }
        }

        /// <summary>
        /// Asks for a name in a modal dialog and, on OK, stores the current settings as a new
        /// preset under a fresh GUID and reloads so it appears and is selected.
        /// </summary>
        private void btnPresetSaveNew_Click(object sender, EventArgs e)
        {
            frmNewFilterName f = new frmNewFilterName();
            DialogResult result = f.ShowDialog();

            if (result == DialogResult.OK)
            {
                string guid = System.Guid.NewGuid().ToString();

                ConfigFile configfile = ConfigFile.Instance();

                string FilterPresets = configfile.GetString("steth/FilterPresets", "");

                // Each GUID is written followed by a comma, the form that the load split and the
                // delete Replace both rely on.
                FilterPresets = FilterPresets + guid + ",";

                configfile.SetString("steth/FilterPresets", FilterPresets);

                // Set before the reload so LoadConfigPresets selects the new preset.
                configfile.SetString("steth/LastFilterPreset", guid);

                configfile.SetString("steth/FilterPreset" + guid + "/Name", f.newName);
                configfile.SetBoolean("steth/FilterPreset" + guid + "/OrderHPFFirst", filters.OrderHPFFirst);
                configfile.SetInteger("steth/FilterPreset" + guid + "/Gain", tbGain.Value);
                configfile.SetInteger("steth/FilterPreset" + guid + "/CutOffFreqAbove", filters.CutOffFreqAbove);
                configfile.SetInteger("steth/FilterPreset" + guid + "/CutOffFreqBelow", filters.CutOffFreqBelow);
                configfile.SetBoolean("steth/FilterPreset" + guid + "/LPFEnabled", filters.EnableLPF);
                configfile.SetBoolean("steth/FilterPreset" + guid + "/HPFEnabled", filters.EnableHPF);
                configfile.SetInteger("steth/FilterPreset" + guid + "/LPFBandwidth", tbLPFBandwidth.Value);
                configfile.SetInteger("steth/FilterPreset" + guid + "/HPFBandwidth", tbHPFBandwidth.Value);
                configfile.Save(null);

                LoadConfigPresets();
            }
        }

        /// <summary>
        /// Removes the selected preset from the config and the list, then rebinds and selects the
        /// preset just before it.
        /// </summary>
        private void btnPresetDelete_Click(object sender, EventArgs e)
        {
            FilterPreset fp = cbPreset.SelectedItem as FilterPreset;

            ConfigFile configfile = ConfigFile.Instance();

            XmlNode stethNode = configfile.GetNode("steth");
            XmlNode YourXmlNode = configfile.GetNode("steth/FilterPreset" + fp.Guid);
            
            // Deletes the whole per-preset node with all its values under "steth".
            stethNode.RemoveChild(YourXmlNode);

            string FilterPresets = configfile.GetString("steth/FilterPresets", "");

            // Removes the "guid," entry so the stored list keeps one comma after each remaining
            // GUID.
            FilterPresets = FilterPresets.Replace(fp.Guid+",","");

            configfile.SetString("steth/FilterPresets", FilterPresets);


            configfile.Save(null);

            filterPresets.Remove(fp);

            // SelectedIndex is read before the rebind, so it is the removed preset's position.
            BindPresetDropDown(cbPreset.SelectedIndex);
        }

        /// <summary>
        /// Data holder for one preset; Gain and the bandwidths are slider positions (1..50),
        /// cutoffs are range-bar values, and Guid forms the config path "steth/FilterPreset{guid}".
        /// </summary>
        public class FilterPreset
        {
            private string name;
            private bool orderHPFFirst;
            private int gain;
            private int cutOffFreqAbove;
            private int cutOffFreqBelow;
            private bool lPFEnabled;
            private bool hPFEnabled;
            private int lPFBandwidth;
            private int hPFBandwidth;
            private string guid;
            private bool allowDeleteAndSave;

            public string Name
            {
                get { return name; }
                set { name = value; }
            }


            public bool OrderHPFFirst
            {
                get { return orderHPFFirst; }
                set { orderHPFFirst = value; }
            }


            public int Gain
            {
                get { return gain; }
                set { gain = value; }
            }


            public int CutOffFreqAbove
            {
                get { return cutOffFreqAbove; }
                set { cutOffFreqAbove = value; }
            }


            public int CutOffFreqBelow
            {
                get { return cutOffFreqBelow; }
                set { cutOffFreqBelow = value; }
            }


            public bool LPFEnabled
            {
                get { return lPFEnabled; }
                set { lPFEnabled = value; }
            }


            public bool HPFEnabled
            {
                get { return hPFEnabled; }
                set { hPFEnabled = value; }
            }


            public int LPFBandwidth
            {
                get { return lPFBandwidth; }
                set { lPFBandwidth = value; }
            }


            public int HPFBandwidth
            {
                get { return hPFBandwidth; }
                set { hPFBandwidth = value; }
            }

            public string Guid
            {
                get { return guid; }
                set { guid = value; }
            }

            public bool AllowDeleteAndSave
            {
                get { return allowDeleteAndSave; }
                set { allowDeleteAndSave = value; }
            }
        }





    }
}
