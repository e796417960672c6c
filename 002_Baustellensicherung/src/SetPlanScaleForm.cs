/*
 * Dialog that edits one integer, the N of a map scale 1:N, through MapScale. OK sets DialogResult
 * to OK only while the input holds a value; otherwise it marks the input red with an error text,
 * and the Enter handler clears both marks when a control gains focus.
 */
using System;
using System.Windows.Forms;
using Baustellensicherung.Utilities;

namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// Asks for the scale 1:N of the map section printed with the plan.
    /// </summary>
    public partial class SetPlanScaleForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        public SetPlanScaleForm()
        {
            InitializeComponent();

            this.Icon = Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS - Maßstab festlegen";
        }

        // ----------------------------------------------------------------------------
        /// <summary>
        /// The N of the scale 1:N; the caller sets the current scale before showing the dialog.
        /// </summary>
        public int MapScale
        {
            // Reads Value rather than ValueObject, so an emptied input still returns an int here;
            // only btnOK_Click tells the empty case apart.
            get { return this.mapScaleIntegerInput.Value; }
            set { this.mapScaleIntegerInput.Value = value; }
        }

        // ----------------------------------------------------------------------------
        private void btnOK_Click(object sender, EventArgs e)
        {
            // An emptied input has no value and is refused.
            if (this.mapScaleIntegerInput.ValueObject == null)
            {
                // DialogResult stays unset on this path, so the dialog remains open for
                // correction.
                this.highlighter.SetHighlightColor(this.mapScaleIntegerInput, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(this.mapScaleIntegerInput, "Der Maßstab muss angegeben werden!");
                return;
            }

            // DialogResult is set before Close so the caller can tell OK from Cancel.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        // ----------------------------------------------------------------------------
        private void resetErrorProviderOnFocus_Enter(object sender, EventArgs e)
        {
            // Clears the marks from btnOK_Click on whichever control raised Enter.
            Control c = sender as Control;
            highlighter.SetHighlightColor(c, DevComponents.DotNetBar.Validator.eHighlightColor.None);
            errorProvider.SetError(c, "");
        }

        // ----------------------------------------------------------------------------
        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }
    }
}
