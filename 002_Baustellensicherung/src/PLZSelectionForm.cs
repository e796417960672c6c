/*
 * Shows a dialog in which the user picks one entry from a drop-down list. One public constructor
 * fills it with town names and the other with postcodes, and each records which kind it offers in
 * bSelectOrt. Both first run the private constructor that builds the controls. OK refuses an empty
 * choice by marking the list with a red highlight and an error message. Otherwise it stores the
 * choice in SelectedOrt or SelectedPLZ and closes with DialogResult.OK. Entering the list clears
 * the marks.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Baustellensicherung.Utilities;

namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// Lets the user pick one of several towns of a postcode, or one of several postcodes of a
    /// town. Nothing is preselected.
    /// </summary>
    public partial class PLZSelectionForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        /// <summary>
        /// True when towns are offered, false when postcodes are.
        /// </summary>
        private bool bSelectOrt;

        // ----------------------------------------------------------------------------
        /// <summary>
        /// Offers the towns that share the postcode plz.
        /// </summary>
        public PLZSelectionForm(List<string> lstOrte, int plz) : this()
        {
            this.bSelectOrt = true;
            this.lblInfo.Text = $"Zur Postleitzahl {plz} gibt es mehrere Orte. Bitte wählen Sie einen Ort aus:";
            // The towns are stored as strings, which btnOK_Click casts back with (string).
            this.selectionComboBoxEx.Items.AddRange(lstOrte.ToArray());
        }

        // ----------------------------------------------------------------------------
        /// <summary>
        /// Offers the postcodes found for the town ort.
        /// </summary>
        public PLZSelectionForm(List<int> lstPLZ, string ort) : this()
        {
            this.bSelectOrt = false;
            this.lblInfo.Text = $"Zum Ort {ort} gibt es mehrere Postleitzahlen. Bitte wählen Sie eine Postleitzahl aus:";
            foreach (int plz in lstPLZ)
            {
                // The postcodes are added as boxed ints because btnOK_Click unboxes them with
                // (int). Items of any other type would make that cast throw.
                this.selectionComboBoxEx.Items.Add(plz);
            }
        }

        // ----------------------------------------------------------------------------
        private PLZSelectionForm()
        {
            // The private constructor runs before the public constructors' bodies, so the label
            // and the list exist when those bodies fill them.
            InitializeComponent();

            this.Icon = Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS - Auswahl";
        }

        // ----------------------------------------------------------------------------
        public string SelectedOrt { get; private set; }

        // ----------------------------------------------------------------------------
        public int SelectedPLZ { get; private set; }

        // ----------------------------------------------------------------------------
        private void btnOK_Click(object sender, EventArgs e)
        {
            // The list is a DropDownList with no preselection. Pressing OK, or Enter since OK is
            // the AcceptButton, before choosing an entry ends here, and the dialog stays open.
            if (this.selectionComboBoxEx.SelectedItem == null)
            {
                this.highlighter.SetHighlightColor(this.selectionComboBoxEx, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(this.selectionComboBoxEx, bSelectOrt ? "Es muss ein Ort ausgewählt werden!" : "Es muss eine Postleitzahl ausgewählt werden!");
                return;
            }

            if (bSelectOrt)
            {
                // Only one property is set. In town mode SelectedPLZ stays 0, and in postcode mode
                // SelectedOrt stays null.
                this.SelectedOrt = (string)this.selectionComboBoxEx.SelectedItem;
            }
            else
            {
                this.SelectedPLZ = (int)this.selectionComboBoxEx.SelectedItem;
            }

            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        // ----------------------------------------------------------------------------
        private void resetErrorProviderOnFocus_Enter(object sender, EventArgs e)
        {
            // Within this form, the list is the only control wired to this handler, so sender is
            // the list.
            Control c = sender as Control;
            highlighter.SetHighlightColor(c, DevComponents.DotNetBar.Validator.eHighlightColor.None);
            // An empty string removes the error icon that btnOK_Click set.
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
