using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using SydeLio;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using Devart.Data.SQLite;

namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// Manages the text blocks of the application: their number, title, text and whether the
    /// user may edit them, their inputs (TextbausteinEingabe) and the plans they belong to.
    /// All changes are saved to the ABS database on OK.
    /// </summary>
    public partial class TextbausteinForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        /// <summary>
        /// The IDs of the plans, in the order of the plan list.
        /// </summary>
        private List<long> lstRegelplanIDs = new List<long>();
        /// <summary>
        /// Next free IDs. The database takes the IDs as given, so new rows count on from the
        /// highest ID read, also past rows deleted in this session.
        /// </summary>
        private long nextTextbausteinID;
        private long nextEingabeID;
        /// <summary>
        /// False while the plan list is set from the data, so its check handler changes nothing.
        /// </summary>
        private bool bCallEventHandler = true;

        // ----------------------------------------------------------------------------
        public TextbausteinForm()
        {
            InitializeComponent();

            this.Icon = Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS - Textbausteine verwalten";

            // Sorted here, as Mono's BindingSource takes no sort while it is being initialised.
            this.textbausteinBindingSource.Sort = "Reihenfolge";
            this.textbausteinEingabeBindingSource.Sort = "Reigenfolge_gesamt, Reihenfolge";

            this.typColumn.DataSource = new[]
            {
                new { Typ = (int)InputTyp.ComboBox, Bezeichnung = "Auswahlliste" },
                new { Typ = (int)InputTyp.CheckBox, Bezeichnung = "Kontrollkästchen" },
                new { Typ = (int)InputTyp.SingleTextBox, Bezeichnung = "Textfeld" },
            };

            string connectionString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.ABS);
            this.regelplanTableAdapter.Connection = new SQLiteConnection(connectionString);
            this.textbausteinTableAdapter.Connection = new SQLiteConnection(connectionString);
            this.textbausteinEingabeTableAdapter.Connection = new SQLiteConnection(connectionString);
            this.regelplan_TextbausteinTableAdapter.Connection = new SQLiteConnection(connectionString);
        }

        // ----------------------------------------------------------------------------
        private void TextbausteinForm_Load(object sender, EventArgs e)
        {
            this.regelplanTableAdapter.Fill(this.ds.Regelplan);
            this.textbausteinEingabeTableAdapter.Fill(this.ds.TextbausteinEingabe);
            this.regelplan_TextbausteinTableAdapter.Fill(this.ds.Regelplan_Textbaustein);
            this.textbausteinTableAdapter.Fill(this.ds.Textbaustein);

            nextTextbausteinID = this.ds.Textbaustein.Select(x => x.ID_textbescheid).DefaultIfEmpty(0).Max() + 1;
            nextEingabeID = this.ds.TextbausteinEingabe.Select(x => x.ID_textbaustein_eingabe).DefaultIfEmpty(0).Max() + 1;

            foreach (BaustellensicherungDataSet.RegelplanRow row in this.ds.Regelplan.OrderBy(x => x.Kuerzel))
            {
                lstRegelplanIDs.Add(row.ID_regelplan);
                // The description may hold line breaks written as "|".
                this.lstRegelplaene.Items.Add(row.Kuerzel + " - " + row.Beschreibung.Replace("|", " "));
            }

            textbausteinBindingSource_CurrentChanged(null, null);
        }

        // ----------------------------------------------------------------------------
        private long? CurrentTextbausteinID
        {
            get
            {
                var current = (DataRowView)this.textbausteinBindingSource.Current;
                return current == null ? (long?)null : (long)current["ID_textbescheid"];
            }
        }

        // ----------------------------------------------------------------------------
        private void textbausteinBindingSource_CurrentChanged(object sender, EventArgs e)
        {
            // Shows the inputs and checks the plans of the text block now shown.
            long? id = CurrentTextbausteinID;
            this.textbausteinEingabeBindingSource.Filter = "FID_textbaustein = " + (id ?? -1);
            bCallEventHandler = false;
            for (int i = 0; i < lstRegelplanIDs.Count; i++)
            {
                this.lstRegelplaene.SetItemChecked(i, id != null
                    && this.ds.Regelplan_Textbaustein.Select($"FID_textbaustein = {id} AND FID_regelplan = {lstRegelplanIDs[i]}").Length > 0);
            }
            bCallEventHandler = true;
            this.lstRegelplaene.Enabled = id != null;
        }

        // ----------------------------------------------------------------------------
        private void lstRegelplaene_ItemCheck(object sender, ItemCheckEventArgs e)
        {
            long? id = CurrentTextbausteinID;
            if (bCallEventHandler && id != null)
            {
                string filter = $"FID_textbaustein = {id} AND FID_regelplan = {lstRegelplanIDs[e.Index]}";
                if (e.NewValue == CheckState.Checked)
                {
                    // A link removed in this session is still in the database, so it is restored
                    // rather than added again.
                    DataRow removed = this.ds.Regelplan_Textbaustein.Select(filter, "", DataViewRowState.Deleted).FirstOrDefault();
                    if (removed != null)
                    {
                        removed.RejectChanges();
                    }
                    else
                    {
                        this.ds.Regelplan_Textbaustein.Rows.Add(lstRegelplanIDs[e.Index], id);
                    }
                }
                else
                {
                    foreach (DataRow row in this.ds.Regelplan_Textbaustein.Select(filter))
                    {
                        row.Delete();
                    }
                }
            }
        }

        // ----------------------------------------------------------------------------
        private void btnNew_Click(object sender, EventArgs e)
        {
            long id = nextTextbausteinID++;
            var newTextbaustein = (DataRowView)this.textbausteinBindingSource.AddNew();
            newTextbaustein["ID_textbescheid"] = id;
            // A new block is numbered after the last one and carries no option.
            newTextbaustein["Reihenfolge"] = this.ds.Textbaustein.Where(x => x.RowState != DataRowState.Deleted)
                                                                 .Select(x => x.Reihenfolge).DefaultIfEmpty(0).Max() + 1;
            newTextbaustein["Titel"] = "";
            newTextbaustein["Text"] = "";
            newTextbaustein["Editierbar"] = true;
            newTextbaustein["SpecialProperty"] = (int)TextbausteinOption.NoOption;
            newTextbaustein.EndEdit();
            this.textbausteinBindingSource.Position = this.textbausteinBindingSource.Find("ID_textbescheid", id);
            this.titelTextBoxX.Focus();
        }

        // ----------------------------------------------------------------------------
        private void btnDelete_Click(object sender, EventArgs e)
        {
            if (this.textbausteinBindingSource.Current != null)
            {
                this.textbausteinBindingSource.EndEdit();
                var row = (BaustellensicherungDataSet.TextbausteinRow)((DataRowView)this.textbausteinBindingSource.Current).Row;
                if (MessageBoxEx.Show($"Wollen Sie den Textbaustein \"{row.Titel}\" wirklich löschen?", "RENBEDOR-ABS",
                                      MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                {
                    // The relations carry no cascade, so inputs and plan links go first.
                    foreach (DataRow child in row.GetTextbausteinEingabeRows())
                    {
                        child.Delete();
                    }
                    foreach (DataRow child in row.GetRegelplan_TextbausteinRows())
                    {
                        child.Delete();
                    }
                    this.textbausteinBindingSource.RemoveCurrent();
                }
            }
        }

        // ----------------------------------------------------------------------------
        private void btnNewEingabe_Click(object sender, EventArgs e)
        {
            long? id = CurrentTextbausteinID;
            if (id != null)
            {
                // A new input is a text field in a group of its own after the others.
                int group = this.ds.TextbausteinEingabe.Where(x => x.RowState != DataRowState.Deleted && (long)x["FID_textbaustein"] == id)
                                                       .Select(x => x.Reigenfolge_gesamt).DefaultIfEmpty(0).Max() + 1;
                // Columns: ID, text block, type, text, group, order in the group, label.
                this.ds.TextbausteinEingabe.Rows.Add(nextEingabeID++, id, (int)InputTyp.SingleTextBox, "", group, 1, "");
            }
        }

        // ----------------------------------------------------------------------------
        private void btnDeleteEingabe_Click(object sender, EventArgs e)
        {
            if (this.textbausteinEingabeBindingSource.Current != null)
            {
                this.textbausteinEingabeBindingSource.RemoveCurrent();
            }
        }

        // ----------------------------------------------------------------------------
        private void btnOK_Click(object sender, EventArgs e)
        {
            this.textbausteinEingabeBindingSource.EndEdit();
            this.textbausteinBindingSource.EndEdit();
            if (ValidateData() == true)
            {
                try
                {
                    // The manager inserts a text block before its inputs and plan links, and
                    // deletes them in the reverse order.
                    this.tableAdapterManager.UpdateAll(this.ds);
                }
                catch (Exception ex)
                {
                    MessageBoxEx.Show("Fehler beim Speichern:\r\n" + ex.Message, "RENBEDOR-ABS",
                                      MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }

                this.DialogResult = DialogResult.OK;
                this.Close();
            }
        }

        // ----------------------------------------------------------------------------
        /// <summary>
        /// Shows each new or changed text block in turn and checks its fields. The first one with
        /// an empty required field stays shown with its empty required fields marked.
        /// </summary>
        private bool ValidateData()
        {
            foreach (DataRow row in this.ds.Textbaustein.Select("", "", DataViewRowState.Added | DataViewRowState.ModifiedCurrent))
            {
                this.textbausteinBindingSource.Position = this.textbausteinBindingSource.Find("ID_textbescheid", row["ID_textbescheid"]);

                bool result = true;

                if (String.IsNullOrEmpty(titelTextBoxX.Text))
                {
                    this.highlighter.SetHighlightColor(this.titelTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                    this.errorProvider.SetError(titelTextBoxX, "Der Titel muss angegeben werden!");
                    result = false;
                }

                if (String.IsNullOrEmpty(textTextBoxX.Text))
                {
                    this.highlighter.SetHighlightColor(this.textTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                    this.errorProvider.SetError(textTextBoxX, "Der Text muss angegeben werden!");
                    result = false;
                }

                if (result == false)
                {
                    return false;
                }
            }

            return true;
        }

        // ----------------------------------------------------------------------------
        private void resetErrorProviderOnFocus_Enter(object sender, EventArgs e)
        {
            Control c = sender as Control;
            highlighter.SetHighlightColor(c, DevComponents.DotNetBar.Validator.eHighlightColor.None);
            errorProvider.SetError(c, "");
        }

        // ----------------------------------------------------------------------------
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Unsaved changes are dropped with the form.
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }
    }
}
