/*
 * Shows the applicants and the authorities of the address database, both read on Load through two
 * table adapters that share one connection string. Applicants are edited through a dialog opened
 * for an id, then the applicant list is read again and repositioned. Authorities are edited in
 * bound text boxes, and OK checks each added or changed row through the form's text boxes before
 * the whole table is written. Every write goes through Save, which shows a failure as a message
 * instead of passing the exception on.
 */
using System;
using System.Data;
using System.Windows.Forms;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using Devart.Data.SQLite;

namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// The address book: the applicants and the authorities of the address database.
    /// Applicants are added and changed in AddEditAntragstellerForm, which saves them itself;
    /// deletions are saved at once. New and changed authorities are saved on OK.
    /// </summary>
    public partial class StammdatenForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        public StammdatenForm()
        {
            InitializeComponent();

            this.Icon = Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS - Adressen verwalten";

            // Each adapter gets its own connection object built from the same address database
            // string; nothing opens them here, so Fill and Update open and close them around each
            // call.
            string connectionString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.Adressen);
            this.antragstellerTableAdapter.Connection = new SQLiteConnection(connectionString);
            this.adresseTableAdapter.Connection = new SQLiteConnection(connectionString);
        }

        // ----------------------------------------------------------------------------
        private void StammdatenForm_Load(object sender, EventArgs e)
        {
            // The authority table is read only here, while the applicant table is read again after
            // every dialog closed with OK.
            this.antragstellerTableAdapter.Fill(this.ds.Antragsteller);
            this.adresseTableAdapter.Fill(this.ds.Adresse);
        }

        #region Antragsteller

        // ----------------------------------------------------------------------------
        private void btnNewAntragsteller_Click(object sender, EventArgs e)
        {
            // The id -1 tells the dialog to create an applicant and tells EditAntragsteller to
            // select the last row afterwards.
            EditAntragsteller(-1);
        }

        // ----------------------------------------------------------------------------
        private void btnEditAntragsteller_Click(object sender, EventArgs e)
        {
            if (this.antragstellerBindingSource.Current != null)
            {
                // The boxed id is unboxed straight to long, so the column must hold Int64 values;
                // with an empty list nothing happens.
                EditAntragsteller((long)((DataRowView)this.antragstellerBindingSource.Current)["ID_antragsteller"]);
            }
        }

        // ----------------------------------------------------------------------------
        private void dgvAntragsteller_CellDoubleClick(object sender, DataGridViewCellEventArgs e)
        {
            // A double click on the header row changes nothing.
            if (e.RowIndex >= 0)
            {
                // This reuses the edit button's handler, which opens whatever row the binding
                // source has as current.
                btnEditAntragsteller_Click(sender, e);
            }
        }

        // ----------------------------------------------------------------------------
        /// <summary>
        /// Opens the applicant dialog for the id (-1 for a new applicant). That dialog saves on
        /// OK, so the list is read again afterwards.
        /// </summary>
        private void EditAntragsteller(long id)
        {
            using (AddEditAntragstellerForm frm = new AddEditAntragstellerForm(id))
            {
                if (frm.ShowDialog(this) == DialogResult.OK)
                {
                    // The dialog has already written its changes, so the table is read again to
                    // show them.
                    this.antragstellerTableAdapter.Fill(this.ds.Antragsteller);
                    if (id == -1)
                    {
                        this.antragstellerBindingSource.MoveLast();
                    }
                    else
                    {
                        // Find returns the list index of the row whose ID_antragsteller equals id,
                        // for example 3 if that applicant is the fourth row shown.
                        this.antragstellerBindingSource.Position = this.antragstellerBindingSource.Find("ID_antragsteller", id);
                    }
                }
            }
        }

        // ----------------------------------------------------------------------------
        private void btnDeleteAntragsteller_Click(object sender, EventArgs e)
        {
            if (this.antragstellerBindingSource.Current != null)
            {
                // The DataRow is taken before RemoveCurrent, because Current then moves to another
                // row while this one stays in the table marked Deleted.
                DataRow row = ((DataRowView)this.antragstellerBindingSource.Current).Row;
                if (MessageBoxEx.Show($"Wollen Sie den Antragsteller \"{row["Firma"]}\" wirklich löschen?", "RENBEDOR-ABS",
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    this.antragstellerBindingSource.RemoveCurrent();
                    // Passing the single row writes only its DELETE; authority edits still pending
                    // are not touched by this call.
                    Save(() => this.antragstellerTableAdapter.Update(row));
                }
            }
        }

        #endregion

        #region Behörden

        // ----------------------------------------------------------------------------
        private void btnNewAdresse_Click(object sender, EventArgs e)
        {
            var newAdresse = (DataRowView)this.adresseBindingSource.AddNew();
            // The required columns start empty instead of null, so the new row can be left for
            // another one before OK checks it. The postcode input allows no empty state, as in
            // the applicant dialog.
            newAdresse["Bezeichnung"] = "";
            newAdresse["Strasse"] = "";
            newAdresse["Hausnummer"] = "";
            newAdresse["Ort"] = "";
            newAdresse["Postleitzahl"] = 0;
            // EndEdit commits the new row to the table, so Find can locate it and ValidateData
            // sees it as Added.
            newAdresse.EndEdit();
            // Finding by ID_adresse places the binding source on the new row wherever it appears
            // in the list, so the text boxes show it.
            this.adresseBindingSource.Position = this.adresseBindingSource.Find("ID_adresse", newAdresse["ID_adresse"]);
            this.bezeichnungTextBoxX.Focus();
        }

        // ----------------------------------------------------------------------------
        private void btnDeleteAdresse_Click(object sender, EventArgs e)
        {
            if (this.adresseBindingSource.Current != null)
            {
                // Pending text box edits are committed first, so the name in the question matches
                // what is shown.
                this.adresseBindingSource.EndEdit();
                DataRow row = ((DataRowView)this.adresseBindingSource.Current).Row;
                if (MessageBoxEx.Show($"Wollen Sie die Behörde \"{row["Bezeichnung"]}\" wirklich löschen?", "RENBEDOR-ABS",
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    // Only this row is written; a row not saved yet just disappears.
                    this.adresseBindingSource.RemoveCurrent();
                    Save(() => this.adresseTableAdapter.Update(row));
                }
            }
        }

        // ----------------------------------------------------------------------------
        private void btnOK_Click(object sender, EventArgs e)
        {
            // Committing the current row's edits first marks that row as changed, so ValidateData
            // checks it too.
            this.adresseBindingSource.EndEdit();
            if (ValidateData() == true)
            {
                // Writing the whole table sends every added, changed and deleted authority row in
                // one Update call.
                Save(() => this.adresseTableAdapter.Update(this.ds.Adresse));

                this.DialogResult = DialogResult.OK;
                this.Close();
            }
        }

        // ----------------------------------------------------------------------------
        /// <summary>
        /// Shows each new or changed authority in turn and checks its fields. The first one with
        /// an empty required field stays shown with its empty required fields marked.
        /// </summary>
        private bool ValidateData()
        {
            // Deleted rows are left out because the state mask names only added and changed rows;
            // the empty filter and sort select all rows in those states.
            foreach (DataRow row in this.ds.Adresse.Select("", "", DataViewRowState.Added | DataViewRowState.ModifiedCurrent))
            {
                // ValidateAdresse reads the text boxes, not the row, so the binding source must
                // show this row before the check.
                this.adresseBindingSource.Position = this.adresseBindingSource.Find("ID_adresse", row["ID_adresse"]);
                if (ValidateAdresse() == false)
                {
                    // Checking stops at the first failing row, leaving it shown for correction;
                    // later rows are not checked.
                    return false;
                }
            }

            return true;
        }

        // ----------------------------------------------------------------------------
        private bool ValidateAdresse()
        {
            // Every check runs, so all empty required fields are marked at once. The contact
            // person is optional.
            bool result = true;

            // Only an empty text fails: a name of a single space " " passes this check.
            if (String.IsNullOrEmpty(bezeichnungTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.bezeichnungTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(bezeichnungTextBoxX, "Die Bezeichnung der Behörde muss angegeben werden!");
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

            // False if at least one of the four required boxes is empty.
            return result;
        }

        #endregion

        // ----------------------------------------------------------------------------
        private void Save(Func<int> update)
        {
            try
            {
                // The row count the update returns is discarded.
                update();
            }
            catch (Exception ex)
            {
                // The exception is not passed on, so the caller continues exactly as after a
                // successful write.
                MessageBoxEx.Show("Fehler beim Speichern:\r\n" + ex.Message, "RENBEDOR-ABS",
                                  MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        // ----------------------------------------------------------------------------
        private void resetErrorProviderOnFocus_Enter(object sender, EventArgs e)
        {
            Control c = sender as Control;
            // Entering a field clears its red highlight and error text, so the markers set by
            // ValidateAdresse disappear once the user starts correcting that field.
            highlighter.SetHighlightColor(c, DevComponents.DotNetBar.Validator.eHighlightColor.None);
            errorProvider.SetError(c, "");
        }

        // ----------------------------------------------------------------------------
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Authorities not saved yet are dropped with the form.
            this.DialogResult = DialogResult.Cancel;
            // Closing with Cancel writes nothing, so changes to authorities made since the last OK
            // are not stored.
            this.Close();
        }
    }
}
