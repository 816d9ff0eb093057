using System;
using System.Collections.Generic;
using System.Windows.Forms;
using SoWavFilter;

namespace SoWavFilter
{
    public partial class frmTweakFilters : Form
    {
        /// <summary>
        /// User32 imports used only by frmTweakFilters_Load to strip the last entry from this
        /// window's system menu.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("User32")]
        private extern static int RemoveMenu(IntPtr hMenu, int nPosition, int wFlags);
        [System.Runtime.InteropServices.DllImport("User32")]
        private extern static IntPtr GetSystemMenu(IntPtr hWnd, bool bRevert);
        [System.Runtime.InteropServices.DllImport("User32")]
        private extern static int GetMenuItemCount(IntPtr hWnd);
        /// <summary>
        /// With this flag RemoveMenu reads nPosition as a zero-based item position, not as a
        /// command identifier.
        /// </summary>
        private const int MF_BYPOSITION = 0x0400;

        /// <summary>
        /// One entry of the preset drop-down, shown by Name. Guid keys its settings under
        /// "steth/FilterPreset{Guid}/...". AllowDeleteAndSave is false only for the three built-in
        /// modes, and it drives the Save and Delete buttons.
        /// </summary>
        public class FilterPreset
        {
            public string Name { get; set; }
            public bool OrderHPFFirst { get; set; }
            /// <summary>
            /// Raw tbGain position (1–50). It is written straight back into the trackbar, so a
            /// value outside that range throws when the preset is applied.
            /// </summary>
            public int Gain { get; set; }
            public int CutOffFreqAbove { get; set; }
            public int CutOffFreqBelow { get; set; }
            public bool LPFEnabled { get; set; }
            public bool HPFEnabled { get; set; }

            /// <summary>
            /// Raw trackbar positions (1–50), not the applied bandwidth. The filter gets the value
            /// divided by 5.
            /// </summary>
            public int LPFBandwidth { get; set; }
            public int HPFBandwidth { get; set; }
            public string Guid { get; set; }
            public bool AllowDeleteAndSave { get; set; }
        }

