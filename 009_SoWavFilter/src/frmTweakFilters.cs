/*
 * Lets the user tune a SoWavFilter instance: each control handler pushes its value straight into
 * the shared `filters` object, and named presets are kept in the ConfigFile singleton. The
 * constructor stores the filter, builds the controls, pushes every current control value with
 * TriggerAllChanged, then calls LoadConfigPresets. LoadConfigPresets rebuilds the preset list
 * (three built-ins first, then stored ones), binds the combo box and applies the last-used preset
 * through cbPreset_SelectedValueChanged, which sets the controls and records that preset's GUID.
 * Save, save-as-new and delete write keys under "steth/FilterPreset" plus the GUID and the
 * comma-terminated GUID list in "steth/FilterPresets", then reload or rebind.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using SoWavFilter;

namespace SoWavFilter
{
    public partial class frmTweakFilters : Form
    {
        /// <summary>
        /// Target of every handler below; only the constructor that takes a SoWavFilter assigns it.
        /// </summary>
        SoWavFilter filters;

        /// <summary>
        /// Builds the controls only; `filters` stays null here, and the handlers dereference it.
        /// </summary>
        public frmTweakFilters()
        {
            InitializeComponent();
        }

        /// <summary>
        /// `filters` is assigned first because the picture-box hand-off and TriggerAllChanged both
        /// write to it; presets load last so that a preset's values are applied over the designer
        /// defaults.
        /// </summary>
        public frmTweakFilters(SoWavFilter f)
        {
            filters = f;
            InitializeComponent();
            filters.pbWaveForm = pbWaveForm;
            this.soRangeBar1.RangeChanging += new SORangeBar.SORangeBar.RangeChangedEventHandler(soRangeBar1_RangeChanging);
            this.TriggerAllChanged();
            this.LoadConfigPresets();
        }

        /// <summary>
        /// Calls each handler directly because assigning TrackBar.Value in code does not raise
        /// Scroll, and CheckedChanged fires only when the value actually changes. This pushes every
        /// control's current state into `filters` no matter how it was set. GetUsingRange runs
        /// three times here; only the last call matters, and it copies the range bar's current
        /// marks.
        /// </summary>
        private void TriggerAllChanged()
        {
            this.tbGain_Scroll(this.tbGain, new System.EventArgs());
            this.tbLPFBandwidth_Scroll(this.tbLPFBandwidth, new System.EventArgs());
            this.tbHPFBandwidth_Scroll(this.tbHPFBandwidth, new System.EventArgs());
            this.chkHPF_CheckedChanged(this.chkHPF, new System.EventArgs());
            this.chkLPF_CheckedChanged(this.chkLPF, new System.EventArgs());
            this.rbHPFFirst_CheckedChanged(this.rbHPFFirst, new System.EventArgs());
            this.rbLPFFirst_CheckedChanged(this.rbLPFFirst, new System.EventArgs());
            this.soRangeBar1_RangeChanging(this.soRangeBar1, new System.EventArgs());
        }

        /// <summary>
        /// Built-ins are added first, so they always occupy combo indexes 0 to 2. Every stored key
        /// falls back to a default when missing, for example Gain 6 and HPFBandwidth 20. Any
        /// exception from reading the config or applying the preset is swallowed by the empty
        /// catch. In that case the controls keep whatever values they held when the exception
        /// occurred.
        /// </summary>
        private void LoadConfigPresets()
        {
            this.filterPresets = new List<FilterPreset>();

            this.LoadDefaultConfigPreset();
            SoConfigFile.ConfigFile cF = SoConfigFile.ConfigFile.Instance();
            try
            {
                string paresets = cF.GetString("steth/FilterPresets", "");
                var split = paresets.Split(new Char[] { ',' });
                foreach (string s in split)
                {
                    // The list is written with a trailing comma, for example "a,b,", so Split
                    // yields an empty last entry that is skipped here.
                    if (!string.IsNullOrEmpty(s))
                    {
                        FilterPreset preset = new FilterPreset();
                        preset.Guid = s;
                        preset.Name = cF.GetString("steth/FilterPreset" + s + "/Name", "");
                        preset.OrderHPFFirst = cF.GetBoolean("steth/FilterPreset" + s + "/OrderHPFFirst", true);
                        preset.Gain = cF.GetInteger("steth/FilterPreset" + s + "/Gain", 6);
                        preset.CutOffFreqAbove = cF.GetInteger("steth/FilterPreset" + s + "/CutOffFreqAbove", 337);
                        preset.CutOffFreqBelow = cF.GetInteger("steth/FilterPreset" + s + "/CutOffFreqBelow", 152);
                        preset.LPFEnabled = cF.GetBoolean("steth/FilterPreset" + s + "/LPFEnabled", true);
                        preset.HPFEnabled = cF.GetBoolean("steth/FilterPreset" + s + "/HPFEnabled", true);
                        preset.LPFBandwidth = cF.GetInteger("steth/FilterPreset" + s + "/LPFBandwidth", 6);
                        preset.HPFBandwidth = cF.GetInteger("steth/FilterPreset" + s + "/HPFBandwidth", 20);
                        preset.AllowDeleteAndSave = true;
                        this.filterPresets.Add(preset);
                    }
                }
                // SelectionChangeCommitted fires only on user selection, which is why the
                // programmatic selections below call the handler themselves.
                this.cbPreset.SelectionChangeCommitted += new System.EventHandler(this.cbPreset_SelectedValueChanged);
                this.BindPresetDropDown();
                // Every applied preset writes its GUID to this key, so after a save or save-as-new
                // this reselects the preset just written.
                string defaultPresetGuid = cF.GetString("steth/LastFilterPreset", "");
                if (!string.IsNullOrEmpty(defaultPresetGuid))
                {
                    this.cbPreset.SelectedItem = this.filterPresets.Where(x => x.Guid.ToString() == defaultPresetGuid).FirstOrDefault();
                    this.cbPreset_SelectedValueChanged(this, new EventArgs());
                }
                else
                {
                    this.cbPreset.SelectedItem = this.filterPresets.FirstOrDefault();
                    this.cbPreset_SelectedValueChanged(this, new EventArgs());
                }
            }
            catch (Exception) { }
        }

        /// <summary>
        /// The order matters. In WinForms, Items.Clear throws while DataSource is set, so
        /// DataSource is nulled first. With the default of -1, no item is selected or applied.
        /// </summary>
        private void BindPresetDropDown(int lastIndexUsed = -1)
        {
            this.cbPreset.DataBindings.Clear();
            this.cbPreset.DataSource = null;
            this.cbPreset.Items.Clear();

            this.cbPreset.DataSource = this.filterPresets;
            this.cbPreset.DisplayMember = "Name";
            if (lastIndexUsed > -1)
            {
                // Selects the entry just before the given index. For example, after deleting the
                // item at index 4, index 3 is selected. Delete is disabled for the built-ins at 0
                // to 2, so the index passed in is normally 3 or more.
                this.cbPreset.SelectedItem = this.cbPreset.Items[lastIndexUsed - 1];
                this.cbPreset_SelectedValueChanged(this, new EventArgs());
            }
        }

        /// <summary>
        /// Three fixed presets that are never written to the config. They are recreated on every
        /// load, and AllowDeleteAndSave=false disables their Save and Delete buttons. They differ
        /// only in CutOffFreqBelow: 30, 60 and 80.
        /// </summary>
        private void LoadDefaultConfigPreset()
        {
            FilterPreset filterPresetBell = new FilterPreset();
            filterPresetBell.Guid = "ce276acb-70f4-40da-870f-2a90d2ffdcc1";
            filterPresetBell.Name = "Intense Bell Mode";
            filterPresetBell.OrderHPFFirst = true;
            filterPresetBell.Gain = 2;
            filterPresetBell.CutOffFreqAbove = 500;
            filterPresetBell.CutOffFreqBelow = 30;
            filterPresetBell.LPFEnabled = true;
            filterPresetBell.HPFEnabled = true;
            filterPresetBell.LPFBandwidth = 1;
            filterPresetBell.HPFBandwidth = 1;
            filterPresetBell.AllowDeleteAndSave = false;
            this.filterPresets.Add(filterPresetBell);

            

            filterPresetBell = new FilterPreset();
            filterPresetBell.Guid = "c695346e-4e11-4abc-ba0c-020bc57b0a80";
            filterPresetBell.Name = "Bell Mode";
            filterPresetBell.OrderHPFFirst = true;
            filterPresetBell.Gain = 2;
            filterPresetBell.CutOffFreqAbove = 500;
            filterPresetBell.CutOffFreqBelow = 60;
            filterPresetBell.LPFEnabled = true;
            filterPresetBell.HPFEnabled = true;
            filterPresetBell.LPFBandwidth = 1;
            filterPresetBell.HPFBandwidth = 1;
            filterPresetBell.AllowDeleteAndSave = false;
            this.filterPresets.Add(filterPresetBell);

            filterPresetBell = new FilterPreset();
            filterPresetBell.Guid = "6f9c8138-7944-4cef-a366-3dcbc951466c";
            filterPresetBell.Name = "Diaphragm Mode";
            filterPresetBell.OrderHPFFirst = true;
            filterPresetBell.Gain = 2;
            filterPresetBell.CutOffFreqAbove = 500;
            filterPresetBell.CutOffFreqBelow = 80;
            filterPresetBell.LPFEnabled = true;
            filterPresetBell.HPFEnabled = true;
            filterPresetBell.LPFBandwidth = 1;
            filterPresetBell.HPFBandwidth = 1;
            filterPresetBell.AllowDeleteAndSave = false;
            this.filterPresets.Add(filterPresetBell);

        }

        /// <summary>
        /// Applies the selected preset to the controls, then persists its GUID as the last used.
        /// Setting a checkbox can fire CheckedChanged and run GetUsingRange before the range bar is
        /// updated, so TriggerAllChanged at the end pushes the final state. Assigning a
        /// TrackBar.Value outside 1 to 50 throws.
        /// </summary>
        private void cbPreset_SelectedValueChanged(object sender, EventArgs e)
        {
            FilterPreset selectedPreset = this.cbPreset.SelectedItem as FilterPreset;
            if (selectedPreset.AllowDeleteAndSave)
                this.btnPresetDelete.Enabled = this.btnPresetSave.Enabled = true;
            else
                this.btnPresetDelete.Enabled = this.btnPresetSave.Enabled = false;

            this.tbGain.Value = selectedPreset.Gain;

            if (selectedPreset.OrderHPFFirst)
                this.rbHPFFirst.Checked = true;
            else
                this.rbLPFFirst.Checked = true;
            this.tbLPFBandwidth.Value = selectedPreset.LPFBandwidth;
            this.tbHPFBandwidth.Value = selectedPreset.HPFBandwidth;
            
            this.chkLPF.Checked = selectedPreset.LPFEnabled;
            this.chkHPF.Checked = selectedPreset.HPFEnabled;

            // Moves only the marks of enabled filters. For example, with the HPF only,
            // RangeMinimum becomes CutOffFreqBelow and the high mark keeps its old value. With
            // both filters off, the range is left as it is.
            if (selectedPreset.HPFEnabled && selectedPreset.LPFEnabled)
            {
                this.soRangeBar1.RangeMinimum = selectedPreset.CutOffFreqBelow;
                this.soRangeBar1.RangeMaximum = selectedPreset.CutOffFreqAbove;
            }

            if (selectedPreset.HPFEnabled && !selectedPreset.LPFEnabled)
            {
                this.soRangeBar1.RangeMinimum = selectedPreset.CutOffFreqBelow;
            }

            if (!selectedPreset.HPFEnabled && selectedPreset.LPFEnabled)
            {
                this.soRangeBar1.RangeMaximum = selectedPreset.CutOffFreqAbove;
            }

            if (!selectedPreset.HPFEnabled && !selectedPreset.LPFEnabled)
            {
            }

            this.chkLPF.Checked = selectedPreset.LPFEnabled;
            this.chkHPF.Checked = selectedPreset.HPFEnabled;

            this.TriggerAllChanged();

            SoConfigFile.ConfigFile cF = SoConfigFile.ConfigFile.Instance();
            cF.SetString("steth/LastFilterPreset", selectedPreset.Guid);
            cF.Save();
        }

        #region Interal Interface Methods

        /// <summary>
        /// Removes the last entry of the window's system menu, counted by position at load time.
        /// </summary>
        private void frmTweakFilters_Load(object sender, EventArgs e)
        {
            IntPtr systemMenuHandle = GetSystemMenu(this.Handle, false);
            int menuItemCount = GetMenuItemCount(systemMenuHandle);
            RemoveMenu(systemMenuHandle, menuItemCount - 1, MF_BYPOSITION);
        }

        private void soRangeBar1_RangeChanging(object sender, EventArgs e)
        {
            this.GetUsingRange();
        }

        /// <summary>
        /// Both radio handlers store rbHPFFirst.Checked, so the result is the same whichever of
        /// them fires when the selection switches.
        /// </summary>
        private void rbLPFFirst_CheckedChanged(object sender, EventArgs e)
        {
            filters.OrderHPFFirst = this.rbHPFFirst.Checked;
        }

        private void rbHPFFirst_CheckedChanged(object sender, EventArgs e)
        {
            filters.OrderHPFFirst = this.rbHPFFirst.Checked;
        }

        private void chkHPF_CheckedChanged(object sender, EventArgs e)
        {
            this.GetUsingRange();
        }

        private void chkLPF_CheckedChanged(object sender, EventArgs e)
        {
            this.GetUsingRange();
        }

        /// <summary>
        /// Maps the slider's 1 to 50 onto 0.2 to 10 by dividing by 5. For example, 6 becomes 1.2,
        /// and the label and the filter get the same value. Presets store the raw slider value, not
        /// the scaled one.
        /// </summary>
        private void tbLPFBandwidth_Scroll(object sender, EventArgs e)
        {
            TrackBar t1 = sender as TrackBar;
            this.lblLPFBandwidth.Text = "Bandwidth/Quality: " + ((double.Parse(t1.Value.ToString())) / 5).ToString();
            filters.LPFBandWidth = (float.Parse(t1.Value.ToString())) / 5;
        }

        private void tbHPFBandwidth_Scroll(object sender, EventArgs e)
        {
            TrackBar t1 = sender as TrackBar;
            this.lblHPFBandwidth.Text = "Bandwidth/Quality: " + ((double.Parse(t1.Value.ToString()))/5).ToString();
            filters.HPFBandWidth = (float.Parse(t1.Value.ToString()))/5;
        }

        private void soRangeBar1_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Gain is passed unscaled as 1 to 50, and presets store this same raw value.
        /// </summary>
        private void tbGain_Scroll(object sender, EventArgs e)
        {
            TrackBar t1 = sender as TrackBar;
            this.lblGain.Text = "Final Gain: " + t1.Value.ToString();
            filters.FinalGain = t1.Value;
        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Copies the checkbox state into `filters` and gates the dependent controls. The low mark
        /// belongs to the HPF (CutOffFreqBelow) and the high mark to the LPF (CutOffFreqAbove).
        /// Both cutoffs are copied even when a filter is off, so a hidden mark still carries a
        /// value into saved presets. The order group is enabled only when both filters are on.
        /// </summary>
        private void GetUsingRange()
        {
            filters.EnableHPF = this.chkHPF.Checked;
            filters.EnableLPF = this.chkLPF.Checked;

            tbHPFBandwidth.Enabled = filters.EnableHPF;
            tbLPFBandwidth.Enabled = filters.EnableLPF;

            groupBox4.Enabled = filters.EnableHPF && filters.EnableLPF;

            if (chkLPF.Checked && chkHPF.Checked)
            {
                this.soRangeBar1.ShowHighMark = true;
                this.soRangeBar1.ShowLowMark = true;
            }

            if (chkLPF.Checked && !chkHPF.Checked)
            {
                this.soRangeBar1.ShowHighMark = true;
                this.soRangeBar1.ShowLowMark = false;
            }

            if (!chkLPF.Checked && chkHPF.Checked)
            {
                this.soRangeBar1.ShowHighMark = false;
                this.soRangeBar1.ShowLowMark = true;
            }

            if (!chkLPF.Checked && !chkHPF.Checked)
            {
                this.soRangeBar1.ShowHighMark = false;
                this.soRangeBar1.ShowLowMark = false;
            }

            filters.CutOffFreqAbove = this.soRangeBar1.RangeMaximum;
            filters.CutOffFreqBelow = this.soRangeBar1.RangeMinimum;
        }

        /// <summary>
        /// Built-ins are refused by name rather than by AllowDeleteAndSave. A user preset that
        /// shares one of those three names is therefore refused too. The name itself is not
        /// rewritten. Gain and bandwidths are taken from the sliders as raw values; everything else
        /// comes from `filters`.
        /// </summary>
        private void btnPresetSave_Click(object sender, EventArgs e)
        {
            FilterPreset selectedPreset = this.cbPreset.SelectedItem as FilterPreset;
            if (selectedPreset.Name != "Intense Bell Mode" &&
                selectedPreset.Name != "Bell Mode" &&
                selectedPreset.Name != "Diaphragm Mode")
            {
                SoConfigFile.ConfigFile cF = SoConfigFile.ConfigFile.Instance();
                
                cF.SetBoolean("steth/FilterPreset" + selectedPreset.Guid + "/OrderHPFFirst", filters.OrderHPFFirst);
                cF.SetInteger("steth/FilterPreset" + selectedPreset.Guid + "/Gain", this.tbGain.Value);
                cF.SetInteger("steth/FilterPreset" + selectedPreset.Guid + "/CutOffFreqAbove", filters.CutOffFreqAbove);
                cF.SetInteger("steth/FilterPreset" + selectedPreset.Guid + "/CutOffFreqBelow", filters.CutOffFreqBelow);
                cF.SetBoolean("steth/FilterPreset" + selectedPreset.Guid + "/LPFEnabled", filters.EnableLPF);
                cF.SetBoolean("steth/FilterPreset" + selectedPreset.Guid + "/HPFEnabled", filters.EnableHPF);
                cF.SetInteger("steth/FilterPreset" + selectedPreset.Guid + "/LPFBandwidth", this.tbLPFBandwidth.Value);
                cF.SetInteger("steth/FilterPreset" + selectedPreset.Guid + "/HPFBandwidth", this.tbHPFBandwidth.Value);
                cF.Save();

                // Rebuilds and rebinds the list from the config. The saved preset is already the
                // last used, so it is reselected.
                this.LoadConfigPresets();
            }
            else
            {
                MessageBox.Show("You can not modify a default preset. You can however save a new preset with these settings.");
            }
           
        }

        /// <summary>
        /// Does nothing unless the name dialog returns OK. The new GUID is appended with a trailing
        /// comma, matching the empty-entry skip on load and the Replace(guid + ",") on delete. It
        /// is also set as last used, so the reload selects it.
        /// </summary>
        private void btnPresetSaveNew_Click(object sender, EventArgs e)
        {
            frmNewFilterName frmNewFilterName = new frmNewFilterName();
            DialogResult ds = frmNewFilterName.ShowDialog();
            if (ds == DialogResult.OK)
            {
                string guid = System.Guid.NewGuid().ToString();
                SoConfigFile.ConfigFile cF = SoConfigFile.ConfigFile.Instance();
                string filterPresets = cF.GetString("steth/FilterPresets", "");
                filterPresets += guid + ",";
                cF.SetString("steth/FilterPresets", filterPresets);
                cF.SetString("steth/LastFilterPreset", guid);

                cF.SetString("steth/FilterPreset" + guid + "/Name", frmNewFilterName.newName);
                cF.SetBoolean("steth/FilterPreset" + guid + "/OrderHPFFirst", filters.OrderHPFFirst);
                cF.SetInteger("steth/FilterPreset" + guid + "/Gain", this.tbGain.Value);
                cF.SetInteger("steth/FilterPreset" + guid + "/CutOffFreqAbove", filters.CutOffFreqAbove);
                cF.SetInteger("steth/FilterPreset" + guid + "/CutOffFreqBelow", filters.CutOffFreqBelow);
                cF.SetBoolean("steth/FilterPreset" + guid + "/LPFEnabled", filters.EnableLPF);
                cF.SetBoolean("steth/FilterPreset" + guid + "/HPFEnabled", filters.EnableHPF);
                cF.SetInteger("steth/FilterPreset" + guid + "/LPFBandwidth", this.tbLPFBandwidth.Value);
                cF.SetInteger("steth/FilterPreset" + guid + "/HPFBandwidth", this.tbHPFBandwidth.Value);
                cF.Save();

                this.LoadConfigPresets();
            }
        }

        private void btnPresetDelete_Click(object sender, EventArgs e)
        {
            FilterPreset selectedPreset = this.cbPreset.SelectedItem as FilterPreset;

            SoConfigFile.ConfigFile cF = SoConfigFile.ConfigFile.Instance();
            // Removes the preset's XML node under "steth" and then its GUID from the list, so
            // neither its values nor its ID are read back.
            System.Xml.XmlNode rootNode = cF.GetNode("steth");
            System.Xml.XmlNode filterNode =  cF.GetNode("steth/FilterPreset" + selectedPreset.Guid);
            rootNode.RemoveChild(filterNode);

            string filterPresets = cF.GetString("steth/FilterPresets", "");
            filterPresets = filterPresets.Replace(selectedPreset.Guid + ",", "");
            cF.SetString("steth/FilterPresets", filterPresets);
            
            cF.Save();

            // A new list rather than Remove: on a rebind Mono's combo takes the position the old
            // list's binding kept, which is past the end of the shorter list.
            this.filterPresets = this.filterPresets.Where(x => x != selectedPreset).ToList();
            // SelectedIndex still comes from the old binding, so it is the deleted item's
            // position, and the rebind selects and applies the entry before it.
            this.BindPresetDropDown(this.cbPreset.SelectedIndex);
        }

        #endregion
    }
}
