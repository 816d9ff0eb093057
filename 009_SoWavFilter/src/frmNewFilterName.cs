/*
 * Builds a small fixed dialog in code whose OK and Cancel buttons close it through their
 * DialogResult. OK stays disabled until the box holds non-blank text, and its click stores the
 * trimmed text in newName.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace SoWavFilter
{
    /// <summary>
    /// Asks for the name of a new filter preset; OK (only with a name typed) leaves it in newName.
    /// </summary>
    public class frmNewFilterName : Form
    {
        public string newName;

        public frmNewFilterName()
        {
            var txtName = new TextBox { Name = "txtName", Location = new Point(12, 12), Width = 260 };
            var ok = new Button { Text = "OK", Location = new Point(116, 42), DialogResult = DialogResult.OK, Enabled = false };
            var cancel = new Button { Text = "Cancel", Location = new Point(197, 42), DialogResult = DialogResult.Cancel };
            // Blank or whitespace-only text keeps OK disabled.
            txtName.TextChanged += (s, e) => ok.Enabled = txtName.Text.Trim() != "";
            // On Cancel this never runs, so newName keeps its previous value (null on a new form).
            ok.Click += (s, e) => newName = txtName.Text.Trim();
            Controls.AddRange(new Control[] { txtName, ok, cancel });
            AcceptButton = ok;
            CancelButton = cancel;
            Text = "New Preset Name";
            ClientSize = new Size(284, 77);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = false;
            StartPosition = FormStartPosition.CenterParent;
        }
    }
}
