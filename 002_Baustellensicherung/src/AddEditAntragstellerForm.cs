/*
 * Creates or edits one applicant row in the addresses database. The constructor stores the
 * requested ID and gives the table adapter an SQLite connection. Load then fills the whole
 * Antragsteller table and either appends a new row (ID -1) or moves the binding source to the row
 * with that ID, so every bound control edits that current row. OK checks the required text fields,
 * pushes the logo and height into the row, commits the edit and saves it through the table adapter
 * manager. Cancel discards the pending edit, and the logo handlers change only the controls until
 * OK writes them.
 */
using System;
using System.Data;
using System.Windows.Forms;
using Baustellensicherung.Utilities;
using System.Drawing;
using Devart.Data.SQLite;

namespace Baustellensicherung
{
    // ============================================================================
    public partial class AddEditAntragstellerForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        private long intID;

        // ----------------------------------------------------------------------------
        public AddEditAntragstellerForm(long id)
        {
            // This must come first because the next statement indexes pbLogo.DataBindings, which
            // InitializeComponent creates.
            InitializeComponent();
            // Mono's Binding constructor drops formattingEnabled; without it the empty logo (DBNull,
            // no Image) throws in Load instead of being reported through BindingComplete.
            this.pbLogo.DataBindings["Image"].FormattingEnabled = true;

            // A value of -1 means a new applicant is created in Load; any other value is looked up
            // by the ID_antragsteller column.
            this.intID = id;
            // Iconfiles
            this.Icon = Utils.StandardFormIcon;
            this.Text = $"RENBEDOR-ABS - Antragsteller anlegen/ändern";

            string connectionString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.Adressen);
            // Load's Fill runs over this connection, so it has to be assigned here in the
            // constructor and not later.
            this.antragstellerTableAdapter.Connection = new SQLiteConnection(connectionString);
        }

        // ----------------------------------------------------------------------------
        private void AddEditAntragsteller_Load(object sender, EventArgs e)
        {
            // The whole table is loaded so that Find below can locate the row among the filled
            // rows. ClearBeforeFill, set in the designer, keeps a repeated fill from duplicating
            // rows.
            this.antragstellerTableAdapter.Fill(this.ds.Antragsteller);
            if (intID == -1)
            {
                var newAntragsteller = (DataRowView)this.antragstellerBindingSource.AddNew();
                this.antragstellerBindingSource.MoveLast();

                // The postal code input does not allow an empty state, so the new row starts at 0,
                // which the "0000" display format shows as 0000.
                newAntragsteller["Postleitzahl"] = 0;
            }
            else
            {
                // Find compares the ID column with intID across the loaded rows and returns that
                // row's index in the list.
                this.antragstellerBindingSource.Position = this.antragstellerBindingSource.Find("ID_antragsteller", intID);
            }
        }

        // ----------------------------------------------------------------------------
        private void btnOK_Click(object sender, EventArgs e)
        {
            // ValidateData checks every field before returning, so all empty fields are marked in
            // one pass rather than only the first.
            if (ValidateData() == true)
            {
                // Commits the pending edit of the current row to the table; without it UpdateAll
                // would not see the changes. Mono's EndEdit, unlike .NET's, does not pull the bound
                // values first, so the logo and height set in code are written here.
                this.pbLogo.DataBindings["Image"].WriteValue();
                this.logo_hoeheDoubleInput.DataBindings["ValueObject"].WriteValue();
                this.antragstellerBindingSource.EndEdit();
                try
                {
                    // With UpdateOrder set to InsertUpdateDelete, the manager writes inserted rows
                    // first, then changed rows, then deleted rows, all through the applicant
                    // adapter.
                    this.tableAdapterManager.UpdateAll(this.ds);
                }
                catch (Exception ex)
                {
                    DevComponents.DotNetBar.MessageBoxEx.Show("Fehler beim Speichern:\r\n" + ex.Message, "RENBEDOR-ABS",
                                                              MessageBoxButtons.OK, MessageBoxIcon.Error);
                    // The dialog stays open and the edited row is kept, so the user can correct
                    // the input and press OK again.
                    return;
                }

                // The caller of ShowDialog reads OK as the signal that the row was saved.
                this.DialogResult = DialogResult.OK;
                this.Close();
            }
        }

        // ----------------------------------------------------------------------------
        private bool ValidateData()
        {
            // Only the text fields are checked here; the postal code is limited to 0 to 9999 by
            // its control, and the logo is optional.
            bool result = true;

            // IsNullOrEmpty accepts a value made only of spaces, so such an entry passes.
            if (String.IsNullOrEmpty(firmaTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.firmaTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(firmaTextBoxX, "Der Name der Firma muss angegeben werden!");
                result = false;
            }

            if (String.IsNullOrEmpty(vornameTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.vornameTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(vornameTextBoxX, "Der Vorname muss angegeben werden!");
                result = false;
            }

            if (String.IsNullOrEmpty(nachnameTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.nachnameTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(nachnameTextBoxX, "Der Nachname muss angegeben werden!");
                result = false;
            }

            if (String.IsNullOrEmpty(strasseTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.strasseTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(strasseTextBoxX, "Die Straße muss angegeben werden!");
                result = false;
            }

            if (String.IsNullOrEmpty(hausnummerTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.hausnummerTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(hausnummerTextBoxX, "Die Hausnummer muss angegeben werden!");
                result = false;
            }

            if (String.IsNullOrEmpty(ortTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.ortTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(ortTextBoxX, "Der Ort muss angegeben werden!");
                result = false;
            }

            return result;
        }

        // ----------------------------------------------------------------------------
        private void resetErrorProviderOnFocus_Enter(object sender, EventArgs e)
        {
            // Every control wired to this handler is a form field, so focusing a field removes its
            // red highlight and its error icon until the next OK.
            Control c = sender as Control;
            highlighter.SetHighlightColor(c, DevComponents.DotNetBar.Validator.eHighlightColor.None);
            errorProvider.SetError(c, "");
        }

        // ----------------------------------------------------------------------------
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // For a row created by AddNew, cancelling the pending edit also removes that row from
            // the table.
            this.antragstellerBindingSource.CancelEdit();
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        // ----------------------------------------------------------------------------
        private void pbLogo_Click(object sender, EventArgs e)
        {
            if (this.openFileDialog.ShowDialog(this) == DialogResult.OK)
            {
                // Only the control changes here; the Logo column receives the image when OK writes
                // the Image binding.
                this.pbLogo.Image = Image.FromFile(this.openFileDialog.FileName);
                // A freshly chosen logo gets a default height of 1.5 cm, within the control's
                // range of 0.5 to 4.
                this.logo_hoeheDoubleInput.Value = 1.5;
            }
        }

        // ----------------------------------------------------------------------------
        private void btnClearLogo_Click(object sender, EventArgs e)
        {
            this.pbLogo.Image = null;
            // With no logo the height is cleared too, and OK writes that null into Logo_hoehe.
            this.logo_hoeheDoubleInput.ValueObject = null;
        }
    }
}
