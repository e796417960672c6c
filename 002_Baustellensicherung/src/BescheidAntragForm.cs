/*
 * Lets the user choose an applicant, an authority and a set of text blocks for an application
 * text, and writes those choices back into the ConstructionSettings object given through
 * BaustellenSettings. On Load the form fills two typed DataSets from two SQLite databases and
 * restores the address selection and options from the settings. It then builds one table row per
 * text block in tlp through ResetAllTextbausteine, which asks GetSpecialTextbausteinText and
 * TextbausteinRelatesToRegelPlan for each row's text, visibility and default check state.
 * SetupTableLayoutPanel then reapplies saved check states and input values. btnOK_Click validates
 * the choices and rebuilds PDFListTextbausteine from lstTextbaustein, so the settings object is
 * the state shared with the caller.
 */
using SydeLio;
using Baustellensicherung.AdressenDataSetTableAdapters;
using Baustellensicherung.BaustellensicherungDataSetTableAdapters;
using TableAdapterManager = Baustellensicherung.BaustellensicherungDataSetTableAdapters.TableAdapterManager;
using Baustellensicherung.Controls;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar.Metro;
using Devart.Data.SQLite;
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using TalviNo;
using Padding = System.Windows.Forms.Padding;

namespace Baustellensicherung
{
    /// <summary>
    /// Dialog whose caller passes the Regelplan list to the constructor, assigns BaustellenSettings
    /// before showing it, and reads the updated settings after DialogResult.OK; the Cancel path
    /// leaves the settings object untouched.
    /// </summary>
    public class BescheidAntragForm : MetroForm
    {
        /// <summary>
        /// Regelplan values passed in by the caller. Every conditional text and default check state
        /// is decided by Contains checks against this list, and the form never modifies it.
        /// </summary>
        private List<Regelplan> lstRegelplan;
        /// <summary>
        /// Shared with the caller: it is read on Load and while building texts, and it is written
        /// only in btnOK_Click after validation passes.
        /// </summary>
        private ConstructionSettings baustellenSettings;
        /// <summary>
        /// One entry per text block row currently in tlp, in Reihenfolge order.
        /// ResetAllTextbausteine clears and refills it, and validation, saving and both hide
        /// options iterate it.
        /// </summary>
        private List<Textbaustein> lstTextbaustein = new List<Textbaustein>();

        /// <summary>
        /// Must be assigned before the form loads, because Load, GetSpecialTextbausteinText and
        /// TextbausteinRelatesToRegelPlan dereference the field without checks.
        /// </summary>
        public ConstructionSettings BaustellenSettings
        {
            get
            {
                return baustellenSettings;
            }
            set
            {
                // Rejecting null here keeps every later dereference of baustellenSettings from
                // failing inside Load or the text builders.
                if (value == null)
                {
                    throw new Exception("BaustellenSettings object must not be null!");
                }
                else
                {
                    baustellenSettings = value;
                }
            }
        }

        /// <summary>
        /// Stores the plan list, sets icon and title, and hooks the wheel and hide-option handlers.
        /// No data is read here; that happens in BescheidAntragForm_Load.
        /// </summary>
        public BescheidAntragForm(List<Regelplan> lstRP)
        {
            InitializeComponent();

            Icon = Utils.StandardFormIcon;

            // Set after InitializeComponent, which assigns a single space to Text, so this title
            // is the one shown.
            base.Text = "RENBEDOR-ABS - Textbausteine für Bescheidantrag auswählen";

            // Only the reference is stored, so the form sees the caller's list object.
            lstRegelplan = lstRP;

            // The form itself receives the wheel events. The handler moves focus to the scroll
            // panel so that the wheel scrolls the text block table.
            this.MouseWheel += BescheidAntragForm_MouseWheel;
            // These handlers are subscribed after InitializeComponent, so assigning the saved
            // Checked values in the designer code does not run them before lstTextbaustein exists.
            cbHideInactiveTBs.CheckedChanged += CbHideInactiveTBs_CheckedChanged;
            cbHideStandardTBs.CheckedChanged += CbHideStandardTBs_CheckedChanged;
        }

        /// <summary>
        /// Gives focus to pnlExScrol so that the following wheel input scrolls it rather than
        /// another control.
        /// </summary>
        private void BescheidAntragForm_MouseWheel(object sender, MouseEventArgs e)
        {
            pnlExScrol.Focus();
        }

        private void BescheidAntragForm_Load(object sender, EventArgs e)
        {
            // Restores the bounds saved in BescheidAntragForm_FormClosed. The maximized flag is
            // applied last, so the restored size becomes the window's normal bounds.
            Size = Properties.Settings.Default.TextbausteineFormSize;
            Location = Properties.Settings.Default.TextbausteineFormLocation;
            if (Properties.Settings.Default.TextbausteineFormMaximized)
            {
                WindowState = FormWindowState.Maximized;
            }

            string connectionString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.ABS);

            // Each adapter gets its own connection built from the same string. These four read the
            // database returned for DatabaseType.ABS; the two below read the one returned for
            // DatabaseType.Adressen.
            regelplanTableAdapter.Connection = new SQLiteConnection(connectionString);
            textbausteinTableAdapter.Connection = new SQLiteConnection(connectionString);
            textbausteinEingabeTableAdapter.Connection = new SQLiteConnection(connectionString);
            regelplan_TextbausteinTableAdapter.Connection = new SQLiteConnection(connectionString);

            connectionString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.Adressen);

            adresseTableAdapter.Connection = new SQLiteConnection(connectionString);
            antragstellerTableAdapter.Connection = new SQLiteConnection(connectionString);

            // The tables must be filled before the binding source lookups below and before
            // ResetAllTextbausteine, which reads ds.Textbaustein and its child rows.
            adresseTableAdapter.Fill(adressDS.Adresse);
            antragstellerTableAdapter.Fill(adressDS.Antragsteller);

            regelplanTableAdapter.Fill(ds.Regelplan);
            textbausteinTableAdapter.Fill(ds.Textbaustein);
            textbausteinEingabeTableAdapter.Fill(ds.TextbausteinEingabe);
            // Regelplan_Textbaustein and TextbausteinEingabe are loaded so that
            // GetRegelplan_TextbausteinRows and GetTextbausteinEingabeRows have child rows to
            // return later.
            regelplan_TextbausteinTableAdapter.Fill(ds.Regelplan_Textbaustein);

            // Appends to the label's designer text, so the plan list follows the fixed prefix.
            lblRegelplaene.Text += Utils.GetRegelplanString(lstRegelplan, ds);

            //Antragsteller und Behörde auswählen aus Settings

            if (-1 != baustellenSettings.PDFIDAntragsteller)
            {
                // In the settings, -1 means no saved choice. Find returns -1 when the saved ID is
                // no longer in the table, and in that case the binding source keeps its current
                // position.
                int index = antragstellerBindingSource.Find("ID_antragsteller", baustellenSettings.PDFIDAntragsteller);
                if (-1 != index)
                {
                    antragstellerBindingSource.Position = index;
                }
            }

            if (-1 != baustellenSettings.PDFIDBehoerde)
            {
                // Same lookup as for the applicant, applied to the authority combo through
                // adresseBindingSource.
                int index = adresseBindingSource.Find("ID_adresse", baustellenSettings.PDFIDBehoerde);
                if (-1 != index)
                {
                    adresseBindingSource.Position = index;
                }
            }

            // The designer checks this box by default, and the saved flag overrides that default.
            cbIncludeRegelplaene.Checked = baustellenSettings.PDFIncludeRegelplan;

            // When map inclusion was saved as off, cbIncludeMap keeps its designer state, which is
            // unchecked.
            if (baustellenSettings.PDFIncludeMap)
            {
                // The box is disabled with a warning only when both corners of the map selection
                // are empty. If either corner is set, the saved flag is applied.
                if (baustellenSettings.SelectionTopLeftPosition.IsEmpty == true)
                {
                    if (baustellenSettings.SelectionBottomRightPosition.IsEmpty == true)
                    {
                        warningProvider.SetError(cbIncludeMap, "Es wurde kein Kartenausschnitt für den Antrag ausgewählt! Bitte markieren Sie zuerst auf der Karte einen Ausschnitt um diesen im Antragstext zu inkludieren.");
                        cbIncludeMap.Checked = false;
                        // Disabling the box stops a map from being requested when no map section
                        // exists.
                        cbIncludeMap.Enabled = false;
                    }
                    else
                    {
                        cbIncludeMap.Checked = baustellenSettings.PDFIncludeMap;
                    }
                }
                else
                {
                    cbIncludeMap.Checked = baustellenSettings.PDFIncludeMap;
                }
            }

