/*
 * Shows a small dialog with the program title and its version, and the OK button closes it with
 * DialogResult.OK for a caller using ShowDialog.
 */
using System;
using System.Windows.Forms;
using Baustellensicherung.Utilities;

namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// Shows the program name and its version.
    /// </summary>
    public partial class InfoForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        public InfoForm()
        {
            InitializeComponent();

            // Icon and caption are set after InitializeComponent, so they replace any values the
            // designer assigned.
            this.Icon = Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS - Info";
            this.lblVersion.Text = "Version " + Utils.GetVersion(3);
        }

        // ----------------------------------------------------------------------------
        private void btnOK_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
    }
}