        List<FilterPreset> filterPresets = new List<FilterPreset>();

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.tbHPFBandwidth = new System.Windows.Forms.TrackBar();
            this.groupBox5 = new System.Windows.Forms.GroupBox();
            this.soRangeBar1 = new SORangeBar.SORangeBar();
            this.lblHPFBandwidth = new System.Windows.Forms.Label();
            this.groupBox4 = new System.Windows.Forms.GroupBox();
            this.rbHPFFirst = new System.Windows.Forms.RadioButton();
            this.rbLPFFirst = new System.Windows.Forms.RadioButton();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.lblGain = new System.Windows.Forms.Label();
            this.tbGain = new System.Windows.Forms.TrackBar();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.lblLPFBandwidth = new System.Windows.Forms.Label();
            this.tbLPFBandwidth = new System.Windows.Forms.TrackBar();
            this.chkLPF = new System.Windows.Forms.CheckBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.chkHPF = new System.Windows.Forms.CheckBox();
            this.groupBox6 = new System.Windows.Forms.GroupBox();
            this.btnPresetSaveNew = new System.Windows.Forms.Button();
            this.btnPresetSave = new System.Windows.Forms.Button();
            this.btnPresetDelete = new System.Windows.Forms.Button();
            this.cbPreset = new System.Windows.Forms.ComboBox();
            this.pbWaveForm = new System.Windows.Forms.PictureBox();
            ((System.ComponentModel.ISupportInitialize)(this.tbHPFBandwidth)).BeginInit();
            this.groupBox5.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbGain)).BeginInit();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbLPFBandwidth)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.groupBox6.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbWaveForm)).BeginInit();
            this.SuspendLayout();
            // 
            // tbHPFBandwidth
            // 
            this.tbHPFBandwidth.Location = new System.Drawing.Point(4, 42);
            this.tbHPFBandwidth.Maximum = 50;
            this.tbHPFBandwidth.Minimum = 1;
            this.tbHPFBandwidth.Name = "tbHPFBandwidth";
            this.tbHPFBandwidth.Size = new System.Drawing.Size(442, 45);
            this.tbHPFBandwidth.TabIndex = 9;
            this.tbHPFBandwidth.Value = 1;
            this.tbHPFBandwidth.Scroll += new System.EventHandler(this.tbHPFBandwidth_Scroll);
            // 
            // groupBox5
            // 
            this.groupBox5.Controls.Add(this.soRangeBar1);
            this.groupBox5.Location = new System.Drawing.Point(5, 118);
            this.groupBox5.Name = "groupBox5";
            this.groupBox5.Size = new System.Drawing.Size(911, 78);
            this.groupBox5.TabIndex = 10;
            this.groupBox5.TabStop = false;
            this.groupBox5.Text = "Filter Range";
            // 
            // soRangeBar1
            // 
            this.soRangeBar1.AlwaysShowMarkValue = true;
            this.soRangeBar1.DivisionNum = 40;
            this.soRangeBar1.HeightOfBar = 5;
            this.soRangeBar1.HeightOfMark = 24;
            this.soRangeBar1.HeightOfTick = 4;
            this.soRangeBar1.InnerColor = System.Drawing.SystemColors.ControlDark;
            this.soRangeBar1.Location = new System.Drawing.Point(6, 19);
            this.soRangeBar1.Name = "soRangeBar1";
            this.soRangeBar1.Orientation = SORangeBar.SORangeBar.RangeBarOrientation.Horizontal;
            this.soRangeBar1.RangeMaximum = 500;
            this.soRangeBar1.RangeMinimum = 30;
            this.soRangeBar1.ScaleOrientation = SORangeBar.SORangeBar.TopBottomOrientation.Bottom;
            this.soRangeBar1.ShowHighMark = true;
            this.soRangeBar1.ShowLowMark = true;
            this.soRangeBar1.Size = new System.Drawing.Size(899, 53);
            this.soRangeBar1.TabIndex = 5;
            this.soRangeBar1.TotalMaximum = 2000;
            this.soRangeBar1.TotalMinimum = 1;
            this.soRangeBar1.Load += new System.EventHandler(this.soRangeBar1_Load);
            // 
            // lblHPFBandwidth
            // 
            this.lblHPFBandwidth.AutoSize = true;
            this.lblHPFBandwidth.Location = new System.Drawing.Point(140, 74);
            this.lblHPFBandwidth.Name = "lblHPFBandwidth";
            this.lblHPFBandwidth.Size = new System.Drawing.Size(35, 13);
            this.lblHPFBandwidth.TabIndex = 10;
            this.lblHPFBandwidth.Text = "label1";
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.rbHPFFirst);
            this.groupBox4.Controls.Add(this.rbLPFFirst);
            this.groupBox4.Location = new System.Drawing.Point(5, 493);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(911, 49);
            this.groupBox4.TabIndex = 9;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "Order";
            this.groupBox4.Visible = false;
            // 
            // rbHPFFirst
            // 
            this.rbHPFFirst.AutoSize = true;
            this.rbHPFFirst.Checked = true;
            this.rbHPFFirst.Location = new System.Drawing.Point(471, 19);
            this.rbHPFFirst.Name = "rbHPFFirst";
            this.rbHPFFirst.Size = new System.Drawing.Size(92, 17);
            this.rbHPFFirst.TabIndex = 1;
            this.rbHPFFirst.TabStop = true;
            this.rbHPFFirst.Text = "HPF then LPF";
            this.rbHPFFirst.UseVisualStyleBackColor = true;
            this.rbHPFFirst.CheckedChanged += new System.EventHandler(this.rbHPFFirst_CheckedChanged);
            // 
            // rbLPFFirst
            // 
            this.rbLPFFirst.AutoSize = true;
            this.rbLPFFirst.Location = new System.Drawing.Point(356, 19);
            this.rbLPFFirst.Name = "rbLPFFirst";
            this.rbLPFFirst.Size = new System.Drawing.Size(92, 17);
            this.rbLPFFirst.TabIndex = 0;
            this.rbLPFFirst.Text = "LPF then HPF";
            this.rbLPFFirst.UseVisualStyleBackColor = true;
            this.rbLPFFirst.CheckedChanged += new System.EventHandler(this.rbLPFFirst_CheckedChanged);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.lblGain);
            this.groupBox3.Controls.Add(this.tbGain);
            this.groupBox3.Location = new System.Drawing.Point(5, 202);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(911, 70);
            this.groupBox3.TabIndex = 8;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Gain After Filters";
            // 
            // lblGain
            // 
            this.lblGain.AutoSize = true;
            this.lblGain.Location = new System.Drawing.Point(440, 52);
            this.lblGain.Name = "lblGain";
            this.lblGain.Size = new System.Drawing.Size(35, 13);
            this.lblGain.TabIndex = 2;
            this.lblGain.Text = "label1";
            // 
            // tbGain
            // 
            this.tbGain.Location = new System.Drawing.Point(6, 19);
            this.tbGain.Maximum = 50;
            this.tbGain.Minimum = 1;
            this.tbGain.Name = "tbGain";
            this.tbGain.Size = new System.Drawing.Size(899, 45);
            this.tbGain.TabIndex = 0;
            this.tbGain.Value = 6;
            this.tbGain.Scroll += new System.EventHandler(this.tbGain_Scroll);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.lblLPFBandwidth);
            this.groupBox1.Controls.Add(this.tbLPFBandwidth);
            this.groupBox1.Controls.Add(this.chkLPF);
            this.groupBox1.Location = new System.Drawing.Point(5, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(453, 100);
            this.groupBox1.TabIndex = 6;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "LowPass Filter";
            // 
            // lblLPFBandwidth
            // 
            this.lblLPFBandwidth.AutoSize = true;
            this.lblLPFBandwidth.Location = new System.Drawing.Point(141, 74);
            this.lblLPFBandwidth.Name = "lblLPFBandwidth";
            this.lblLPFBandwidth.Size = new System.Drawing.Size(35, 13);
            this.lblLPFBandwidth.TabIndex = 8;
            this.lblLPFBandwidth.Text = "label1";
            // 
            // tbLPFBandwidth
            // 
            this.tbLPFBandwidth.Location = new System.Drawing.Point(5, 42);
            this.tbLPFBandwidth.Maximum = 50;
            this.tbLPFBandwidth.Minimum = 1;
            this.tbLPFBandwidth.Name = "tbLPFBandwidth";
            this.tbLPFBandwidth.Size = new System.Drawing.Size(442, 45);
            this.tbLPFBandwidth.TabIndex = 7;
            this.tbLPFBandwidth.Value = 1;
            this.tbLPFBandwidth.Scroll += new System.EventHandler(this.tbLPFBandwidth_Scroll);
            // 
            // chkLPF
            // 
            this.chkLPF.AutoSize = true;
            this.chkLPF.Checked = true;
            this.chkLPF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkLPF.Location = new System.Drawing.Point(6, 19);
            this.chkLPF.Name = "chkLPF";
            this.chkLPF.Size = new System.Drawing.Size(59, 17);
            this.chkLPF.TabIndex = 1;
            this.chkLPF.Text = "Enable";
            this.chkLPF.UseVisualStyleBackColor = true;
            this.chkLPF.CheckedChanged += new System.EventHandler(this.chkLPF_CheckedChanged);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.lblHPFBandwidth);
            this.groupBox2.Controls.Add(this.tbHPFBandwidth);
            this.groupBox2.Controls.Add(this.chkHPF);
            this.groupBox2.Location = new System.Drawing.Point(464, 12);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(452, 100);
            this.groupBox2.TabIndex = 7;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "HighPass Filter";
            // 
            // chkHPF
            // 
            this.chkHPF.AutoSize = true;
            this.chkHPF.Checked = true;
            this.chkHPF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chkHPF.Location = new System.Drawing.Point(6, 19);
            this.chkHPF.Name = "chkHPF";
            this.chkHPF.Size = new System.Drawing.Size(59, 17);
            this.chkHPF.TabIndex = 1;
            this.chkHPF.Text = "Enable";
            this.chkHPF.UseVisualStyleBackColor = true;
            this.chkHPF.CheckedChanged += new System.EventHandler(this.chkHPF_CheckedChanged);
            // 
            // groupBox6
            // 
            this.groupBox6.Controls.Add(this.btnPresetSaveNew);
            this.groupBox6.Controls.Add(this.btnPresetSave);
            this.groupBox6.Controls.Add(this.btnPresetDelete);
            this.groupBox6.Controls.Add(this.cbPreset);
            this.groupBox6.Location = new System.Drawing.Point(5, 278);
            this.groupBox6.Name = "groupBox6";
            this.groupBox6.Size = new System.Drawing.Size(911, 55);
            this.groupBox6.TabIndex = 12;
            this.groupBox6.TabStop = false;
            this.groupBox6.Text = "Presets";
            // 
            // btnPresetSaveNew
            // 
            this.btnPresetSaveNew.Location = new System.Drawing.Point(532, 17);
            this.btnPresetSaveNew.Name = "btnPresetSaveNew";
            this.btnPresetSaveNew.Size = new System.Drawing.Size(124, 23);
            this.btnPresetSaveNew.TabIndex = 15;
            this.btnPresetSaveNew.Text = "Save As New Preset";
            this.btnPresetSaveNew.UseVisualStyleBackColor = true;
            this.btnPresetSaveNew.Click += new System.EventHandler(this.btnPresetSaveNew_Click);
            // 
            // btnPresetSave
            // 
            this.btnPresetSave.Location = new System.Drawing.Point(425, 17);
            this.btnPresetSave.Name = "btnPresetSave";
            this.btnPresetSave.Size = new System.Drawing.Size(101, 23);
            this.btnPresetSave.TabIndex = 14;
            this.btnPresetSave.Text = "Save Preset";
            this.btnPresetSave.UseVisualStyleBackColor = true;
            this.btnPresetSave.Click += new System.EventHandler(this.btnPresetSave_Click);
            // 
            // btnPresetDelete
            // 
            this.btnPresetDelete.Location = new System.Drawing.Point(662, 17);
            this.btnPresetDelete.Name = "btnPresetDelete";
            this.btnPresetDelete.Size = new System.Drawing.Size(101, 23);
            this.btnPresetDelete.TabIndex = 13;
            this.btnPresetDelete.Text = "Delete Preset";
            this.btnPresetDelete.UseVisualStyleBackColor = true;
            this.btnPresetDelete.Click += new System.EventHandler(this.btnPresetDelete_Click);
            // 
            // cbPreset
            // 
            this.cbPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbPreset.FormattingEnabled = true;
            this.cbPreset.Location = new System.Drawing.Point(155, 19);
            this.cbPreset.Name = "cbPreset";
            this.cbPreset.Size = new System.Drawing.Size(264, 21);
            this.cbPreset.TabIndex = 12;
            // 
            // pbWaveForm
            // 
            this.pbWaveForm.BackColor = System.Drawing.Color.Black;
            this.pbWaveForm.Location = new System.Drawing.Point(5, 552);
            this.pbWaveForm.Name = "pbWaveForm";
            this.pbWaveForm.Size = new System.Drawing.Size(911, 148);
            this.pbWaveForm.TabIndex = 13;
            this.pbWaveForm.TabStop = false;
            this.pbWaveForm.Visible = false;
            // 
            // frmTweakFilters
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None;
            this.ClientSize = new System.Drawing.Size(924, 340);
            this.Controls.Add(this.pbWaveForm);
            this.Controls.Add(this.groupBox6);
            this.Controls.Add(this.groupBox5);
            this.Controls.Add(this.groupBox4);
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.groupBox2);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "frmTweakFilters";
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Text = "Stethoscope Sound Filters";
            this.Load += new System.EventHandler(this.frmTweakFilters_Load);
            ((System.ComponentModel.ISupportInitialize)(this.tbHPFBandwidth)).EndInit();
            this.groupBox5.ResumeLayout(false);
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbGain)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.tbLPFBandwidth)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox6.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pbWaveForm)).EndInit();
            this.ResumeLayout(false);

        }

        private System.Windows.Forms.TrackBar tbHPFBandwidth;
        private System.Windows.Forms.GroupBox groupBox5;
        private System.Windows.Forms.Label lblHPFBandwidth;
        private System.Windows.Forms.GroupBox groupBox4;
        private System.Windows.Forms.RadioButton rbHPFFirst;
        private System.Windows.Forms.RadioButton rbLPFFirst;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.Label lblGain;
        private System.Windows.Forms.TrackBar tbGain;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label lblLPFBandwidth;
        private System.Windows.Forms.TrackBar tbLPFBandwidth;
        private System.Windows.Forms.CheckBox chkLPF;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.CheckBox chkHPF;
        private SORangeBar.SORangeBar soRangeBar1;
        private System.Windows.Forms.GroupBox groupBox6;
        private System.Windows.Forms.Button btnPresetSaveNew;
        private System.Windows.Forms.Button btnPresetSave;
        private System.Windows.Forms.Button btnPresetDelete;
        private System.Windows.Forms.ComboBox cbPreset;
        private System.Windows.Forms.PictureBox pbWaveForm;

        private System.ComponentModel.IContainer components = null;
    }
}