            // Runs last because it needs the filled tables and the settings.
            SetupTableLayoutPanel();
        }

        /// <summary>
        /// Builds the text block rows, applies the hide options, then overlays the selections and
        /// input values saved in PDFListTextbausteine.
        /// </summary>
        private void SetupTableLayoutPanel()
        {
            tlp.BackColor = Color.White;

            // Creates all rows and lstTextbaustein with default check states; everything after
            // this call overrides those defaults.
            ResetAllTextbausteine();

            // Called directly with null arguments because neither handler reads sender or e. This
            // applies the current hide options to the freshly built rows.
            CbHideStandardTBs_CheckedChanged(null, null);
            CbHideInactiveTBs_CheckedChanged(null, null);

            //Checkstatus aus Settings laden
            if (baustellenSettings.PDFListTextbausteine.Count > 0)
            {
                // Only saved entries whose TextbausteinID matches a built row are applied, so
                // blocks that GetSpecialTextbausteinText dropped are skipped. SingleOrDefault
                // throws if two rows share one ID_textbescheid.
                foreach (TextbausteinSave tbs in baustellenSettings.PDFListTextbausteine)
                {
                    Textbaustein textbaustein = lstTextbaustein.SingleOrDefault(x => x.TextbausteinDataRow.ID_textbescheid == tbs.TextbausteinID);

                    if (textbaustein != null)
                    {
                        // Non-editable blocks keep the check state set by ResetAllTextbausteine;
                        // only editable ones take the saved selection and inputs.
                        if (textbaustein.TextbausteinDataRow.Editierbar)
                        {
                            textbaustein.CheckBox.Checked = tbs.TextbausteinIsSelected;

                            if (tbs.LstInputSettings != null)
                            {
                                foreach (TextbausteinInputSave inputSet in tbs.LstInputSettings)
                                {
                                    // Each saved input is matched to its control by Reihenfolge,
                                    // the zero-based group index set in ResetAllTextbausteine.
                                    // Single throws if no control, or more than one, carries that
                                    // index, so saved data has to match the current
                                    // TextbausteinEingabe rows.
                                    switch ((InputTyp)inputSet.InputTyp)
                                    {
                                        case InputTyp.ComboBox:
                                            if (textbaustein.LstCombos != null)
                                            {
                                                // Setting SelectedValue selects the combo item whose
                                                // ID column equals the saved value.
                                                textbaustein.LstCombos.Single(x => x.Reihenfolge == inputSet.Reihenfolge).SelectedValue = inputSet.IDTextbausteinEingabe;
                                            }
                                            break;
                                        case InputTyp.SingleTextBox:
                                            if (textbaustein.LstTextBoxes != null)
                                            {
                                                textbaustein.LstTextBoxes.Single(x => x.Reihenfolge == inputSet.Reihenfolge).Text = inputSet.TextBoxText;
                                            }
                                            break;
                                        case InputTyp.CheckBox:
                                            if (textbaustein.LstCheckBoxes != null)
                                            {
                                                textbaustein.LstCheckBoxes.Single(x => x.Reihenfolge == inputSet.Reihenfolge).Checked = inputSet.CheckboxChecked;
                                            }
                                            break;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            tlp.ResumeLayout();
        }

        /// <summary>
        /// Rebuilds the text block table from ds.Textbaustein. Each kept row gets a selection
        /// checkbox, its Reihenfolge number, its title, a read-only text box and, for editable rows
        /// with input definitions, a nested input table. GetSpecialTextbausteinText decides per row
        /// whether the row is dropped, whether its checkbox is hidden, and which text replaces the
        /// stored one. It runs on Load and from btnResetAll_Click, and it never reads the saved
        /// settings list.
        /// </summary>
        private void ResetAllTextbausteine()
        {
            lblMainHeader.Text = @"<div align = ""center"">Auswahl der Textbausteine für den Bescheidantrag (Bei gelb markierten Feldern sind zusätzliche Angaben erforderlich!)</div>";

            // The list is cleared first so it stays in step with tlp. All of tlp's controls, row
            // styles and row count are removed below, including the sample header and row placed
            // there by the designer.
            lstTextbaustein.Clear();
            // Layout stays suspended while rows are added and is resumed once at the end, so the
            // table is not laid out after every control.
            tlp.SuspendLayout();
            while (tlp.Controls.Count > 0)
            {
                tlp.Controls.RemoveAt(tlp.Controls.Count - 1);
            }
            tlp.RowStyles.Clear();
            tlp.RowCount = 0;

            // Ordering by Reihenfolge makes both the table and lstTextbaustein follow that column
            // instead of storage order.
            foreach (BaustellensicherungDataSet.TextbausteinRow tbRow in ds.Textbaustein.OrderBy(x => x.Reihenfolge))
            {
                // These three flags are set as out parameters by GetSpecialTextbausteinText, which
                // may also change tbRow.Editierbar. That call therefore has to precede the
                // Editierbar check below.
                bool hideCheckbox;
                bool ignoreTextbaustein;
                bool setCustomText;

                //Gewisse Textbausteine sollen nur inkludiert/ausgeblendet werden wenn der Kunde diese wünscht
                string specialText = GetSpecialTextbausteinText(tbRow, out hideCheckbox, out ignoreTextbaustein, out setCustomText);

                // A dropped row gets no table row and no lstTextbaustein entry, so it is neither
                // shown, validated nor saved.
                if (ignoreTextbaustein == false)
                {
                    // Each kept block adds one auto-sized row, so RowStyles.Count - 1 is that
                    // row's index and serves as the row argument for every cell below.
                    tlp.RowStyles.Add(new RowStyle(SizeType.AutoSize));
                    tlp.RowCount++;

                    //Erste Spalte für Checkbox
                    TextbausteinInputCheckBoxX checkbox = Utils.GetCheckbox();
                    checkbox.TabStop = false;
                    tlp.Controls.Add(checkbox, 0, tlp.RowStyles.Count - 1);
                    // The checkbox starts checked; its final state is set after the row is built.
                    checkbox.Checked = true;

                    LabelX LabelAbkuerzung = Utils.GetLabel();
                    // The number column shows Reihenfolge, which is also the number btnOK_Click
                    // lists for blocks with missing input.
                    LabelAbkuerzung.Text = tbRow.Reihenfolge.ToString();
                    tlp.Controls.Add(LabelAbkuerzung, 1, tlp.RowStyles.Count - 1);

                    LabelX labelTitel = Utils.GetLabel();
                    labelTitel.Text = tbRow.Titel;
                    labelTitel.WordWrap = true;
                    labelTitel.PaddingLeft = 5;
                    labelTitel.PaddingRight = 5;
                    labelTitel.PaddingTop = 5;
                    labelTitel.PaddingBottom = 5;
                    tlp.Controls.Add(labelTitel, 2, tlp.RowStyles.Count - 1);

                    //TB in der Spalte 3 anlegen
                    if (tbRow.Editierbar)
                    {
                        // Editable blocks still get a read-only text box; their variable parts are
                        // entered through the input controls in column 4.
                        TextBoxX textBox = Utils.GetTextbox();
                        textBox.ReadOnly = true;
                        // For editable rows the special text is used only when setCustomText is
                        // true. In every other case a text returned by GetSpecialTextbausteinText
                        // is ignored and the stored Text is shown.
                        if (setCustomText)
                        {
                            textBox.Text = specialText;
                            // This writes into the in-memory DataSet only. Because ds is filled
                            // once in Load, a later reset starts from this replaced text.
                            tbRow.Text = specialText;
                        }
                        else
                        {
                            textBox.Text = tbRow.Text;
                        }

                        #region Fusszeilen

                        // Rows whose SpecialProperty contains the AlwaysVisible bit get a
                        // clearance time table appended to their text.
                        if ((tbRow.SpecialProperty & (int)TextbausteinOption.AlwaysVisible) == (int)TextbausteinOption.AlwaysVisible)
                        {
                            // The length is the construction length plus 50 m, rounded up to the
                            // next multiple of 50. Example: a LengthBaufeld of 120 gives 170, then
                            // ceil(170 / 50) * 50 = 200; a length of 100 gives exactly 150.
                            double length = baustellenSettings.LengthBaufeld + 50;
                            length = Math.Ceiling(length / 50) * 50;

                            // The other three divisors are the labelled speeds divided by 3.6,
                            // that is, in metres per second, so each value is the travel time
                            // rounded up to whole seconds. The 18 km/h line divides by 5 and adds
                            // 4 before rounding. For 200 m the results are 44, 24, 15 and 11
                            // seconds.
                            double seconds18 = Math.Ceiling((length / 5) + 4);
                            double seconds30 = Math.Ceiling(length / 8.333333333333334);
                            double seconds50 = Math.Ceiling(length / 13.88888888888889);
                            double seconds70 = Math.Ceiling(length / 19.444444444444443);

                            textBox.Text += string.Format("\r\n\r\nRäumzeiten für den Räumweg von {0} m:\r\n\r\n", length);
                            textBox.Text += string.Format("Bei 18 km/h (Radfahrer): {0} sek\r\n", seconds18);
                            textBox.Text += string.Format("Bei 30 km/h: {0} sek\r\n", seconds30);
                            textBox.Text += string.Format("Bei 50 km/h: {0} sek\r\n", seconds50);
                            textBox.Text += string.Format("Bei 70 km/h: {0} sek\r\n\r\n", seconds70);
                            textBox.Text += "Richtwerte für die Umlaufzeit:\r\n\r\n";
                            textBox.Text += "Räumweg:  50 m, Umlaufzeit: 120 sek\r\n";
                            textBox.Text += "Räumweg: 200 m, Umlaufzeit: 180 sek\r\n";
                            textBox.Text += "Räumweg: 400 m, Umlaufzeit: 240 sek\r\n";
                            textBox.Text += "Räumweg: 600 m, Umlaufzeit: 300 sek\r\n";
                        }
                        #endregion Fusszeilen

                        // Column 3 holds the text. Column 4 is filled only when input definitions
                        // exist.
                        tlp.Controls.Add(textBox, 3, tlp.RowStyles.Count - 1);

                        // SetInvisibleIfNotChecked copies the current hide-inactive option, so the
                        // new row starts consistent with it.
                        Textbaustein tb = new Textbaustein(tbRow, hideCheckbox)
                        {
                            CheckBox = checkbox,
                            TextBox = textBox,
                            AbkLabel = LabelAbkuerzung,
                            TitleLabel = labelTitel,
                            SetInvisibleIfNotChecked = cbHideInactiveTBs.Checked,
                        };

                        #region Eingabefelder der Textbausteine

                        // Input definitions are grouped by Reigenfolge_gesamt. Each group becomes
                        // one row of the nested table, and the group key later identifies the
                        // inputs when they are saved and restored.
                        var listInput = tbRow.GetTextbausteinEingabeRows()
                            .OrderBy(x => x.Reigenfolge_gesamt)
                            .GroupBy(x => x.Reigenfolge_gesamt);

                        // Count enumerates the grouping, so it is the number of groups, not the
                        // number of definition rows.
                        int count = listInput.Count();

                        if (count > 0)
                        {
                            // One empty placeholder is added per group, keyed by key - 1. Group
                            // keys are distinct, so Add cannot collide. Example: groups 1 and 2
                            // give keys 0 and 1.
                            Dictionary<int, string> dictPlaceholderText = new Dictionary<int, string>(count);
                            List<TextbausteinInputComboBoxEx> lstCombos = new List<TextbausteinInputComboBoxEx>();
                            List<TextbausteinInputCheckBoxX> lstCheckboxes = new List<TextbausteinInputCheckBoxX>();
                            List<TextbausteinInputTextBoxX> lstTextBoxes = new List<TextbausteinInputTextBoxX>();

                            // Nested table with two columns: an auto-sized label column and a
                            // column that takes the remaining width.
                            TableLayoutPanelFlickerFree tlp_Inputs = new TableLayoutPanelFlickerFree();
                            tlp_Inputs.Margin = new Padding(0);
                            tlp_Inputs.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single;
                            tlp_Inputs.Size = new Size(200, 30);
                            tlp_Inputs.Dock = DockStyle.Fill;
                            tlp_Inputs.ColumnStyles.Add(new ColumnStyle(SizeType.AutoSize));
                            tlp_Inputs.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
                            tlp_Inputs.ColumnCount = 2;
                            tlp_Inputs.BackColor = Utils.ColorInputBackground;

                            // One auto-sized row style is added per group, so the style count
                            // matches the row index used below.
                            for (int i = 0; i < count; i++)
                            {
                                tlp_Inputs.RowStyles.Add(new RowStyle(SizeType.AutoSize));
                            }
                            tlp_Inputs.RowCount = count;

                            int row = 0;
                            foreach (var group in listInput)
                            {
                                dictPlaceholderText.Add(group.Key - 1, "");

                                // Type and label text are taken from the first definition in the
                                // group, so all definitions of one group are built as the same
                                // input type.
                                InputTyp einstellung = (InputTyp)group.First().Typ;
                                string labelText = group.First().Erklaeung;

                                LabelX label;
                                label = Utils.GetLabel();
                                label.TextAlignment = System.Drawing.StringAlignment.Near;
                                label.TextLineAlignment = System.Drawing.StringAlignment.Center;
                                label.AutoSize = true;
                                label.Margin = new Padding(3);
                                label.Anchor = AnchorStyles.Left;
                                label.Text = labelText;
                                tlp_Inputs.Controls.Add(label, 0, row);

                                // A combo turns all definitions of the group into items of one
                                // list. Text boxes and checkboxes create one control per
                                // definition, and all of those are added to the same row.
                                switch (einstellung)
                                {
                                    case InputTyp.ComboBox:
                                        TextbausteinInputComboBoxEx cbox = new TextbausteinInputComboBoxEx();
                                        // Wheel input is switched off on the combo, so scrolling
                                        // the table over it does not change the selection.
                                        cbox.MouseWheelEnabled = false;
                                        cbox.ItemTooltip = toolTip;
                                        cbox.FocusCuesEnabled = false;
                                        cbox.DropDownStyle = ComboBoxStyle.DropDownList;
                                        cbox.DropDownWidth = 500;
                                        cbox.Dock = DockStyle.Fill;
                                        cbox.WatermarkText = "Bitte auswählen!";
                                        cbox.Style = eDotNetBarStyle.StyleManagerControlled;
                                        cbox.WatermarkBehavior = eWatermarkBehavior.HideNonEmpty;
                                        cbox.ForeColor = Color.Black;
                                        cbox.DrawMode = DrawMode.OwnerDrawFixed;
                                        cbox.Size = new Size(500, 20);
                                        cbox.Anchor = AnchorStyles.None;

                                        // The items come from a small DataTable. Its ID column
                                        // holds the definition ID and is the SelectedValue that
                                        // btnOK_Click later checks.
                                        DataTable dt = new DataTable();
                                        dt.Columns.Add("ID", typeof(int));
                                        dt.Columns.Add("Text", typeof(string));

                                        foreach (BaustellensicherungDataSet.TextbausteinEingabeRow teRow in group.OrderBy(x => x.Reihenfolge))
                                        {
                                            dt.Rows.Add(teRow.ID_textbaustein_eingabe, teRow.Text);
                                        }

                                        cbox.DataSource = dt;
                                        cbox.DisplayMember = "Text";
                                        cbox.ValueMember = "ID";
                                        lstCombos.Add(cbox);
                                        // Reihenfolge stores the zero-based group index, the key
                                        // used to find this control when saved inputs are
                                        // reapplied.
                                        cbox.Reihenfolge = group.Key - 1;
                                        tlp_Inputs.Controls.Add(cbox, 1, row);

                                        // Binding a data source selects the first item. Resetting
                                        // to -1 leaves the combo empty with its watermark, so
                                        // btnOK_Click sees a null SelectedValue until the user
                                        // picks an item.
                                        cbox.SelectedIndex = -1;
                                        break;

                                    case InputTyp.SingleTextBox:

                                        foreach (BaustellensicherungDataSet.TextbausteinEingabeRow teRow in group.OrderBy(x => x.Reihenfolge))
                                        {
                                            TextbausteinInputTextBoxX textbox = new TextbausteinInputTextBoxX();
                                            textbox.Dock = DockStyle.None;
                                            textbox.Anchor = AnchorStyles.Left | AnchorStyles.Right;
                                            textbox.WatermarkText = teRow.Text;
                                            toolTip.SetToolTip(textbox, teRow.Text);
                                            textbox.Border.Border = DevComponents.DotNetBar.eStyleBorderType.Solid;
                                            textbox.Border.BorderWidth = 1;
                                            textbox.Border.BorderColor = Color.FromArgb(200, 200, 200);
                                            lstTextBoxes.Add(textbox);
                                            textbox.Reihenfolge = group.Key - 1;
                                            // The definition ID is kept on the control so that
                                            // btnOK_Click can save it together with the entered
                                            // text.
                                            textbox.IDTextbausteinEingabe = teRow.ID_textbaustein_eingabe;
                                            tlp_Inputs.Controls.Add(textbox, 1, row);
                                        }
                                        break;

                                    case InputTyp.CheckBox:
                                        foreach (BaustellensicherungDataSet.TextbausteinEingabeRow teRow in group.OrderBy(x => x.Reihenfolge))
                                        {
                                            TextbausteinInputCheckBoxX checkboxInput = Utils.GetCheckbox();
                                            checkboxInput.Size = new Size(500, 20);
                                            checkboxInput.Style = eDotNetBarStyle.StyleManagerControlled;
                                            checkboxInput.Dock = DockStyle.Fill;
                                            checkboxInput.Text = teRow.Text;
                                            toolTip.SetToolTip(checkboxInput, teRow.Text);
                                            lstCheckboxes.Add(checkboxInput);
                                            // Same zero-based group index as for combos and text
                                            // boxes, used to match saved checkbox states on
                                            // restore.
                                            checkboxInput.Reihenfolge = group.Key - 1;
                                            checkboxInput.IDTextbausteinEingabe = teRow.ID_textbaustein_eingabe;
                                            tlp_Inputs.Controls.Add(checkboxInput, 1, row);
                                        }
                                        break;
                                }
                                row++;
                            }

                            // The nested table goes into column 4 of the current text block row.
                            tlp.Controls.Add(tlp_Inputs, 4, tlp.RowStyles.Count - 1);

                            tb.DictText = dictPlaceholderText;
                            tb.TLPSettings = tlp_Inputs;

                            // A list is assigned only when it is non-empty, so an input type the
                            // block does not use leaves its property unassigned. btnOK_Click and
                            // SetupTableLayoutPanel test these properties for null before use.
                            if (lstCombos.Count > 0)
                            {
                                tb.LstCombos = lstCombos;
                            }

                            if (lstCheckboxes.Count > 0)
                            {
                                tb.LstCheckBoxes = lstCheckboxes;
                            }

                            if (lstTextBoxes.Count > 0)
                            {
                                tb.LstTextBoxes = lstTextBoxes;
                            }

                            // Called only after DictText, TLPSettings and all input lists have
                            // been assigned.
                            tb.SetText();
                        }

                        #endregion Eingabefelder der Textbausteine

                        lstTextbaustein.Add(tb);

                        // A hidden checkbox is forced to checked, so the block is always selected.
                        // Otherwise the default comes from TextbausteinRelatesToRegelPlan.
                        if (hideCheckbox)
                        {
                            checkbox.Checked = true;
                            checkbox.Visible = false;
                        }
                        else
                        {
                            checkbox.Checked = TextbausteinRelatesToRegelPlan(tbRow);
                            checkbox.Visible = true;
                        }
                    }
                    else
                    {
                        // Non-editable rows get a plain read-only text box without inputs.
                        if (tbRow.Editierbar == false)
                        {
                            TextBoxX textBox = Utils.GetTextbox();
                            textBox.ReadOnly = true;
                            tlp.Controls.Add(textBox, 3, tlp.RowStyles.Count - 1);
                            // An empty or null special text falls back to the row's stored text.
                            if (string.IsNullOrEmpty(specialText))
                            {
                                specialText = tbRow.Text;
                            }
                            textBox.Text = specialText;

                            // The checkbox stays checked from above and is shown unless
                            // GetSpecialTextbausteinText asked for it to be hidden.
                            checkbox.Visible = hideCheckbox == false ? true : false;

                            lstTextbaustein.Add(new Textbaustein(tbRow, hideCheckbox)
                            {
                                CheckBox = checkbox,
                                TextBox = textBox,
                                AbkLabel = LabelAbkuerzung,
                                TitleLabel = labelTitel,
                            });
                        }
                    }
                }
            }

            // Resumes the layout suspended at the start, so the whole table is laid out once.
            tlp.ResumeLayout(true);
        }

        /// <summary>
        /// Builds replacement texts for specific blocks, chosen by their Reihenfolge number.
        /// Through the out flags it decides whether a block is dropped (ignoreTextbaustein), shown
        /// with a hidden, always-checked box (hideCheckbox), or has its text replaced even though
        /// it is editable (setCustomText). Blocks with no matching case return null with all flags
        /// false and keep their default handling. Cases 29 and 33 also change tbRow.Editierbar.
        /// </summary>
        private string GetSpecialTextbausteinText(BaustellensicherungDataSet.TextbausteinRow tbRow, out bool hideCheckbox, out bool ignoreTextbaustein, out bool setCustomText)
        {
            // Starts as null. Using += on a null string treats it as empty, so cases that only
            // append still produce a valid text.
            string result = null;
            hideCheckbox = false;
            ignoreTextbaustein = false;
            setCustomText = false;

            switch (tbRow.Reihenfolge)
            {
                case 1:
                    // The {0:d} format uses the current culture's short date; HH:mm gives a
                    // 24-hour clock time.
                    result += string.Format("Die Arbeiten werden vom {0:d} bis zum {1:d}\r\n", baustellenSettings.StartDate, baustellenSettings.EndDate);
                    result += string.Format("von Montag bis Freitag in der Zeit von {0:HH:mm} Uhr bis {1:HH:mm} Uhr durchgeführt.\r\n", baustellenSettings.StartTimeOfWork, baustellenSettings.EndTimeOfWork);

                    if (baustellenSettings.WorkOnWeekends == true)
                    {
                        result += "An Samstagen, Sonn- und Feiertagen wird gearbeitet.\r\n";
                    }
                    else
                    {
                        result += "An Samstagen, Sonn- und Feiertagen wird nicht gearbeitet.\r\n";
                    }

                    // The set-up and dismantling sentence is added only when one of these three
                    // plans is present.
                    if (lstRegelplan.Contains(Regelplan.BE_I_RF_EKS_GBW_ZL) ||
                        lstRegelplan.Contains(Regelplan.BE_I_RF_EKS_GBW_Stb_MP_GBS_RF_ZL) ||
                        lstRegelplan.Contains(Regelplan.BE_II_RF_EKS_GBW_ZL))
                    {
                        result += "Die Baustelle wird vor Arbeitsbeginn eingerichtet und nach Arbeitsende wieder abgebaut.";
                    }
                    break;

                case 2:
                    // A value of -1 marks an unset kilometre or house number. Each line is written
                    // when at least one end is set, with '-' for the missing end. Example: StartKm
                    // 3 and EndKm -1 give 'Von km: 3  bis km: -'. If nothing is set, the result
                    // stays null.
                    if (-1 != baustellenSettings.StartKm || -1 != baustellenSettings.EndKm)
                    {
                        result = string.Format("Von km: {0}  bis km: {1}\r\n", -1 != baustellenSettings.StartKm ? baustellenSettings.StartKm.ToString() : "-", -1 != baustellenSettings.EndKm ? baustellenSettings.EndKm.ToString() : "-");
                    }

                    if (-1 != baustellenSettings.StartNumber || -1 != baustellenSettings.EndNumber)
                    {
                        result += string.Format("Von Hausnr.: {0}  bis Hausnr.: {1}\r\n", -1 != baustellenSettings.StartNumber ? baustellenSettings.StartNumber.ToString() : "-", -1 != baustellenSettings.EndNumber ? baustellenSettings.EndNumber.ToString() : "-");
                    }

                    if (!string.IsNullOrEmpty(baustellenSettings.StartText) || !string.IsNullOrEmpty(baustellenSettings.EndText))
                    {
                        result += string.Format("Von: {0}  bis: {1}", !string.IsNullOrEmpty(baustellenSettings.StartText) ? baustellenSettings.StartText : "-", !string.IsNullOrEmpty(baustellenSettings.EndText) ? baustellenSettings.EndText : "-");
                    }
                    break;

                case 3:
                    result = string.Format("Die verantwortliche Person\r\n{0}\r\nTel.: {1}\r\nTel. arbeitsfreie Zeit: {2}\r\nfür die Einhaltung der Verwaltungsvorschriften in Bezug auf das gegenständliche Bauvorhaben wird ständig (auch in der arbeitsfreien Zeit), erreichbar sein, um Mängel bei der Absicherung der Arbeitsstellen sofort zu beheben.\r\nDiese Person ist mit den relevanten geltenden Gesetzen, Richtlinien und Normen vertraut.", baustellenSettings.SupervisorName, baustellenSettings.SupervisorDaytimePhone, baustellenSettings.SupervisorPrivatePhone);
                    break;

                // Block 16 is kept with a hidden, always-checked box only when one of the four
                // listed plans is present; otherwise it is dropped.
                case 16:
                    if (lstRegelplan.Contains(Regelplan.BE_I_RF_BSD1_ZL) || lstRegelplan.Contains(Regelplan.BE_I_RF_BSD2_ZL) || lstRegelplan.Contains(Regelplan.BE_II_RF_BSD1_ZL) || lstRegelplan.Contains(Regelplan.BE_II_RF_BSD2_ZL))
                    {
                        hideCheckbox = true;
                    }
                    else
                    {
                        ignoreTextbaustein = true;
                    }
                    break;

                case 26:
                    result = string.Format("Die Länge der Arbeitsstelle wird {0} m nicht überschreiten.", baustellenSettings.LengthBaufeld);
                    break;

                case 29:
                    // The plans are tested in this order and the first matching branch completes
                    // the sentence. If no branch matches, only the opening line remains.
                    result = "Der Fahrzeugverkehr wird aufrechterhalten:\r\n";
                    if (lstRegelplan.Contains(Regelplan.LSA_EVO_I_RF_ERO_ZL) || lstRegelplan.Contains(Regelplan.LSA_EVO_II_RF_ERO_ZL))
                    {
                        result += "Auf der gesamten Fahrbahn.";
                    }
                    else if ((lstRegelplan.Contains(Regelplan.LSA_EVO_I_RF_EF_ZL) || lstRegelplan.Contains(Regelplan.LSA_EVO_II_RF_EF_ZL)) &&
                        !lstRegelplan.Contains(Regelplan.LSA_EVO_BSEU_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_I_RF_UMLEI_S_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_I_RF_UMLEI_O_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_II_RF_UMLEI_S_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_II_RF_UMLEI_O_ZL))
                    {
                        result += "Auf eingeengter Fahrbahn (Breite mindestens 5,5 m)";
                    }
                    else if (lstRegelplan.Contains(Regelplan.LSA_EVO_I_VIO_ZL)
                        || lstRegelplan.Contains(Regelplan.LSA_EVO_II_VIO_ZL)
                        || lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_ZW_ZL)
                        || lstRegelplan.Contains(Regelplan.LSA_II_RF_LE_ZW_ZL))
                    {
                        result += string.Format("Auf 1 Fahrstreifen: Breite mindestens 2,75 m, Länge {0} m", baustellenSettings.LengthBaufeld);
                    }
                    else if (lstRegelplan.Contains(Regelplan.ST_I_RF_ERO_LVA_ZL)
                        || lstRegelplan.Contains(Regelplan.ST_II_RF_ERO_LVA_ZL))
                    {
                        result += string.Format("Auf der gesamten Fahrbahn (Arbeiten unter Verkehr).", baustellenSettings.LengthBaufeld);
                    }
                    else if (lstRegelplan.Contains(Regelplan.LSA_I_RF_DE_ZL) || lstRegelplan.Contains(Regelplan.LSA_II_RF_DE_ZL) || lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_DE_ZL))
                    {
                        result += string.Format("Mittels Durchschleusen des Verkehrs durch den Baustellenbereich.", baustellenSettings.LengthBaufeld);
                    }
                    else if (lstRegelplan.Contains(Regelplan.LSA_EVO_BSEU_ZL))
                    {
                        result += "Durch Umleitung über eine Ersatzfahrbahn.";
                        hideCheckbox = true;
                    }
                    else if (lstRegelplan.Contains(Regelplan.LSA_I_RF_UMLEI_S_ZL) ||
                        lstRegelplan.Contains(Regelplan.LSA_I_RF_UMLEI_O_ZL) ||
                        lstRegelplan.Contains(Regelplan.LSA_II_RF_UMLEI_S_ZL) ||
                        lstRegelplan.Contains(Regelplan.LSA_II_RF_UMLEI_O_ZL))
                    {
                        // The text keeps its placeholders {0} and {1}. setCustomText makes the
                        // editable branch show this text and store it in tbRow.Text, and
                        // Editierbar is switched on so the row goes through that branch.
                        result += "Durch Umleitung:\r\nZiel: {0}\r\nÜber: {1}";
                        hideCheckbox = true;
                        tbRow.Editierbar = true;
                        setCustomText = true;
                    }
                    break;

                // Block 30 is kept only when the replacement-road plan or one of the four detour
                // plans is present.
                case 30:
                    if (!lstRegelplan.Contains(Regelplan.LSA_EVO_BSEU_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_I_RF_UMLEI_S_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_I_RF_UMLEI_O_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_II_RF_UMLEI_S_ZL) &&
                        !lstRegelplan.Contains(Regelplan.LSA_II_RF_UMLEI_O_ZL))
                    {
                        ignoreTextbaustein = true;
                    }
                    break;

                case 31:
                    // Block 31 is shown with a hidden box when Behelfsfahrbahn is set and dropped
                    // otherwise; block 32 is only dropped when Behelfsfahrbahn is not set.
                    if (baustellenSettings.Behelfsfahrbahn == true)
                    {
                        hideCheckbox = true;
                    }
                    else
                    {
                        ignoreTextbaustein = true;
                    }
                    break;

                case 32:
                    if (baustellenSettings.Behelfsfahrbahn == false)
                    {
                        ignoreTextbaustein = true;
                    }
                    break;

                case 33:
                    // Block 33 hides its checkbox in every outcome. With a VIO plan it gets a
                    // generated text and is made non-editable, so the non-editable branch shows
                    // that text. Otherwise it is dropped unless one of the two LE_ZW plans is
                    // present.
                    if (lstRegelplan.Contains(Regelplan.LSA_EVO_II_VIO_ZL) || lstRegelplan.Contains(Regelplan.LSA_EVO_I_VIO_ZL))
                    {
                        result = "Im Baustellenbereich wird der Verkehr bei Einengung der Fahrbahn auf einen Fahrstreifen geregelt durch:\r\n";
                        result += "• Verkehrszeichen „Wartepflicht bei bzw. für Gegenverkehr“ (§ 52/5 bzw. § 53/7a StVO)\r\n";
                        if (baustellenSettings.Fussnote8)
                        {
                            result += "• Geschulte volljährige Personen, die der deutschen Sprache mächtig sind, die eine Warnkleidung gemäß RVS 05.05.41 tragen und sich roter und grüner Signalscheiben bedienen. Sofern die Signalmittel nicht von innen beleuchtet sind, werden sie nur bei Tageslicht oder ausreichender Straßenbeleuchtung verwendet werden";
                        }
                        tbRow.Editierbar = false;
                    }
                    else
                    {
                        if (!lstRegelplan.Contains(Regelplan.LSA_II_RF_LE_ZW_ZL) && !lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_ZW_ZL))
                        {
                            ignoreTextbaustein = true;
                        }
                    }
                    hideCheckbox = true;
                    break;

                case 34:
                    // Block 34 depends only on the two LE_ZW plans.
                    if (!lstRegelplan.Contains(Regelplan.LSA_II_RF_LE_ZW_ZL) && !lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_ZW_ZL))
                    {
                        ignoreTextbaustein = true;
                    }
                    break;

                case 42:
                    // Block 42 follows Fussnote14: it is dropped without that flag and shown with
                    // a hidden box when the flag is set.
                    if (baustellenSettings.Fussnote14 == false)
                    {
                        ignoreTextbaustein = true;
                    }
                    else
                    {
                        hideCheckbox = true;
                    }
                    break;

                case 50:
                    // Block 50 needs both Fussnote26 and one of the two listed plans; if either is
                    // missing, the block is dropped.
                    if (baustellenSettings.Fussnote26 == false || (!lstRegelplan.Contains(Regelplan.LSA_I_RF_ERSEGB_ZL) && !lstRegelplan.Contains(Regelplan.LSA_EVO_I_FGR_ERSEGB_ZL)))
                    {
                        ignoreTextbaustein = true;
                    }
                    break;

                case 48:
                    // Block 48 is dropped without foot and cycle paths. Otherwise it gets a bullet
                    // taken from the first plan that matches in the order tested here, and its
                    // checkbox is hidden.
                    if (baustellenSettings.GehUndRadwege == false)
                    {
                        ignoreTextbaustein = true;
                    }
                    else
                    {
                        result = "Der Fußgänger -/ Radverkehr wird erforderlichenfalls durch Überbrückung in verkehrssicherer Weise aufrechterhalten, wobei die Bestimmungen der ÖNORM V 2104 eingehalten werden.\r\n";
                        if (lstRegelplan.Contains(Regelplan.LSA_I_RF_EGB_ZL) || lstRegelplan.Contains(Regelplan.LSA_II_RF_EGB_ZL))
                        {
                            result += "• auf den vorhandenen Gehsteigen / Gehwegen / Radverkehrsanlagen";
                        }
                        else if (lstRegelplan.Contains(Regelplan.LSA_I_RF_ERSEGB_ZL))
                        {
                            result += "• Der Fußgängerverkehr auf einem mindestens 1 m breiten Gehsteigstreifen.\r\n";
                            result += "• Der Radverkehr auf einer mindestens 1 m breiten, entsprechend abgeschrankten und geeigneten Ersatzradverkehrsanlage.";
                        }
                        else if (lstRegelplan.Contains(Regelplan.LSA_I_RF_ERO_RV_ZL))
                        {
                            result += "• Der Fußgängerverkehr auf einem mindestens 1 m breiten Gehsteigstreifen.\r\n";
                            result += "• Der Radverkehr im Mischverkehr auf der Fahrbahn.";
                        }
                        else if (lstRegelplan.Contains(Regelplan.LSA_EVO_I_FGR_ERSEGB_ZL))
                        {
                            result += "• Der Fußgänger -/ Radverkehr auf einem mindestens 1 m breiten, entsprechend abgeschrankten und geeigneten Ersatzgehsteig/Ersatzradverkehrsanlage.";
                        }
                        else if (lstRegelplan.Contains(Regelplan.LSA_I_RF_ERO_ZL))
                        {
                            result += "• Der Radverkehr wird umgeleitet.";
                        }
                        hideCheckbox = true;
                    }
                    break;

                case 49:
                case 51:
                case 52:
                    // Blocks 49, 51 and 52 share one rule: they are dropped when GehUndRadwege is
                    // false.
                    if (baustellenSettings.GehUndRadwege == false)
                    {
                        ignoreTextbaustein = true;
                    }
                    break;

                case 55:
                    // Block 55 is dropped when PublicTransport is false.
                    if (baustellenSettings.PublicTransport == false)
                    {
                        ignoreTextbaustein = true;
                    }
                    break;
            }

            return result;
        }

        /// <summary>
        /// Returns the default check state of an editable block whose checkbox is shown. The result
        /// depends on whether the row is linked to any plan through Regelplan_Textbaustein rows and
        /// on whether SpecialProperty holds option bits. Unlinked rows without options are always
        /// checked. Linked rows without options need one linked plan in lstRegelplan. Rows with
        /// options need a set bit whose condition holds, and linked rows also need a linked plan to
        /// be present.
        /// </summary>
        private bool TextbausteinRelatesToRegelPlan(BaustellensicherungDataSet.TextbausteinRow tbRow)
        {
            var tbrps = tbRow.GetRegelplan_TextbausteinRows();

            // SpecialProperty is a bit mask, and each check below tests one bit. A row can carry
            // several options, and the first one whose condition holds returns true.
            TextbausteinOption tbOption = (TextbausteinOption)tbRow.SpecialProperty;

            if (tbrps.Count() == 0 && tbOption == TextbausteinOption.NoOption)
            {
                return true;
            }
            else if (tbrps.Count() > 0 && tbOption == TextbausteinOption.NoOption)
            {
                foreach (BaustellensicherungDataSet.Regelplan_TextbausteinRow tbrpRow in tbrps)
                {
                    // FID_regelplan is cast through int to the Regelplan enum, so the stored IDs
                    // must equal the enum values.
                    if (lstRegelplan.Contains((Regelplan)(int)tbrpRow.FID_regelplan))
                    {
                        return true;
                    }
                }
                return false;
            }
            else if (tbrps.Count() > 0 && tbOption != TextbausteinOption.NoOption)
            {
                foreach (BaustellensicherungDataSet.Regelplan_TextbausteinRow tbrpRow in tbrps)
                {
                    if (lstRegelplan.Contains((Regelplan)(int)tbrpRow.FID_regelplan))
                    {
                        // The option checks run for each linked plan that is present but do not
                        // depend on that plan, so the first present plan already decides the
                        // result.
                        if ((tbOption & TextbausteinOption.AlwaysVisible) == TextbausteinOption.AlwaysVisible)
                        {
                            return true;
                        }

                        if ((tbOption & TextbausteinOption.PublicTransport) == TextbausteinOption.PublicTransport)
                        {
                            if (baustellenSettings.PublicTransport)
                            {
                                return true;
                            }
                        }

                        if ((tbOption & TextbausteinOption.WinterPause) == TextbausteinOption.WinterPause)
                        {
                            // Counts as winter when the start or end month falls in January to
                            // March or in November to December. Example: October to November
                            // returns true; April to October returns false.
                            if (baustellenSettings.StartDate.Month <= 3 || baustellenSettings.StartDate.Month >= 11 || baustellenSettings.EndDate.Month <= 3 || baustellenSettings.EndDate.Month >= 11)
                            {
                                return true;
                            }
                        }

                        if ((tbOption & TextbausteinOption.Behelfsfahrbahn) == TextbausteinOption.Behelfsfahrbahn)
                        {
                            // In the linked case a non-zero IndexGueterweg also satisfies this
                            // option; the unlinked case below checks Behelfsfahrbahn alone.
                            if (baustellenSettings.Behelfsfahrbahn || baustellenSettings.IndexGueterweg != 0)
                            {
                                return true;
                            }
                        }

                        if ((tbOption & TextbausteinOption.Staustken) == TextbausteinOption.Staustken)
                        {
                            // The range is inclusive: 2.5 and 2.75 both match, while 2.76 does
                            // not.
                            if (baustellenSettings.RestWidthRoad >= 2.5 && baustellenSettings.RestWidthRoad <= 2.75)
                            {
                                return true;
                            }
                        }

                        if ((tbOption & TextbausteinOption.Fussnote12) == TextbausteinOption.Fussnote12)
                        {
                            if (baustellenSettings.Fussnote12 || lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_DE_ZL) || lstRegelplan.Contains(Regelplan.LSA_II_RF_DE_ZL) || lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_DE_ZL))
                            {
                                return true;
                            }
                        }

                        if ((tbOption & TextbausteinOption.Fussnote8oder9) == TextbausteinOption.Fussnote8oder9)
                        {
                            if (baustellenSettings.Fussnote8 || baustellenSettings.Fussnote9)
                            {
                                return true;
                            }
                        }
                    }
                }
            }
            else if (tbrps.Count() == 0 && tbOption != TextbausteinOption.NoOption)
            {
                // Without links, the option conditions alone decide; AlwaysVisible checks the row
                // immediately.
                if ((tbOption & TextbausteinOption.AlwaysVisible) == TextbausteinOption.AlwaysVisible)
                {
                    return true;
                }

                if ((tbOption & TextbausteinOption.PublicTransport) == TextbausteinOption.PublicTransport)
                {
                    if (baustellenSettings.PublicTransport)
                    {
                        return true;
                    }
                }

                if ((tbOption & TextbausteinOption.WinterPause) == TextbausteinOption.WinterPause)
                {
                    if (baustellenSettings.StartDate.Month <= 3 || baustellenSettings.StartDate.Month >= 11 || baustellenSettings.EndDate.Month <= 3 || baustellenSettings.EndDate.Month >= 11)
                    {
                        return true;
                    }
                }

                if ((tbOption & TextbausteinOption.Behelfsfahrbahn) == TextbausteinOption.Behelfsfahrbahn)
                {
                    if (baustellenSettings.Behelfsfahrbahn)
                    {
                        return true;
                    }
                }

                if ((tbOption & TextbausteinOption.Staustken) == TextbausteinOption.Staustken)
                {
                    if (baustellenSettings.RestWidthRoad >= 2.5 && baustellenSettings.RestWidthRoad <= 2.75)
                    {
                        return true;
                    }
                }

                if ((tbOption & TextbausteinOption.Fussnote12) == TextbausteinOption.Fussnote12)
                {
                    if (baustellenSettings.Fussnote12 || lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_DE_ZL) || lstRegelplan.Contains(Regelplan.LSA_II_RF_DE_ZL) || lstRegelplan.Contains(Regelplan.LSA_I_RF_LE_DE_ZL))
                    {
                        return true;
                    }
                }

                if ((tbOption & TextbausteinOption.Fussnote8oder9) == TextbausteinOption.Fussnote8oder9)
                {
                    if (baustellenSettings.Fussnote8 || baustellenSettings.Fussnote9)
                    {
                        return true;
                    }
                }
            }

            // Reached when no branch returned true, including linked rows whose option conditions
            // all fail.
            return false;
        }

        /// <summary>
        /// Validates the dialog and stores the result. It stops with a message if no applicant or
        /// authority row is current, or if a checked block has an empty combo or a blank text box;
        /// checkbox inputs are never validated. It writes into baustellenSettings only after every
        /// check passes, so an aborted click leaves the settings unchanged.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // Current is null when the binding source has no rows.
            DataRowView drv = (DataRowView)antragstellerBindingSource.Current;
            if (drv == null)
            {
                MessageBoxEx.Show(string.Format("Es muss ein Antragststeller ausgewählt werden!<br/>Bitte klicken Sie auf \"{0}\" um eine Adresse in der Datenbank anzulegen!", btnEditStammdaten.Text), "RENBEDOR-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            drv = (DataRowView)adresseBindingSource.Current;
            if (drv == null)
            {
                MessageBoxEx.Show(string.Format("Es muss eine Behörde ausgewählt werden!<br/>Bitte klicken Sie auf \"{0}\" um eine Adresse in der Datenbank anzulegen!", btnEditStammdaten.Text), "RENBEDOR-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            //Zuerst Felder überprüfen wieviele selectierte TBs nutzen Inputfelder genutzt werden und wieviele ausgefüllt worden sind
            bool showInputErrorMessage = false;
            // Collects the Reihenfolge numbers of incomplete checked blocks. A block with both an
            // empty combo and an empty text box is listed twice, because each inner loop breaks
            // only out of itself.
            List<int> lstInvalidTextbausteine = new List<int>();
            foreach (Textbaustein tb in lstTextbaustein)
            {
                // Unchecked blocks are not validated, so their inputs may stay empty.
                if (tb.CheckBox.Checked)
                {
                    if (tb.LstCombos != null)
                    {
                        foreach (TextbausteinInputComboBoxEx cbox in tb.LstCombos)
                        {
                            if (cbox.SelectedValue == null)
                            {
                                showInputErrorMessage = true;
                                lstInvalidTextbausteine.Add(tb.TextbausteinDataRow.Reihenfolge);
                                break;
                            }
                        }
                    }

                    if (tb.LstTextBoxes != null)
                    {
                        foreach (TextbausteinInputTextBoxX tbox in tb.LstTextBoxes)
                        {
                            // Text made only of whitespace counts as empty.
                            if (string.IsNullOrEmpty(tbox.Text.Trim()))
                            {
                                showInputErrorMessage = true;
                                lstInvalidTextbausteine.Add(tb.TextbausteinDataRow.Reihenfolge);
                                break;
                            }
                        }
                    }
                }
            }

            if (showInputErrorMessage == true)
            {
                string inputErrorText = "";
                foreach (int reihenfolge in lstInvalidTextbausteine)
                {
                    inputErrorText += reihenfolge.ToString() + ", ";
                }
                // Removes the trailing ", " left by the loop. Example: numbers 5 and 12 give "5,
                // 12, " and then "5, 12". The list is never empty here, because the flag is only
                // set together with an Add.
                inputErrorText = inputErrorText.Remove(inputErrorText.Length - 2);

                MessageBoxEx.Show("ACHTUNG!\r\nDie notwendigen zusätzlichen Angaben sind nicht bei allen Textbausteinen vollständig ausgefüllt worden! Bitte überprüfen Sie folgende Textbausteine: " + inputErrorText, "RENBEDOR-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            //Antrasteller und Behörde IDs speichern
            drv = (DataRowView)antragstellerBindingSource.Current;
            // Both currents were checked above, so this stores the selected IDs. The -1 branch
            // uses the same "no choice" value that Load tests for.
            if (drv != null)
            {
                baustellenSettings.PDFIDAntragsteller = ((AdressenDataSet.AntragstellerRow)drv.Row).ID_antragsteller;
            }
            else
            {
                baustellenSettings.PDFIDAntragsteller = -1;
            }

            drv = (DataRowView)adresseBindingSource.Current;
            if (drv != null)
            {
                baustellenSettings.PDFIDBehoerde = ((AdressenDataSet.AdresseRow)drv.Row).ID_adresse;
            }
            else
            {
                baustellenSettings.PDFIDBehoerde = -1;
            }

            baustellenSettings.PDFIncludeRegelplan = cbIncludeRegelplaene.Checked;
            baustellenSettings.PDFIncludeMap = cbIncludeMap.Checked;

            // The saved list is rebuilt from scratch with one entry for every row in
            // lstTextbaustein, checked or not and editable or not. Dropped blocks are not
            // included.
            baustellenSettings.PDFListTextbausteine.Clear();
            foreach (Textbaustein tb in lstTextbaustein)
            {
                // The saved text is the text box content, including the appended clearance table
                // for AlwaysVisible blocks.
                TextbausteinSave tbs = new TextbausteinSave()
                {
                    TextbausteinID = tb.TextbausteinDataRow.ID_textbescheid,
                    TextbausteinPosition = tb.TextbausteinDataRow.Reihenfolge,
                    TextbausteinIsSelected = tb.CheckBox.Checked,
                    TextbausteinText = tb.TextBox.Text,
                };

                // Only editable blocks store input values, which matches SetupTableLayoutPanel,
                // where inputs are restored only for editable blocks.
                if (tb.TextbausteinDataRow.Editierbar)
                {
                    if (tb.LstCombos != null && tb.LstCombos.Count > 0)
                    {
                        // Whichever input type comes first creates the list. A block without
                        // inputs leaves LstInputSettings unassigned, and the restore code tests it
                        // for null.
                        tbs.LstInputSettings = new List<TextbausteinInputSave>();
                        foreach (TextbausteinInputComboBoxEx cbox in tb.LstCombos)
                        {
                            tbs.LstInputSettings.Add(new TextbausteinInputSave()
                            {
                                IDTextbausteinEingabe = cbox.IDTextbausteinEingabe,
                                InputTyp = (int)InputTyp.ComboBox,
                                Reihenfolge = cbox.Reihenfolge,
                            });
                        }
                    }

                    if (tb.LstCheckBoxes != null && tb.LstCheckBoxes.Count > 0)
                    {
                        if (tbs.LstInputSettings == null)
                        {
                            tbs.LstInputSettings = new List<TextbausteinInputSave>();
                        }

                        foreach (TextbausteinInputCheckBoxX checkbox in tb.LstCheckBoxes)
                        {
                            tbs.LstInputSettings.Add(new TextbausteinInputSave()
                            {
                                IDTextbausteinEingabe = (int)checkbox.IDTextbausteinEingabe,
                                InputTyp = (int)InputTyp.CheckBox,
                                Reihenfolge = checkbox.Reihenfolge,
                                CheckboxChecked = checkbox.Checked,
                            });
                        }
                    }

                    if (tb.LstTextBoxes != null && tb.LstTextBoxes.Count > 0)
                    {
                        if (tbs.LstInputSettings == null)
                        {
                            tbs.LstInputSettings = new List<TextbausteinInputSave>();
                        }

                        foreach (TextbausteinInputTextBoxX textbox in tb.LstTextBoxes)
                        {
                            // The text is trimmed before saving, in line with the trimmed
                            // emptiness check above.
                            tbs.LstInputSettings.Add(new TextbausteinInputSave()
                            {
                                IDTextbausteinEingabe = (int)textbox.IDTextbausteinEingabe,
                                InputTyp = (int)InputTyp.SingleTextBox,
                                Reihenfolge = textbox.Reihenfolge,
                                TextBoxText = textbox.Text.Trim(),
                            });
                        }
                    }
                }

                baustellenSettings.PDFListTextbausteine.Add(tbs);
            }

            // Setting DialogResult before Close tells the caller that the settings now hold the
            // new choices.
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Closes without writing anything into baustellenSettings.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// Refills both address tables after the master data dialog closes, so new or edited
        /// addresses appear in both combos. ClearBeforeFill is set on both adapters, so a refill
        /// replaces the rows instead of appending them.
        /// </summary>
        private void btnEditStammdaten_Click(object sender, EventArgs e)
        {
            using (StammdatenForm sf = new StammdatenForm())
            {
                sf.ShowDialog(this);
                adresseTableAdapter.Fill(adressDS.Adresse);
                antragstellerTableAdapter.Fill(adressDS.Antragsteller);
            }
        }

        /// <summary>
        /// After confirmation the table is rebuilt from the in-memory DataSet and the hide options
        /// are reapplied. Saved selections are not reapplied, and baustellenSettings stays
        /// unchanged until OK.
        /// </summary>
        private void btnResetAll_Click(object sender, EventArgs e)
        {
            DialogResult res = MessageBoxEx.Show("ACHTUNG! Alle eingegebenen Änderungen gehen verloren! Wollen Sie wirklich alle Textbausteine auf die Standardeinstellungen zurücksetzen?", "RENBEDOR-ABS", MessageBoxButtons.YesNo, MessageBoxIcon.Warning);
            if (res == DialogResult.Yes)
            {
                ResetAllTextbausteine();
                CbHideStandardTBs_CheckedChanged(null, null);
                CbHideInactiveTBs_CheckedChanged(null, null);
            }
        }

        /// <summary>
        /// When the window is maximized, RestoreBounds holds the normal size and position, so the
        /// stored bounds are those of the unmaximized window and Load can apply them before
        /// maximizing again. Save also persists the two hide options, which are data-bound to the
        /// same settings object.
        /// </summary>
        private void BescheidAntragForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (WindowState == FormWindowState.Maximized)
            {
                Properties.Settings.Default.TextbausteineFormMaximized = true;
                Properties.Settings.Default.TextbausteineFormSize = RestoreBounds.Size;
                Properties.Settings.Default.TextbausteineFormLocation = RestoreBounds.Location;
            }
            else
            {
                Properties.Settings.Default.TextbausteineFormMaximized = false;
                Properties.Settings.Default.TextbausteineFormSize = Size;
                Properties.Settings.Default.TextbausteineFormLocation = Location;
            }

            Properties.Settings.Default.Save();
        }

        /// <summary>
        /// Handles the hide-inactive option and also reapplies the standard-block visibility:
        /// non-editable blocks follow cbHideStandardTBs, while editable ones receive the inactive
        /// flag.
        /// </summary>
        private void CbHideInactiveTBs_CheckedChanged(object sender, EventArgs e)
        {
            tlp.SuspendLayout();
            foreach (Textbaustein textbaustein in lstTextbaustein)
            {
                if (!textbaustein.TextbausteinDataRow.Editierbar)
                {
                    textbaustein.SetVisible(!cbHideStandardTBs.Checked);
                }
                else
                {
                    textbaustein.SetInvisibleIfNotChecked = cbHideInactiveTBs.Checked;
                }
            }
            tlp.ResumeLayout(true);
        }

        /// <summary>
        /// Changes only non-editable blocks, which become visible exactly when the checkbox is
        /// unchecked.
        /// </summary>
        private void CbHideStandardTBs_CheckedChanged(object sender, EventArgs e)
        {
            tlp.SuspendLayout();
            foreach (Textbaustein textbaustein in lstTextbaustein)
            {
                if (!textbaustein.TextbausteinDataRow.Editierbar)
                {
                    textbaustein.SetVisible(!cbHideStandardTBs.Checked);
                }
            }
            tlp.ResumeLayout(true);
        }

        /// <summary>
        /// Owns the binding sources, the error provider and the tool tip created with it; it is
        /// disposed in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private ButtonX btnOK;
        private ButtonX btnCancel;
        private PanelEx pnlHeader;
        private LabelX lblRegelplaene;
        private LabelX lblMainHeader;
        private TableLayoutPanelFlickerFree tlpHeader;
        private PanelEx pnlHeaderAuswahl;
        private PanelEx pnlHeaderTitle;
        private PanelEx pnlHeaderText;
        private PanelEx pnlHeaderNummer;
        private PanelEx pnlOptions;
        internal CheckBoxX cbIncludeMap;
        internal CheckBoxX cbIncludeRegelplaene;
        /// <summary>
        /// Address data: Adresse rows feed the authority combo and Antragsteller rows the applicant
        /// combo.
        /// </summary>
        private AdressenDataSet adressDS;
        /// <summary>
        /// Text block data read by ResetAllTextbausteine; GetSpecialTextbausteinText and
        /// ResetAllTextbausteine change its rows in memory.
        /// </summary>
        private BaustellensicherungDataSet ds;
        private RegelplanTableAdapter regelplanTableAdapter;
        private TextbausteinTableAdapter textbausteinTableAdapter;
        private AdresseTableAdapter adresseTableAdapter;
        private AntragstellerTableAdapter antragstellerTableAdapter;
        private PanelEx pnlHeaderAdressen;
        private LabelX labelX5;
        private Regelplan_TextbausteinTableAdapter regelplan_TextbausteinTableAdapter;
        private BindingSource adresseBindingSource;
        private TableAdapterManager tableAdapterManager;
        private TableLayoutPanelFlickerFree tableLayoutPanelFlickerFree1;
        private System.Windows.Forms.Panel pnlAntragsteller;
        private ComboBoxEx antragstellerComboBoxEx;
        private BindingSource antragstellerBindingSource;
        private LabelX lblOrtAntragsteller;
        private LabelX lblHausnummerAntragsteller;
        private LabelX lblNachname;
        private LabelX lblPLZAntragsteller;
        private LabelX lblStrasseAntragsteller;
        private LabelX lblVorname;
        private LabelX labelX11;
        private LabelX labelX8;
        private LabelX labelX7;
        private LabelX labelX4;
        private LabelX labelX3;
        private System.Windows.Forms.Panel pnlButton;
        private ButtonX btnEditStammdaten;
        private LabelX labelX9;
        private LabelX labelX6;
        private System.Windows.Forms.Panel panel1;
        private ComboBoxEx behoerdeComboBox;
        private LabelX lblOrt;
        private LabelX lblHausnummerBehoerde;
        private LabelX lblAnsprechpartnerNachname;
        private LabelX lblPLZBehoerde;
        private LabelX lblStrasseBehoerde;
        private LabelX lblAnsprechpartnerVorname;
        private LabelX labelX17;
        private LabelX labelX18;
        private LabelX labelX19;
        private LabelX labelX20;
        private LabelX labelX21;
        private LabelX labelX22;
        private LabelX labelX23;
        private LabelX labelX10;
        private ButtonX btnResetAll;
        /// <summary>
        /// Shows a non-blinking marker beside cbIncludeMap when no map section is selected.
        /// </summary>
        private ErrorProvider warningProvider;
        /// <summary>
        /// Scrollable panel holding tlp; BescheidAntragForm_MouseWheel gives it focus.
        /// </summary>
        private PanelEx pnlExScrol;
        /// <summary>
        /// Main grid with five columns: selection, number, title, text and inputs.
        /// ResetAllTextbausteine removes its designer rows and fills it at run time.
        /// </summary>
        private TableLayoutPanelFlickerFree tlp;
        private PanelEx panelEx1;
        private PanelEx panelEx2;
        private PanelEx panelEx3;
        private PanelEx panelEx4;
        private PanelEx pnlHeaderInput;
        private PanelEx panelEx6;
        private TextbausteinEingabeTableAdapter textbausteinEingabeTableAdapter;
        private TextBoxX textBoxX1;
        private TableLayoutPanelFlickerFree tableLayoutPanelFlickerFree2;
        private LabelX labelX1;
        /// <summary>
        /// Shared tool tip for the input controls, showing each definition's text with
        /// AutomaticDelay set to 0.
        /// </summary>
        private System.Windows.Forms.ToolTip toolTip;
        /// <summary>
        /// Bound to the application settings with OnPropertyChanged, so toggling it updates the
        /// setting immediately; the setting is saved on close.
        /// </summary>
        internal CheckBoxX cbHideStandardTBs;
        internal CheckBoxX cbHideInactiveTBs;
        /// <summary>
        /// Sample input inside the designer's example row of tlp; it is removed together with that
        /// row by the first reset.
        /// </summary>
        private TextbausteinInputTextBoxX tbTest;

        /// <summary>
        /// Disposes the component container and the components it owns before the base form
        /// cleanup.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates and places all controls and binds the address labels and combos to the two
        /// binding sources. It also binds both hide options to the application settings and wires
        /// the button clicks, Load and FormClosed; the two hide handlers are wired in the
        /// constructor instead.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.btnOK = new ButtonX();
            this.btnCancel = new ButtonX();
            this.pnlHeader = new PanelEx();
            this.lblRegelplaene = new LabelX();
            this.lblMainHeader = new LabelX();
            this.tlpHeader = new TableLayoutPanelFlickerFree();
            this.pnlHeaderNummer = new PanelEx();
            this.pnlHeaderAuswahl = new PanelEx();
            this.pnlHeaderTitle = new PanelEx();
            this.pnlHeaderText = new PanelEx();
            this.pnlHeaderInput = new PanelEx();
            this.pnlOptions = new PanelEx();
            this.btnResetAll = new ButtonX();
            this.cbHideInactiveTBs = new CheckBoxX();
            this.cbHideStandardTBs = new CheckBoxX();
            this.cbIncludeMap = new CheckBoxX();
            this.cbIncludeRegelplaene = new CheckBoxX();
            this.labelX10 = new LabelX();
            this.adressDS = new AdressenDataSet();
            this.ds = new BaustellensicherungDataSet();
            this.regelplanTableAdapter = new RegelplanTableAdapter();
            this.textbausteinTableAdapter = new TextbausteinTableAdapter();
            this.adresseTableAdapter = new AdresseTableAdapter();
            this.antragstellerTableAdapter = new AntragstellerTableAdapter();
            this.pnlHeaderAdressen = new PanelEx();
            this.tableLayoutPanelFlickerFree1 = new TableLayoutPanelFlickerFree();
            this.labelX5 = new LabelX();
            this.pnlAntragsteller = new System.Windows.Forms.Panel();
            this.antragstellerComboBoxEx = new ComboBoxEx();
            this.antragstellerBindingSource = new BindingSource(this.components);
            this.lblOrtAntragsteller = new LabelX();
            this.lblHausnummerAntragsteller = new LabelX();
            this.lblNachname = new LabelX();
            this.lblPLZAntragsteller = new LabelX();
            this.lblStrasseAntragsteller = new LabelX();
            this.lblVorname = new LabelX();
            this.labelX11 = new LabelX();
            this.labelX8 = new LabelX();
            this.labelX7 = new LabelX();
            this.labelX9 = new LabelX();
            this.labelX6 = new LabelX();
            this.labelX4 = new LabelX();
            this.labelX3 = new LabelX();
            this.pnlButton = new System.Windows.Forms.Panel();
            this.btnEditStammdaten = new ButtonX();
            this.panel1 = new System.Windows.Forms.Panel();
            this.behoerdeComboBox = new ComboBoxEx();
            this.adresseBindingSource = new BindingSource(this.components);
            this.lblOrt = new LabelX();
            this.lblHausnummerBehoerde = new LabelX();
            this.lblAnsprechpartnerNachname = new LabelX();
            this.lblPLZBehoerde = new LabelX();
            this.lblStrasseBehoerde = new LabelX();
            this.lblAnsprechpartnerVorname = new LabelX();
            this.labelX17 = new LabelX();
            this.labelX18 = new LabelX();
            this.labelX19 = new LabelX();
            this.labelX20 = new LabelX();
            this.labelX21 = new LabelX();
            this.labelX22 = new LabelX();
            this.labelX23 = new LabelX();
            this.regelplan_TextbausteinTableAdapter = new Regelplan_TextbausteinTableAdapter();
            this.tableAdapterManager = new TableAdapterManager();
            this.warningProvider = new ErrorProvider(this.components);
            this.pnlExScrol = new PanelEx();
            this.tlp = new TableLayoutPanelFlickerFree();
            this.panelEx6 = new PanelEx();
            this.panelEx1 = new PanelEx();
            this.panelEx2 = new PanelEx();
            this.panelEx3 = new PanelEx();
            this.panelEx4 = new PanelEx();
            this.textBoxX1 = new TextBoxX();
            this.tableLayoutPanelFlickerFree2 = new TableLayoutPanelFlickerFree();
            this.labelX1 = new LabelX();
            this.tbTest = new TextbausteinInputTextBoxX();
            this.textbausteinEingabeTableAdapter = new TextbausteinEingabeTableAdapter();
            this.toolTip = new System.Windows.Forms.ToolTip(this.components);
            this.pnlHeader.SuspendLayout();
            this.tlpHeader.SuspendLayout();
            this.pnlOptions.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.adressDS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            this.pnlHeaderAdressen.SuspendLayout();
            this.tableLayoutPanelFlickerFree1.SuspendLayout();
            this.pnlAntragsteller.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.antragstellerBindingSource)).BeginInit();
            this.pnlButton.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.adresseBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.warningProvider)).BeginInit();
            this.pnlExScrol.SuspendLayout();
            this.tlp.SuspendLayout();
            this.tableLayoutPanelFlickerFree2.SuspendLayout();
            this.SuspendLayout();
            // 
            // btnOK
            // 
            this.btnOK.AccessibleRole = AccessibleRole.PushButton;
            this.btnOK.Anchor = AnchorStyles.Bottom;
            this.btnOK.ColorTable = eButtonColor.OrangeWithBackground;
            this.btnOK.FocusCuesEnabled = false;
            this.btnOK.Location = new Point(403, 694);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new Size(85, 22);
            this.btnOK.Style = eDotNetBarStyle.StyleManagerControlled;
            this.btnOK.TabIndex = 12;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = AccessibleRole.PushButton;
            this.btnCancel.Anchor = AnchorStyles.Bottom;
            this.btnCancel.ColorTable = eButtonColor.OrangeWithBackground;
            this.btnCancel.FocusCuesEnabled = false;
            this.btnCancel.Location = new Point(521, 694);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new Size(85, 22);
            this.btnCancel.Style = eDotNetBarStyle.StyleManagerControlled;
            this.btnCancel.TabIndex = 12;
            this.btnCancel.Text = "Abbrechen";
            this.btnCancel.Click += new EventHandler(this.btnCancel_Click);
            // 
            // pnlHeader
            // 
            this.pnlHeader.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.pnlHeader.CanvasColor = SystemColors.Control;
            this.pnlHeader.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlHeader.Controls.Add(this.lblRegelplaene);
            this.pnlHeader.Controls.Add(this.lblMainHeader);
            this.pnlHeader.DisabledBackColor = Color.Empty;
            this.pnlHeader.Location = new Point(13, 168);
            this.pnlHeader.Name = "pnlHeader";
            this.pnlHeader.Size = new Size(984, 51);
            this.pnlHeader.Style.Alignment = StringAlignment.Center;
            this.pnlHeader.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.pnlHeader.Style.Border = eBorderType.SingleLine;
            this.pnlHeader.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlHeader.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlHeader.Style.GradientAngle = 90;
            this.pnlHeader.TabIndex = 13;
            // 
            // lblRegelplaene
            // 
            this.lblRegelplaene.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.lblRegelplaene.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblRegelplaene.Font = new Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.lblRegelplaene.ForeColor = Color.Black;
            this.lblRegelplaene.Location = new Point(0, 28);
            this.lblRegelplaene.Name = "lblRegelplaene";
            this.lblRegelplaene.Size = new Size(984, 23);
            this.lblRegelplaene.TabIndex = 1;
            this.lblRegelplaene.Text = "Erforderliche Regelpläne: ";
            this.lblRegelplaene.TextAlignment = StringAlignment.Center;
            this.lblRegelplaene.TextLineAlignment = StringAlignment.Near;
            // 
            // lblMainHeader
            // 
            this.lblMainHeader.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblMainHeader.Dock = DockStyle.Top;
            this.lblMainHeader.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.lblMainHeader.ForeColor = Color.Black;
            this.lblMainHeader.Location = new Point(0, 0);
            this.lblMainHeader.Name = "lblMainHeader";
            this.lblMainHeader.Size = new Size(984, 28);
            this.lblMainHeader.TabIndex = 0;
            this.lblMainHeader.Text = "<div align = \"center\">Auswahl der Textbausteine für den Bescheidantrag (Bei gelb markierten Feldern sind zusätzliche Angaben erforderlich!)</div>";
            this.lblMainHeader.TextAlignment = StringAlignment.Center;
            // 
            // tlpHeader
            // 
            this.tlpHeader.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.tlpHeader.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            this.tlpHeader.BackColor = Color.FromArgb(204, 204, 204);
            this.tlpHeader.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single;
            this.tlpHeader.ColumnCount = 5;
            this.tlpHeader.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 60F));
            this.tlpHeader.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 75F));
            this.tlpHeader.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 150F));
            this.tlpHeader.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            this.tlpHeader.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 317F));
            this.tlpHeader.Controls.Add(this.pnlHeaderNummer, 0, 0);
            this.tlpHeader.Controls.Add(this.pnlHeaderAuswahl, 0, 0);
            this.tlpHeader.Controls.Add(this.pnlHeaderTitle, 1, 0);
            this.tlpHeader.Controls.Add(this.pnlHeaderText, 3, 0);
            this.tlpHeader.Controls.Add(this.pnlHeaderInput, 4, 0);
            this.tlpHeader.ForeColor = Color.Black;
            this.tlpHeader.Location = new Point(13, 218);
            this.tlpHeader.Margin = new Padding(0);
            this.tlpHeader.Name = "tlpHeader";
            this.tlpHeader.RowCount = 1;
            this.tlpHeader.RowStyles.Add(new RowStyle(SizeType.Absolute, 25F));
            this.tlpHeader.Size = new Size(984, 27);
            this.tlpHeader.TabIndex = 14;
            // 
            // pnlHeaderNummer
            // 
            this.pnlHeaderNummer.CanvasColor = SystemColors.Control;
            this.pnlHeaderNummer.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlHeaderNummer.DisabledBackColor = Color.Empty;
            this.pnlHeaderNummer.Dock = DockStyle.Fill;
            this.pnlHeaderNummer.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.pnlHeaderNummer.Location = new Point(62, 1);
            this.pnlHeaderNummer.Margin = new Padding(0);
            this.pnlHeaderNummer.Name = "pnlHeaderNummer";
            this.pnlHeaderNummer.Size = new Size(75, 25);
            this.pnlHeaderNummer.Style.Alignment = StringAlignment.Center;
            this.pnlHeaderNummer.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.pnlHeaderNummer.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlHeaderNummer.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlHeaderNummer.Style.GradientAngle = 90;
            this.pnlHeaderNummer.TabIndex = 1;
            this.pnlHeaderNummer.Text = "Nummer";
            // 
            // pnlHeaderAuswahl
            // 
            this.pnlHeaderAuswahl.CanvasColor = SystemColors.Control;
            this.pnlHeaderAuswahl.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlHeaderAuswahl.DisabledBackColor = Color.Empty;
            this.pnlHeaderAuswahl.Dock = DockStyle.Fill;
            this.pnlHeaderAuswahl.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.pnlHeaderAuswahl.Location = new Point(1, 1);
            this.pnlHeaderAuswahl.Margin = new Padding(0);
            this.pnlHeaderAuswahl.Name = "pnlHeaderAuswahl";
            this.pnlHeaderAuswahl.Size = new Size(60, 25);
            this.pnlHeaderAuswahl.Style.Alignment = StringAlignment.Center;
            this.pnlHeaderAuswahl.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.pnlHeaderAuswahl.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlHeaderAuswahl.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlHeaderAuswahl.Style.GradientAngle = 90;
            this.pnlHeaderAuswahl.TabIndex = 0;
            this.pnlHeaderAuswahl.Text = "Auswahl";
            // 
            // pnlHeaderTitle
            // 
            this.pnlHeaderTitle.CanvasColor = SystemColors.Control;
            this.pnlHeaderTitle.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlHeaderTitle.DisabledBackColor = Color.Empty;
            this.pnlHeaderTitle.Dock = DockStyle.Fill;
            this.pnlHeaderTitle.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.pnlHeaderTitle.Location = new Point(138, 1);
            this.pnlHeaderTitle.Margin = new Padding(0);
            this.pnlHeaderTitle.Name = "pnlHeaderTitle";
            this.pnlHeaderTitle.Size = new Size(150, 25);
            this.pnlHeaderTitle.Style.Alignment = StringAlignment.Center;
            this.pnlHeaderTitle.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.pnlHeaderTitle.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlHeaderTitle.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlHeaderTitle.Style.GradientAngle = 90;
            this.pnlHeaderTitle.TabIndex = 0;
            this.pnlHeaderTitle.Text = "Titel";
            // 
            // pnlHeaderText
            // 
            this.pnlHeaderText.CanvasColor = SystemColors.Control;
            this.pnlHeaderText.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlHeaderText.DisabledBackColor = Color.Empty;
            this.pnlHeaderText.Dock = DockStyle.Fill;
            this.pnlHeaderText.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.pnlHeaderText.Location = new Point(289, 1);
            this.pnlHeaderText.Margin = new Padding(0);
            this.pnlHeaderText.Name = "pnlHeaderText";
            this.pnlHeaderText.Size = new Size(376, 25);
            this.pnlHeaderText.Style.Alignment = StringAlignment.Center;
            this.pnlHeaderText.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.pnlHeaderText.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlHeaderText.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlHeaderText.Style.GradientAngle = 90;
            this.pnlHeaderText.TabIndex = 0;
            this.pnlHeaderText.Text = "Text";
            // 
            // pnlHeaderInput
            // 
            this.pnlHeaderInput.CanvasColor = SystemColors.Control;
            this.pnlHeaderInput.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlHeaderInput.DisabledBackColor = Color.Empty;
            this.pnlHeaderInput.Dock = DockStyle.Fill;
            this.pnlHeaderInput.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.pnlHeaderInput.Location = new Point(666, 1);
            this.pnlHeaderInput.Margin = new Padding(0);
            this.pnlHeaderInput.Name = "pnlHeaderInput";
            this.pnlHeaderInput.Size = new Size(317, 25);
            this.pnlHeaderInput.Style.Alignment = StringAlignment.Center;
            this.pnlHeaderInput.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.pnlHeaderInput.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlHeaderInput.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlHeaderInput.Style.GradientAngle = 90;
            this.pnlHeaderInput.TabIndex = 0;
            this.pnlHeaderInput.Text = "Eingabe";
            // 
            // pnlOptions
            // 
            this.pnlOptions.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.pnlOptions.CanvasColor = SystemColors.Control;
            this.pnlOptions.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlOptions.Controls.Add(this.btnResetAll);
            this.pnlOptions.Controls.Add(this.cbHideInactiveTBs);
            this.pnlOptions.Controls.Add(this.cbHideStandardTBs);
            this.pnlOptions.Controls.Add(this.cbIncludeMap);
            this.pnlOptions.Controls.Add(this.cbIncludeRegelplaene);
            this.pnlOptions.Controls.Add(this.labelX10);
            this.pnlOptions.DisabledBackColor = Color.Empty;
            this.pnlOptions.Location = new Point(13, 626);
            this.pnlOptions.Name = "pnlOptions";
            this.pnlOptions.Size = new Size(984, 62);
            this.pnlOptions.Style.Alignment = StringAlignment.Center;
            this.pnlOptions.Style.BackColor1.Color = Color.White;
            this.pnlOptions.Style.BackColor2.Color = Color.White;
            this.pnlOptions.Style.Border = eBorderType.SingleLine;
            this.pnlOptions.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlOptions.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlOptions.Style.GradientAngle = 90;
            this.pnlOptions.TabIndex = 16;
            // 
            // btnResetAll
            // 
            this.btnResetAll.AccessibleRole = AccessibleRole.PushButton;
            this.btnResetAll.Anchor = AnchorStyles.Bottom;
            this.btnResetAll.ColorTable = eButtonColor.OrangeWithBackground;
            this.btnResetAll.FocusCuesEnabled = false;
            this.btnResetAll.Image = Properties.Resources.Undo16;
            this.btnResetAll.Location = new Point(390, 32);
            this.btnResetAll.Name = "btnResetAll";
            this.btnResetAll.Size = new Size(203, 23);
            this.btnResetAll.Style = eDotNetBarStyle.StyleManagerControlled;
            this.btnResetAll.TabIndex = 3;
            this.btnResetAll.Text = "Alle Textbausteine zurücksetzen";
            this.btnResetAll.Click += new EventHandler(this.btnResetAll_Click);
            // 
            // cbHideInactiveTBs
            // 
            this.cbHideInactiveTBs.AutoSize = true;
            this.cbHideInactiveTBs.BackgroundStyle.CornerType = eCornerType.Square;
            this.cbHideInactiveTBs.Checked = Properties.Settings.Default.TextbausteineFormHideInactiveTBs;
            this.cbHideInactiveTBs.DataBindings.Add(new Binding("Checked", Properties.Settings.Default, "TextbausteineFormHideInactiveTBs", true, DataSourceUpdateMode.OnPropertyChanged));
            this.cbHideInactiveTBs.FocusCuesEnabled = false;
            this.cbHideInactiveTBs.ForeColor = Color.Black;
            this.cbHideInactiveTBs.Location = new Point(672, 8);
            this.cbHideInactiveTBs.Name = "cbHideInactiveTBs";
            this.cbHideInactiveTBs.Size = new Size(192, 15);
            this.cbHideInactiveTBs.Style = eDotNetBarStyle.StyleManagerControlled;
            this.cbHideInactiveTBs.TabIndex = 0;
            this.cbHideInactiveTBs.Text = "Inaktive Textbausteine ausblenden";
            // 
            // cbHideStandardTBs
            // 
            this.cbHideStandardTBs.AutoSize = true;
            this.cbHideStandardTBs.BackgroundStyle.CornerType = eCornerType.Square;
            this.cbHideStandardTBs.Checked = Properties.Settings.Default.TextbausteineFormHideStandardTBs;
            this.cbHideStandardTBs.DataBindings.Add(new Binding("Checked", Properties.Settings.Default, "TextbausteineFormHideStandardTBs", true, DataSourceUpdateMode.OnPropertyChanged));
            this.cbHideStandardTBs.FocusCuesEnabled = false;
            this.cbHideStandardTBs.ForeColor = Color.Black;
            this.cbHideStandardTBs.Location = new Point(466, 8);
            this.cbHideStandardTBs.Name = "cbHideStandardTBs";
            this.cbHideStandardTBs.Size = new Size(200, 15);
            this.cbHideStandardTBs.Style = eDotNetBarStyle.StyleManagerControlled;
            this.cbHideStandardTBs.TabIndex = 0;
            this.cbHideStandardTBs.Text = "Standard-Textbausteine ausblenden";
            // 
            // cbIncludeMap
            // 
            this.cbIncludeMap.AutoSize = true;
            this.cbIncludeMap.BackgroundStyle.CornerType = eCornerType.Square;
            this.cbIncludeMap.FocusCuesEnabled = false;
            this.cbIncludeMap.ForeColor = Color.Black;
            this.warningProvider.SetIconAlignment(this.cbIncludeMap, ErrorIconAlignment.MiddleLeft);
            this.warningProvider.SetIconPadding(this.cbIncludeMap, 2);
            this.cbIncludeMap.Location = new Point(258, 8);
            this.cbIncludeMap.Name = "cbIncludeMap";
            this.cbIncludeMap.Size = new Size(202, 15);
            this.cbIncludeMap.Style = eDotNetBarStyle.StyleManagerControlled;
            this.cbIncludeMap.TabIndex = 0;
            this.cbIncludeMap.Text = "Übersichtskarte in Antrag inkludieren";
            // 
            // cbIncludeRegelplaene
            // 
            this.cbIncludeRegelplaene.AutoSize = true;
            this.cbIncludeRegelplaene.BackgroundStyle.CornerType = eCornerType.Square;
            this.cbIncludeRegelplaene.Checked = true;
            this.cbIncludeRegelplaene.CheckState = CheckState.Checked;
            this.cbIncludeRegelplaene.CheckValue = "Y";
            this.cbIncludeRegelplaene.FocusCuesEnabled = false;
            this.cbIncludeRegelplaene.ForeColor = Color.Black;
            this.cbIncludeRegelplaene.Location = new Point(71, 8);
            this.cbIncludeRegelplaene.Name = "cbIncludeRegelplaene";
            this.cbIncludeRegelplaene.Size = new Size(181, 15);
            this.cbIncludeRegelplaene.Style = eDotNetBarStyle.StyleManagerControlled;
            this.cbIncludeRegelplaene.TabIndex = 0;
            this.cbIncludeRegelplaene.Text = "Regelpläne in Antrag inkludieren";
            // 
            // labelX10
            // 
            this.labelX10.AutoSize = true;
            this.labelX10.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX10.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.labelX10.ForeColor = Color.Black;
            this.labelX10.Location = new Point(13, 8);
            this.labelX10.Name = "labelX10";
            this.labelX10.Size = new Size(52, 15);
            this.labelX10.TabIndex = 2;
            this.labelX10.Text = "Optionen:";
            // 
            // adressDS
            // 
            this.adressDS.DataSetName = "AdressenDataSet";
            this.adressDS.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // ds
            // 
            this.ds.DataSetName = "BaustellensicherungDataSet";
            this.ds.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // regelplanTableAdapter
            // 
            this.regelplanTableAdapter.ClearBeforeFill = true;
            // 
            // textbausteinTableAdapter
            // 
            this.textbausteinTableAdapter.ClearBeforeFill = true;
            // 
            // adresseTableAdapter
            // 
            this.adresseTableAdapter.ClearBeforeFill = true;
            // 
            // antragstellerTableAdapter
            // 
            this.antragstellerTableAdapter.ClearBeforeFill = true;
            // 
            // pnlHeaderAdressen
            // 
            this.pnlHeaderAdressen.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.pnlHeaderAdressen.CanvasColor = SystemColors.Control;
            this.pnlHeaderAdressen.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlHeaderAdressen.Controls.Add(this.tableLayoutPanelFlickerFree1);
            this.pnlHeaderAdressen.DisabledBackColor = Color.Empty;
            this.pnlHeaderAdressen.Location = new Point(13, 2);
            this.pnlHeaderAdressen.Name = "pnlHeaderAdressen";
            this.pnlHeaderAdressen.Size = new Size(984, 167);
            this.pnlHeaderAdressen.Style.Alignment = StringAlignment.Center;
            this.pnlHeaderAdressen.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.pnlHeaderAdressen.Style.Border = eBorderType.SingleLine;
            this.pnlHeaderAdressen.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlHeaderAdressen.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlHeaderAdressen.Style.GradientAngle = 90;
            this.pnlHeaderAdressen.TabIndex = 13;
            // 
            // tableLayoutPanelFlickerFree1
            // 
            this.tableLayoutPanelFlickerFree1.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single;
            this.tableLayoutPanelFlickerFree1.ColumnCount = 2;
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50F));
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 50F));
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.labelX5, 0, 0);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.pnlAntragsteller, 0, 1);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.pnlButton, 0, 2);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.panel1, 1, 1);
            this.tableLayoutPanelFlickerFree1.Dock = DockStyle.Fill;
            this.tableLayoutPanelFlickerFree1.Location = new Point(0, 0);
            this.tableLayoutPanelFlickerFree1.Name = "tableLayoutPanelFlickerFree1";
            this.tableLayoutPanelFlickerFree1.RowCount = 3;
            this.tableLayoutPanelFlickerFree1.RowStyles.Add(new RowStyle(SizeType.Absolute, 25F));
            this.tableLayoutPanelFlickerFree1.RowStyles.Add(new RowStyle(SizeType.Percent, 100F));
            this.tableLayoutPanelFlickerFree1.RowStyles.Add(new RowStyle(SizeType.Absolute, 30F));
            this.tableLayoutPanelFlickerFree1.Size = new Size(984, 167);
            this.tableLayoutPanelFlickerFree1.TabIndex = 0;
            // 
            // labelX5
            // 
            this.labelX5.BackColor = Color.FromArgb(255, 255, 255);
            this.labelX5.BackgroundStyle.CornerType = eCornerType.Square;
            this.tableLayoutPanelFlickerFree1.SetColumnSpan(this.labelX5, 2);
            this.labelX5.Dock = DockStyle.Fill;
            this.labelX5.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.labelX5.ForeColor = Color.Black;
            this.labelX5.Location = new Point(1, 1);
            this.labelX5.Margin = new Padding(0);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new Size(982, 25);
            this.labelX5.TabIndex = 0;
            this.labelX5.Text = "Auswahl der Adressen für den Bescheidantrag";
            this.labelX5.TextAlignment = StringAlignment.Center;
            // 
            // pnlAntragsteller
            // 
            this.pnlAntragsteller.Controls.Add(this.antragstellerComboBoxEx);
            this.pnlAntragsteller.Controls.Add(this.lblOrtAntragsteller);
            this.pnlAntragsteller.Controls.Add(this.lblHausnummerAntragsteller);
            this.pnlAntragsteller.Controls.Add(this.lblNachname);
            this.pnlAntragsteller.Controls.Add(this.lblPLZAntragsteller);
            this.pnlAntragsteller.Controls.Add(this.lblStrasseAntragsteller);
            this.pnlAntragsteller.Controls.Add(this.lblVorname);
            this.pnlAntragsteller.Controls.Add(this.labelX11);
            this.pnlAntragsteller.Controls.Add(this.labelX8);
            this.pnlAntragsteller.Controls.Add(this.labelX7);
            this.pnlAntragsteller.Controls.Add(this.labelX9);
            this.pnlAntragsteller.Controls.Add(this.labelX6);
            this.pnlAntragsteller.Controls.Add(this.labelX4);
            this.pnlAntragsteller.Controls.Add(this.labelX3);
            this.pnlAntragsteller.Dock = DockStyle.Fill;
            this.pnlAntragsteller.Location = new Point(1, 27);
            this.pnlAntragsteller.Margin = new Padding(0);
            this.pnlAntragsteller.Name = "pnlAntragsteller";
            this.pnlAntragsteller.Size = new Size(490, 108);
            this.pnlAntragsteller.TabIndex = 17;
            // 
            // antragstellerComboBoxEx
            // 
            this.antragstellerComboBoxEx.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.antragstellerComboBoxEx.DataSource = this.antragstellerBindingSource;
            this.antragstellerComboBoxEx.DisplayMember = "Firma";
            this.antragstellerComboBoxEx.DrawMode = DrawMode.OwnerDrawFixed;
            this.antragstellerComboBoxEx.DropDownStyle = ComboBoxStyle.DropDownList;
            this.antragstellerComboBoxEx.FocusCuesEnabled = false;
            this.antragstellerComboBoxEx.ForeColor = Color.Black;
            this.antragstellerComboBoxEx.FormattingEnabled = true;
            this.antragstellerComboBoxEx.ItemHeight = 14;
            this.antragstellerComboBoxEx.Location = new Point(80, 3);
            this.antragstellerComboBoxEx.Name = "antragstellerComboBoxEx";
            this.antragstellerComboBoxEx.Size = new Size(404, 20);
            this.antragstellerComboBoxEx.Style = eDotNetBarStyle.StyleManagerControlled;
            this.antragstellerComboBoxEx.TabIndex = 3;
            this.antragstellerComboBoxEx.ValueMember = "ID_antragsteller";
            // 
            // antragstellerBindingSource
            // 
            this.antragstellerBindingSource.DataMember = "Antragsteller";
            this.antragstellerBindingSource.DataSource = this.adressDS;
            // 
            // lblOrtAntragsteller
            // 
            this.lblOrtAntragsteller.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.lblOrtAntragsteller.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblOrtAntragsteller.BackgroundStyle.BorderBottomWidth = 1;
            this.lblOrtAntragsteller.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblOrtAntragsteller.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblOrtAntragsteller.BackgroundStyle.BorderLeftWidth = 1;
            this.lblOrtAntragsteller.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblOrtAntragsteller.BackgroundStyle.BorderRightWidth = 1;
            this.lblOrtAntragsteller.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblOrtAntragsteller.BackgroundStyle.BorderTopWidth = 1;
            this.lblOrtAntragsteller.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblOrtAntragsteller.DataBindings.Add(new Binding("Text", this.antragstellerBindingSource, "Ort", true));
            this.lblOrtAntragsteller.ForeColor = Color.Black;
            this.lblOrtAntragsteller.Location = new Point(171, 81);
            this.lblOrtAntragsteller.Name = "lblOrtAntragsteller";
            this.lblOrtAntragsteller.PaddingLeft = 5;
            this.lblOrtAntragsteller.Size = new Size(313, 20);
            this.lblOrtAntragsteller.TabIndex = 2;
            this.lblOrtAntragsteller.Text = "Ort";
            // 
            // lblHausnummerAntragsteller
            // 
            this.lblHausnummerAntragsteller.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderBottomWidth = 1;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderLeftWidth = 1;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderRightWidth = 1;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblHausnummerAntragsteller.BackgroundStyle.BorderTopWidth = 1;
            this.lblHausnummerAntragsteller.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblHausnummerAntragsteller.DataBindings.Add(new Binding("Text", this.antragstellerBindingSource, "Hausnummer", true));
            this.lblHausnummerAntragsteller.ForeColor = Color.Black;
            this.lblHausnummerAntragsteller.Location = new Point(433, 55);
            this.lblHausnummerAntragsteller.Name = "lblHausnummerAntragsteller";
            this.lblHausnummerAntragsteller.PaddingLeft = 5;
            this.lblHausnummerAntragsteller.Size = new Size(51, 20);
            this.lblHausnummerAntragsteller.TabIndex = 2;
            this.lblHausnummerAntragsteller.Text = "Nr.";
            // 
            // lblNachname
            // 
            this.lblNachname.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.lblNachname.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblNachname.BackgroundStyle.BorderBottomWidth = 1;
            this.lblNachname.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblNachname.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblNachname.BackgroundStyle.BorderLeftWidth = 1;
            this.lblNachname.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblNachname.BackgroundStyle.BorderRightWidth = 1;
            this.lblNachname.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblNachname.BackgroundStyle.BorderTopWidth = 1;
            this.lblNachname.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblNachname.DataBindings.Add(new Binding("Text", this.antragstellerBindingSource, "Nachname", true));
            this.lblNachname.ForeColor = Color.Black;
            this.lblNachname.Location = new Point(293, 29);
            this.lblNachname.Name = "lblNachname";
            this.lblNachname.PaddingLeft = 5;
            this.lblNachname.Size = new Size(191, 20);
            this.lblNachname.TabIndex = 2;
            this.lblNachname.Text = "Nachname";
            // 
            // lblPLZAntragsteller
            // 
            this.lblPLZAntragsteller.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblPLZAntragsteller.BackgroundStyle.BorderBottomWidth = 1;
            this.lblPLZAntragsteller.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblPLZAntragsteller.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblPLZAntragsteller.BackgroundStyle.BorderLeftWidth = 1;
            this.lblPLZAntragsteller.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblPLZAntragsteller.BackgroundStyle.BorderRightWidth = 1;
            this.lblPLZAntragsteller.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblPLZAntragsteller.BackgroundStyle.BorderTopWidth = 1;
            this.lblPLZAntragsteller.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblPLZAntragsteller.DataBindings.Add(new Binding("Text", this.antragstellerBindingSource, "Postleitzahl", true));
            this.lblPLZAntragsteller.ForeColor = Color.Black;
            this.lblPLZAntragsteller.Location = new Point(80, 81);
            this.lblPLZAntragsteller.Name = "lblPLZAntragsteller";
            this.lblPLZAntragsteller.PaddingLeft = 5;
            this.lblPLZAntragsteller.Size = new Size(58, 20);
            this.lblPLZAntragsteller.TabIndex = 2;
            this.lblPLZAntragsteller.Text = "PLZ";
            // 
            // lblStrasseAntragsteller
            // 
            this.lblStrasseAntragsteller.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderBottomWidth = 1;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderLeftWidth = 1;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderRightWidth = 1;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblStrasseAntragsteller.BackgroundStyle.BorderTopWidth = 1;
            this.lblStrasseAntragsteller.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblStrasseAntragsteller.DataBindings.Add(new Binding("Text", this.antragstellerBindingSource, "Strasse", true));
            this.lblStrasseAntragsteller.ForeColor = Color.Black;
            this.lblStrasseAntragsteller.Location = new Point(80, 55);
            this.lblStrasseAntragsteller.Name = "lblStrasseAntragsteller";
            this.lblStrasseAntragsteller.PaddingLeft = 5;
            this.lblStrasseAntragsteller.Size = new Size(269, 20);
            this.lblStrasseAntragsteller.TabIndex = 2;
            this.lblStrasseAntragsteller.Text = "Straße";
            // 
            // lblVorname
            // 
            this.lblVorname.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblVorname.BackgroundStyle.BorderBottomWidth = 1;
            this.lblVorname.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblVorname.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblVorname.BackgroundStyle.BorderLeftWidth = 1;
            this.lblVorname.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblVorname.BackgroundStyle.BorderRightWidth = 1;
            this.lblVorname.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblVorname.BackgroundStyle.BorderTopWidth = 1;
            this.lblVorname.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblVorname.DataBindings.Add(new Binding("Text", this.antragstellerBindingSource, "Vorname", true));
            this.lblVorname.ForeColor = Color.Black;
            this.lblVorname.Location = new Point(80, 29);
            this.lblVorname.Name = "lblVorname";
            this.lblVorname.PaddingLeft = 5;
            this.lblVorname.Size = new Size(142, 20);
            this.lblVorname.TabIndex = 2;
            this.lblVorname.Text = "vorname";
            // 
            // labelX11
            // 
            this.labelX11.AutoSize = true;
            this.labelX11.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX11.ForeColor = Color.Black;
            this.labelX11.Location = new Point(144, 83);
            this.labelX11.Name = "labelX11";
            this.labelX11.Size = new Size(21, 15);
            this.labelX11.TabIndex = 2;
            this.labelX11.Text = "Ort:";
            // 
            // labelX8
            // 
            this.labelX8.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.labelX8.AutoSize = true;
            this.labelX8.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX8.ForeColor = Color.Black;
            this.labelX8.Location = new Point(355, 57);
            this.labelX8.Name = "labelX8";
            this.labelX8.Size = new Size(72, 15);
            this.labelX8.TabIndex = 2;
            this.labelX8.Text = "Hausnummer:";
            // 
            // labelX7
            // 
            this.labelX7.AutoSize = true;
            this.labelX7.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX7.ForeColor = Color.Black;
            this.labelX7.Location = new Point(228, 31);
            this.labelX7.Name = "labelX7";
            this.labelX7.Size = new Size(59, 15);
            this.labelX7.TabIndex = 2;
            this.labelX7.Text = "Nachname:";
            // 
            // labelX9
            // 
            this.labelX9.AutoSize = true;
            this.labelX9.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX9.ForeColor = Color.Black;
            this.labelX9.Location = new Point(7, 83);
            this.labelX9.Name = "labelX9";
            this.labelX9.Size = new Size(62, 15);
            this.labelX9.TabIndex = 2;
            this.labelX9.Text = "Postleitzahl:";
            // 
            // labelX6
            // 
            this.labelX6.AutoSize = true;
            this.labelX6.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX6.ForeColor = Color.Black;
            this.labelX6.Location = new Point(7, 57);
            this.labelX6.Name = "labelX6";
            this.labelX6.Size = new Size(39, 15);
            this.labelX6.TabIndex = 2;
            this.labelX6.Text = "Straße:";
            // 
            // labelX4
            // 
            this.labelX4.AutoSize = true;
            this.labelX4.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX4.ForeColor = Color.Black;
            this.labelX4.Location = new Point(7, 31);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new Size(50, 15);
            this.labelX4.TabIndex = 2;
            this.labelX4.Text = "Vorname:";
            // 
            // labelX3
            // 
            this.labelX3.AutoSize = true;
            this.labelX3.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX3.ForeColor = Color.Black;
            this.labelX3.Location = new Point(7, 5);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new Size(67, 15);
            this.labelX3.TabIndex = 2;
            this.labelX3.Text = "Antragsteller:";
            // 
            // pnlButton
            // 
            this.tableLayoutPanelFlickerFree1.SetColumnSpan(this.pnlButton, 2);
            this.pnlButton.Controls.Add(this.btnEditStammdaten);
            this.pnlButton.Dock = DockStyle.Fill;
            this.pnlButton.Location = new Point(1, 136);
            this.pnlButton.Margin = new Padding(0);
            this.pnlButton.Name = "pnlButton";
            this.pnlButton.Size = new Size(982, 30);
            this.pnlButton.TabIndex = 18;
            // 
            // btnEditStammdaten
            // 
            this.btnEditStammdaten.AccessibleRole = AccessibleRole.PushButton;
            this.btnEditStammdaten.Anchor = AnchorStyles.Top;
            this.btnEditStammdaten.ColorTable = eButtonColor.OrangeWithBackground;
            this.btnEditStammdaten.FocusCuesEnabled = false;
            this.btnEditStammdaten.Image = Properties.Resources.Address16;
            this.btnEditStammdaten.Location = new Point(422, 4);
            this.btnEditStammdaten.Name = "btnEditStammdaten";
            this.btnEditStammdaten.Size = new Size(142, 23);
            this.btnEditStammdaten.Style = eDotNetBarStyle.StyleManagerControlled;
            this.btnEditStammdaten.TabIndex = 1;
            this.btnEditStammdaten.Text = "Stammdaten verwalten";
            this.btnEditStammdaten.TextAlignment = eButtonTextAlignment.Left;
            this.btnEditStammdaten.Click += new EventHandler(this.btnEditStammdaten_Click);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.behoerdeComboBox);
            this.panel1.Controls.Add(this.lblOrt);
            this.panel1.Controls.Add(this.lblHausnummerBehoerde);
            this.panel1.Controls.Add(this.lblAnsprechpartnerNachname);
            this.panel1.Controls.Add(this.lblPLZBehoerde);
            this.panel1.Controls.Add(this.lblStrasseBehoerde);
            this.panel1.Controls.Add(this.lblAnsprechpartnerVorname);
            this.panel1.Controls.Add(this.labelX17);
            this.panel1.Controls.Add(this.labelX18);
            this.panel1.Controls.Add(this.labelX19);
            this.panel1.Controls.Add(this.labelX20);
            this.panel1.Controls.Add(this.labelX21);
            this.panel1.Controls.Add(this.labelX22);
            this.panel1.Controls.Add(this.labelX23);
            this.panel1.Dock = DockStyle.Fill;
            this.panel1.Location = new Point(492, 27);
            this.panel1.Margin = new Padding(0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new Size(491, 108);
            this.panel1.TabIndex = 17;
            // 
            // behoerdeComboBox
            // 
            this.behoerdeComboBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.behoerdeComboBox.DataSource = this.adresseBindingSource;
            this.behoerdeComboBox.DisplayMember = "Bezeichnung";
            this.behoerdeComboBox.DrawMode = DrawMode.OwnerDrawFixed;
            this.behoerdeComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            this.behoerdeComboBox.FocusCuesEnabled = false;
            this.behoerdeComboBox.ForeColor = Color.Black;
            this.behoerdeComboBox.FormattingEnabled = true;
            this.behoerdeComboBox.ItemHeight = 14;
            this.behoerdeComboBox.Location = new Point(80, 3);
            this.behoerdeComboBox.Name = "behoerdeComboBox";
            this.behoerdeComboBox.Size = new Size(405, 20);
            this.behoerdeComboBox.Style = eDotNetBarStyle.StyleManagerControlled;
            this.behoerdeComboBox.TabIndex = 3;
            this.behoerdeComboBox.ValueMember = "ID_adresse";
            // 
            // adresseBindingSource
            // 
            this.adresseBindingSource.DataMember = "Adresse";
            this.adresseBindingSource.DataSource = this.adressDS;
            // 
            // lblOrt
            // 
            this.lblOrt.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.lblOrt.BackColor = Color.FromArgb(255, 255, 255);
            this.lblOrt.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblOrt.BackgroundStyle.BorderBottomWidth = 1;
            this.lblOrt.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblOrt.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblOrt.BackgroundStyle.BorderLeftWidth = 1;
            this.lblOrt.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblOrt.BackgroundStyle.BorderRightWidth = 1;
            this.lblOrt.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblOrt.BackgroundStyle.BorderTopWidth = 1;
            this.lblOrt.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblOrt.DataBindings.Add(new Binding("Text", this.adresseBindingSource, "Ort", true));
            this.lblOrt.ForeColor = Color.Black;
            this.lblOrt.Location = new Point(171, 81);
            this.lblOrt.Name = "lblOrt";
            this.lblOrt.PaddingLeft = 5;
            this.lblOrt.Size = new Size(314, 20);
            this.lblOrt.TabIndex = 2;
            this.lblOrt.Text = "Ort";
            // 
            // lblHausnummerBehoerde
            // 
            this.lblHausnummerBehoerde.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderBottomWidth = 1;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderLeftWidth = 1;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderRightWidth = 1;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblHausnummerBehoerde.BackgroundStyle.BorderTopWidth = 1;
            this.lblHausnummerBehoerde.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblHausnummerBehoerde.DataBindings.Add(new Binding("Text", this.adresseBindingSource, "Hausnummer", true));
            this.lblHausnummerBehoerde.ForeColor = Color.Black;
            this.lblHausnummerBehoerde.Location = new Point(434, 55);
            this.lblHausnummerBehoerde.Name = "lblHausnummerBehoerde";
            this.lblHausnummerBehoerde.PaddingLeft = 5;
            this.lblHausnummerBehoerde.Size = new Size(51, 20);
            this.lblHausnummerBehoerde.TabIndex = 2;
            this.lblHausnummerBehoerde.Text = "Nr.";
            // 
            // lblAnsprechpartnerNachname
            // 
            this.lblAnsprechpartnerNachname.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderBottomWidth = 1;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderLeftWidth = 1;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderRightWidth = 1;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblAnsprechpartnerNachname.BackgroundStyle.BorderTopWidth = 1;
            this.lblAnsprechpartnerNachname.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblAnsprechpartnerNachname.DataBindings.Add(new Binding("Text", this.adresseBindingSource, "Ansprechpartner_nachname", true, DataSourceUpdateMode.OnValidation, "-"));
            this.lblAnsprechpartnerNachname.ForeColor = Color.Black;
            this.lblAnsprechpartnerNachname.Location = new Point(333, 29);
            this.lblAnsprechpartnerNachname.Name = "lblAnsprechpartnerNachname";
            this.lblAnsprechpartnerNachname.PaddingLeft = 5;
            this.lblAnsprechpartnerNachname.Size = new Size(152, 20);
            this.lblAnsprechpartnerNachname.TabIndex = 2;
            this.lblAnsprechpartnerNachname.Text = "Nachname";
            // 
            // lblPLZBehoerde
            // 
            this.lblPLZBehoerde.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblPLZBehoerde.BackgroundStyle.BorderBottomWidth = 1;
            this.lblPLZBehoerde.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblPLZBehoerde.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblPLZBehoerde.BackgroundStyle.BorderLeftWidth = 1;
            this.lblPLZBehoerde.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblPLZBehoerde.BackgroundStyle.BorderRightWidth = 1;
            this.lblPLZBehoerde.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblPLZBehoerde.BackgroundStyle.BorderTopWidth = 1;
            this.lblPLZBehoerde.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblPLZBehoerde.DataBindings.Add(new Binding("Text", this.adresseBindingSource, "Postleitzahl", true));
            this.lblPLZBehoerde.ForeColor = Color.Black;
            this.lblPLZBehoerde.Location = new Point(80, 81);
            this.lblPLZBehoerde.Name = "lblPLZBehoerde";
            this.lblPLZBehoerde.PaddingLeft = 5;
            this.lblPLZBehoerde.Size = new Size(58, 20);
            this.lblPLZBehoerde.TabIndex = 2;
            this.lblPLZBehoerde.Text = "PLZ";
            // 
            // lblStrasseBehoerde
            // 
            this.lblStrasseBehoerde.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            this.lblStrasseBehoerde.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblStrasseBehoerde.BackgroundStyle.BorderBottomWidth = 1;
            this.lblStrasseBehoerde.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblStrasseBehoerde.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblStrasseBehoerde.BackgroundStyle.BorderLeftWidth = 1;
            this.lblStrasseBehoerde.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblStrasseBehoerde.BackgroundStyle.BorderRightWidth = 1;
            this.lblStrasseBehoerde.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblStrasseBehoerde.BackgroundStyle.BorderTopWidth = 1;
            this.lblStrasseBehoerde.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblStrasseBehoerde.DataBindings.Add(new Binding("Text", this.adresseBindingSource, "Strasse", true));
            this.lblStrasseBehoerde.ForeColor = Color.Black;
            this.lblStrasseBehoerde.Location = new Point(80, 55);
            this.lblStrasseBehoerde.Name = "lblStrasseBehoerde";
            this.lblStrasseBehoerde.PaddingLeft = 5;
            this.lblStrasseBehoerde.Size = new Size(270, 20);
            this.lblStrasseBehoerde.TabIndex = 2;
            this.lblStrasseBehoerde.Text = "Straße";
            // 
            // lblAnsprechpartnerVorname
            // 
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderBottom = eStyleBorderType.Solid;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderBottomWidth = 1;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderColorSchemePart = eColorSchemePart.BarCaptionInactiveText;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderLeft = eStyleBorderType.Solid;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderLeftWidth = 1;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderRight = eStyleBorderType.Solid;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderRightWidth = 1;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderTop = eStyleBorderType.Solid;
            this.lblAnsprechpartnerVorname.BackgroundStyle.BorderTopWidth = 1;
            this.lblAnsprechpartnerVorname.BackgroundStyle.CornerType = eCornerType.Square;
            this.lblAnsprechpartnerVorname.DataBindings.Add(new Binding("Text", this.adresseBindingSource, "Ansprechpartner_vorname", true, DataSourceUpdateMode.OnValidation, "-"));
            this.lblAnsprechpartnerVorname.ForeColor = Color.Black;
            this.lblAnsprechpartnerVorname.Location = new Point(150, 29);
            this.lblAnsprechpartnerVorname.Name = "lblAnsprechpartnerVorname";
            this.lblAnsprechpartnerVorname.PaddingLeft = 5;
            this.lblAnsprechpartnerVorname.Size = new Size(112, 20);
            this.lblAnsprechpartnerVorname.TabIndex = 2;
            this.lblAnsprechpartnerVorname.Text = "vorname";
            // 
            // labelX17
            // 
            this.labelX17.AutoSize = true;
            this.labelX17.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX17.ForeColor = Color.Black;
            this.labelX17.Location = new Point(144, 83);
            this.labelX17.Name = "labelX17";
            this.labelX17.Size = new Size(21, 15);
            this.labelX17.TabIndex = 2;
            this.labelX17.Text = "Ort:";
            // 
            // labelX18
            // 
            this.labelX18.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            this.labelX18.AutoSize = true;
            this.labelX18.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX18.ForeColor = Color.Black;
            this.labelX18.Location = new Point(356, 57);
            this.labelX18.Name = "labelX18";
            this.labelX18.Size = new Size(72, 15);
            this.labelX18.TabIndex = 2;
            this.labelX18.Text = "Hausnummer:";
            // 
            // labelX19
            // 
            this.labelX19.AutoSize = true;
            this.labelX19.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX19.ForeColor = Color.Black;
            this.labelX19.Location = new Point(268, 31);
            this.labelX19.Name = "labelX19";
            this.labelX19.Size = new Size(59, 15);
            this.labelX19.TabIndex = 2;
            this.labelX19.Text = "Nachname:";
            // 
            // labelX20
            // 
            this.labelX20.AutoSize = true;
            this.labelX20.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX20.ForeColor = Color.Black;
            this.labelX20.Location = new Point(7, 83);
            this.labelX20.Name = "labelX20";
            this.labelX20.Size = new Size(62, 15);
            this.labelX20.TabIndex = 2;
            this.labelX20.Text = "Postleitzahl:";
            // 
            // labelX21
            // 
            this.labelX21.AutoSize = true;
            this.labelX21.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX21.ForeColor = Color.Black;
            this.labelX21.Location = new Point(7, 57);
            this.labelX21.Name = "labelX21";
            this.labelX21.Size = new Size(39, 15);
            this.labelX21.TabIndex = 2;
            this.labelX21.Text = "Straße:";
            // 
            // labelX22
            // 
            this.labelX22.AutoSize = true;
            this.labelX22.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX22.ForeColor = Color.Black;
            this.labelX22.Location = new Point(7, 31);
            this.labelX22.Name = "labelX22";
            this.labelX22.Size = new Size(137, 15);
            this.labelX22.TabIndex = 2;
            this.labelX22.Text = "Ansprechpartner: Vorname:";
            // 
            // labelX23
            // 
            this.labelX23.AutoSize = true;
            this.labelX23.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX23.ForeColor = Color.Black;
            this.labelX23.Location = new Point(7, 5);
            this.labelX23.Name = "labelX23";
            this.labelX23.Size = new Size(47, 15);
            this.labelX23.TabIndex = 2;
            this.labelX23.Text = "Behörde:";
            // 
            // regelplan_TextbausteinTableAdapter
            // 
            this.regelplan_TextbausteinTableAdapter.ClearBeforeFill = true;
            // 
            // tableAdapterManager
            // 
            this.tableAdapterManager.AntraegeTableAdapter = null;
            this.tableAdapterManager.BackupDataSetBeforeUpdate = false;
            this.tableAdapterManager.Fussnote_RegelplanTableAdapter = null;
            this.tableAdapterManager.FussnoteTableAdapter = null;
            this.tableAdapterManager.InfoTableAdapter = null;
            this.tableAdapterManager.Regelplan_TextbausteinTableAdapter = this.regelplan_TextbausteinTableAdapter;
            this.tableAdapterManager.RegelplanTableAdapter = this.regelplanTableAdapter;
            this.tableAdapterManager.TextbausteinEingabeTableAdapter = null;
            this.tableAdapterManager.TextbausteinTableAdapter = this.textbausteinTableAdapter;
            this.tableAdapterManager.UpdateOrder = TableAdapterManager.UpdateOrderOption.InsertUpdateDelete;
            // 
            // warningProvider
            // 
            this.warningProvider.BlinkStyle = ErrorBlinkStyle.NeverBlink;
            this.warningProvider.ContainerControl = this;
            // 
            // pnlExScrol
            // 
            this.pnlExScrol.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.pnlExScrol.AutoScroll = true;
            this.pnlExScrol.CanvasColor = SystemColors.Control;
            this.pnlExScrol.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.pnlExScrol.Controls.Add(this.tlp);
            this.pnlExScrol.DisabledBackColor = Color.Empty;
            this.pnlExScrol.Location = new Point(13, 243);
            this.pnlExScrol.Name = "pnlExScrol";
            this.pnlExScrol.Size = new Size(984, 384);
            this.pnlExScrol.Style.Alignment = StringAlignment.Center;
            this.pnlExScrol.Style.BackColor1.Color = Color.White;
            this.pnlExScrol.Style.BackColor2.Color = Color.White;
            this.pnlExScrol.Style.Border = eBorderType.SingleLine;
            this.pnlExScrol.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.pnlExScrol.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.pnlExScrol.Style.GradientAngle = 90;
            this.pnlExScrol.TabIndex = 26;
            // 
            // tlp
            // 
            this.tlp.AutoSize = true;
            this.tlp.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            this.tlp.BackColor = Color.White;
            this.tlp.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single;
            this.tlp.ColumnCount = 5;
            this.tlp.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 60F));
            this.tlp.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 75F));
            this.tlp.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 150F));
            this.tlp.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            this.tlp.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 300F));
            this.tlp.Controls.Add(this.panelEx6, 4, 0);
            this.tlp.Controls.Add(this.panelEx1, 0, 0);
            this.tlp.Controls.Add(this.panelEx2, 0, 0);
            this.tlp.Controls.Add(this.panelEx3, 1, 0);
            this.tlp.Controls.Add(this.panelEx4, 3, 0);
            this.tlp.Controls.Add(this.textBoxX1, 3, 1);
            this.tlp.Controls.Add(this.tableLayoutPanelFlickerFree2, 4, 1);
            this.tlp.Dock = DockStyle.Top;
            this.tlp.ForeColor = Color.Black;
            this.tlp.Location = new Point(0, 0);
            this.tlp.Margin = new Padding(0);
            this.tlp.Name = "tlp";
            this.tlp.RowCount = 2;
            this.tlp.RowStyles.Add(new RowStyle(SizeType.Absolute, 25F));
            this.tlp.RowStyles.Add(new RowStyle());
            this.tlp.Size = new Size(984, 106);
            this.tlp.TabIndex = 15;
            // 
            // panelEx6
            // 
            this.panelEx6.CanvasColor = SystemColors.Control;
            this.panelEx6.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.panelEx6.DisabledBackColor = Color.Empty;
            this.panelEx6.Dock = DockStyle.Fill;
            this.panelEx6.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.panelEx6.Location = new Point(683, 1);
            this.panelEx6.Margin = new Padding(0);
            this.panelEx6.Name = "panelEx6";
            this.panelEx6.Size = new Size(300, 25);
            this.panelEx6.Style.Alignment = StringAlignment.Center;
            this.panelEx6.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.panelEx6.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.panelEx6.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.panelEx6.Style.GradientAngle = 90;
            this.panelEx6.TabIndex = 19;
            this.panelEx6.Text = "Eingabe";
            // 
            // panelEx1
            // 
            this.panelEx1.CanvasColor = SystemColors.Control;
            this.panelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.panelEx1.DisabledBackColor = Color.Empty;
            this.panelEx1.Dock = DockStyle.Fill;
            this.panelEx1.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.panelEx1.Location = new Point(62, 1);
            this.panelEx1.Margin = new Padding(0);
            this.panelEx1.Name = "panelEx1";
            this.panelEx1.Size = new Size(75, 25);
            this.panelEx1.Style.Alignment = StringAlignment.Center;
            this.panelEx1.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.panelEx1.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.panelEx1.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.panelEx1.Style.GradientAngle = 90;
            this.panelEx1.TabIndex = 1;
            this.panelEx1.Text = "Nummer";
            // 
            // panelEx2
            // 
            this.panelEx2.CanvasColor = SystemColors.Control;
            this.panelEx2.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.panelEx2.DisabledBackColor = Color.Empty;
            this.panelEx2.Dock = DockStyle.Fill;
            this.panelEx2.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.panelEx2.Location = new Point(1, 1);
            this.panelEx2.Margin = new Padding(0);
            this.panelEx2.Name = "panelEx2";
            this.panelEx2.Size = new Size(60, 25);
            this.panelEx2.Style.Alignment = StringAlignment.Center;
            this.panelEx2.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.panelEx2.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.panelEx2.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.panelEx2.Style.GradientAngle = 90;
            this.panelEx2.TabIndex = 0;
            this.panelEx2.Text = "Auswahl";
            // 
            // panelEx3
            // 
            this.panelEx3.CanvasColor = SystemColors.Control;
            this.panelEx3.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.panelEx3.DisabledBackColor = Color.Empty;
            this.panelEx3.Dock = DockStyle.Fill;
            this.panelEx3.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.panelEx3.Location = new Point(138, 1);
            this.panelEx3.Margin = new Padding(0);
            this.panelEx3.Name = "panelEx3";
            this.panelEx3.Size = new Size(150, 25);
            this.panelEx3.Style.Alignment = StringAlignment.Center;
            this.panelEx3.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.panelEx3.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.panelEx3.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.panelEx3.Style.GradientAngle = 90;
            this.panelEx3.TabIndex = 0;
            this.panelEx3.Text = "Titel";
            // 
            // panelEx4
            // 
            this.panelEx4.CanvasColor = SystemColors.Control;
            this.panelEx4.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
            this.panelEx4.DisabledBackColor = Color.Empty;
            this.panelEx4.Dock = DockStyle.Fill;
            this.panelEx4.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, ((byte)(0)));
            this.panelEx4.Location = new Point(289, 1);
            this.panelEx4.Margin = new Padding(0);
            this.panelEx4.Name = "panelEx4";
            this.panelEx4.Size = new Size(393, 25);
            this.panelEx4.Style.Alignment = StringAlignment.Center;
            this.panelEx4.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
            this.panelEx4.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
            this.panelEx4.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
            this.panelEx4.Style.GradientAngle = 90;
            this.panelEx4.TabIndex = 0;
            this.panelEx4.Text = "Text";
            // 
            // textBoxX1
            // 
            this.textBoxX1.BackColor = Color.White;
            this.textBoxX1.Border.Class = "TextBoxBorder";
            this.textBoxX1.Border.CornerType = eCornerType.Square;
            this.textBoxX1.DisabledBackColor = Color.FromArgb(240, 240, 240);
            this.textBoxX1.Dock = DockStyle.Fill;
            this.textBoxX1.ForeColor = Color.Black;
            this.textBoxX1.Location = new Point(289, 27);
            this.textBoxX1.Margin = new Padding(0);
            this.textBoxX1.Multiline = true;
            this.textBoxX1.Name = "textBoxX1";
            this.textBoxX1.PreventEnterBeep = true;
            this.textBoxX1.ScrollBars = ScrollBars.Vertical;
            this.textBoxX1.Size = new Size(393, 78);
            this.textBoxX1.TabIndex = 20;
            // 
            // tableLayoutPanelFlickerFree2
            // 
            this.tableLayoutPanelFlickerFree2.BackColor = Color.FromArgb(255, 255, 192);
            this.tableLayoutPanelFlickerFree2.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single;
            this.tableLayoutPanelFlickerFree2.ColumnCount = 2;
            this.tableLayoutPanelFlickerFree2.ColumnStyles.Add(new ColumnStyle());
            this.tableLayoutPanelFlickerFree2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            this.tableLayoutPanelFlickerFree2.Controls.Add(this.labelX1, 0, 0);
            this.tableLayoutPanelFlickerFree2.Controls.Add(this.tbTest, 1, 0);
            this.tableLayoutPanelFlickerFree2.Dock = DockStyle.Fill;
            this.tableLayoutPanelFlickerFree2.Location = new Point(683, 27);
            this.tableLayoutPanelFlickerFree2.Margin = new Padding(0);
            this.tableLayoutPanelFlickerFree2.Name = "tableLayoutPanelFlickerFree2";
            this.tableLayoutPanelFlickerFree2.RowCount = 1;
            this.tableLayoutPanelFlickerFree2.RowStyles.Add(new RowStyle());
            this.tableLayoutPanelFlickerFree2.Size = new Size(300, 78);
            this.tableLayoutPanelFlickerFree2.TabIndex = 21;
            // 
            // labelX1
            // 
            this.labelX1.Anchor = AnchorStyles.Left;
            this.labelX1.AutoSize = true;
            this.labelX1.BackgroundStyle.CornerType = eCornerType.Square;
            this.labelX1.Location = new Point(4, 31);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new Size(47, 15);
            this.labelX1.TabIndex = 0;
            this.labelX1.Text = "Auswahl:";
            // 
            // tbTest
            // 
            this.tbTest.Anchor = AnchorStyles.Left | AnchorStyles.Right;
            this.tbTest.BackColor = Color.White;
            this.tbTest.Border.BorderBottom = eStyleBorderType.Solid;
            this.tbTest.Border.BorderBottomWidth = 1;
            this.tbTest.Border.BorderColor = Color.FromArgb(200, 200, 200);
            this.tbTest.Border.BorderLeft = eStyleBorderType.Solid;
            this.tbTest.Border.BorderLeftWidth = 1;
            this.tbTest.Border.BorderRight = eStyleBorderType.Solid;
            this.tbTest.Border.BorderRightWidth = 1;
            this.tbTest.Border.BorderTop = eStyleBorderType.Solid;
            this.tbTest.Border.BorderTopWidth = 1;
            this.tbTest.Border.Class = "TextBoxBorder";
            this.tbTest.Border.CornerType = eCornerType.Square;
            this.tbTest.DisabledBackColor = Color.White;
            this.tbTest.ForeColor = Color.Black;
            this.tbTest.IDTextbausteinEingabe = 0L;
            this.tbTest.Location = new Point(58, 19);
            this.tbTest.Multiline = true;
            this.tbTest.Name = "tbTest";
            this.tbTest.PreventEnterBeep = true;
            this.tbTest.Reihenfolge = 0;
            this.tbTest.Size = new Size(238, 40);
            this.tbTest.TabIndex = 1;
            // 
            // textbausteinEingabeTableAdapter
            // 
            this.textbausteinEingabeTableAdapter.ClearBeforeFill = true;
            // 
            // toolTip
            // 
            this.toolTip.AutomaticDelay = 0;
            // 
            // BescheidAntragForm
            // 
            this.BackColor = Color.White;
            this.ClientSize = new Size(1008, 729);
            this.Controls.Add(this.pnlOptions);
            this.Controls.Add(this.tlpHeader);
            this.Controls.Add(this.pnlExScrol);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.pnlHeaderAdressen);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.pnlHeader);
            this.DoubleBuffered = true;
            this.ForeColor = Color.Black;
            this.MinimumSize = new Size(1024, 768);
            this.Name = "BescheidAntragForm";
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = " ";
            this.FormClosed += new FormClosedEventHandler(this.BescheidAntragForm_FormClosed);
            this.Load += new EventHandler(this.BescheidAntragForm_Load);
            this.pnlHeader.ResumeLayout(false);
            this.tlpHeader.ResumeLayout(false);
            this.pnlOptions.ResumeLayout(false);
            this.pnlOptions.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.adressDS)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            this.pnlHeaderAdressen.ResumeLayout(false);
            this.tableLayoutPanelFlickerFree1.ResumeLayout(false);
            this.pnlAntragsteller.ResumeLayout(false);
            this.pnlAntragsteller.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.antragstellerBindingSource)).EndInit();
            this.pnlButton.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.adresseBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.warningProvider)).EndInit();
            this.pnlExScrol.ResumeLayout(false);
            this.pnlExScrol.PerformLayout();
            this.tlp.ResumeLayout(false);
            this.tableLayoutPanelFlickerFree2.ResumeLayout(false);
            this.tableLayoutPanelFlickerFree2.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}
