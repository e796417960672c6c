namespace Baustellensicherung
{
    partial class TextbausteinForm
    {
        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.btnOK = new DevComponents.DotNetBar.ButtonX();
            this.btnCancel = new DevComponents.DotNetBar.ButtonX();
            this.ds = new Baustellensicherung.BaustellensicherungDataSet();
            this.textbausteinBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.textbausteinEingabeBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.regelplanTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.RegelplanTableAdapter();
            this.textbausteinTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.TextbausteinTableAdapter();
            this.textbausteinEingabeTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.TextbausteinEingabeTableAdapter();
            this.regelplan_TextbausteinTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.Regelplan_TextbausteinTableAdapter();
            this.tableAdapterManager = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.TableAdapterManager();
            this.labelX1 = new DevComponents.DotNetBar.LabelX();
            this.dgvTextbaustein = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.reihenfolgeColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.titelColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.btnNew = new DevComponents.DotNetBar.ButtonX();
            this.btnDelete = new DevComponents.DotNetBar.ButtonX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.reihenfolgeIntegerInput = new DevComponents.Editors.IntegerInput();
            this.editierbarCheckBoxX = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.titelTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.textTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX5 = new DevComponents.DotNetBar.LabelX();
            this.dgvEingabe = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.reigenfolge_gesamtColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.typColumn = new System.Windows.Forms.DataGridViewComboBoxColumn();
            this.reihenfolgeEingabeColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.erklaeungColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.textEingabeColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.btnNewEingabe = new DevComponents.DotNetBar.ButtonX();
            this.btnDeleteEingabe = new DevComponents.DotNetBar.ButtonX();
            this.labelX6 = new DevComponents.DotNetBar.LabelX();
            this.lstRegelplaene = new System.Windows.Forms.CheckedListBox();
            this.highlighter = new DevComponents.DotNetBar.Validator.Highlighter();
            this.errorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textbausteinBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.textbausteinEingabeBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvTextbaustein)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.reihenfolgeIntegerInput)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvEingabe)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).BeginInit();
            this.SuspendLayout();
            // 
            // btnOK
            // 
            this.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnOK.FocusCuesEnabled = false;
            this.btnOK.Location = new System.Drawing.Point(796, 600);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(85, 22);
            this.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnOK.TabIndex = 13;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnCancel.FocusCuesEnabled = false;
            this.btnCancel.Location = new System.Drawing.Point(903, 600);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(85, 22);
            this.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnCancel.TabIndex = 14;
            this.btnCancel.Text = "Abbrechen";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // ds
            // 
            this.ds.DataSetName = "BaustellensicherungDataSet";
            this.ds.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // textbausteinBindingSource
            // 
            this.textbausteinBindingSource.DataMember = "Textbaustein";
            this.textbausteinBindingSource.DataSource = this.ds;
            this.textbausteinBindingSource.CurrentChanged += new System.EventHandler(this.textbausteinBindingSource_CurrentChanged);
            // 
            // textbausteinEingabeBindingSource
            // 
            this.textbausteinEingabeBindingSource.DataMember = "TextbausteinEingabe";
            this.textbausteinEingabeBindingSource.DataSource = this.ds;
            // 
            // regelplanTableAdapter
            // 
            this.regelplanTableAdapter.ClearBeforeFill = true;
            // 
            // textbausteinTableAdapter
            // 
            this.textbausteinTableAdapter.ClearBeforeFill = true;
            // 
            // textbausteinEingabeTableAdapter
            // 
            this.textbausteinEingabeTableAdapter.ClearBeforeFill = true;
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
            this.tableAdapterManager.RegelplanTableAdapter = null;
            this.tableAdapterManager.TextbausteinEingabeTableAdapter = this.textbausteinEingabeTableAdapter;
            this.tableAdapterManager.TextbausteinTableAdapter = this.textbausteinTableAdapter;
            this.tableAdapterManager.UpdateOrder = Baustellensicherung.BaustellensicherungDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete;
            // 
            // labelX1
            // 
            this.labelX1.AutoSize = true;
            // 
            // 
            // 
            this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelX1.Location = new System.Drawing.Point(12, 12);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new System.Drawing.Size(85, 15);
            this.labelX1.TabIndex = 27;
            this.labelX1.Text = "Textbausteine:";
            // 
            // dgvTextbaustein
            // 
            this.dgvTextbaustein.AllowUserToAddRows = false;
            this.dgvTextbaustein.AllowUserToDeleteRows = false;
            this.dgvTextbaustein.AutoGenerateColumns = false;
            this.dgvTextbaustein.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvTextbaustein.BackgroundColor = System.Drawing.Color.White;
            this.dgvTextbaustein.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvTextbaustein.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.reihenfolgeColumn,
            this.titelColumn});
            this.dgvTextbaustein.DataSource = this.textbausteinBindingSource;
            this.dgvTextbaustein.Location = new System.Drawing.Point(12, 33);
            this.dgvTextbaustein.MultiSelect = false;
            this.dgvTextbaustein.Name = "dgvTextbaustein";
            this.dgvTextbaustein.ReadOnly = true;
            this.dgvTextbaustein.RowHeadersVisible = false;
            this.dgvTextbaustein.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvTextbaustein.Size = new System.Drawing.Size(330, 559);
            this.dgvTextbaustein.TabIndex = 0;
            // 
            // reihenfolgeColumn
            // 
            this.reihenfolgeColumn.DataPropertyName = "Reihenfolge";
            this.reihenfolgeColumn.FillWeight = 20F;
            this.reihenfolgeColumn.HeaderText = "Nr.";
            this.reihenfolgeColumn.Name = "reihenfolgeColumn";
            this.reihenfolgeColumn.ReadOnly = true;
            // 
            // titelColumn
            // 
            this.titelColumn.DataPropertyName = "Titel";
            this.titelColumn.FillWeight = 80F;
            this.titelColumn.HeaderText = "Titel";
            this.titelColumn.Name = "titelColumn";
            this.titelColumn.ReadOnly = true;
            // 
            // btnNew
            // 
            this.btnNew.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnNew.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnNew.FocusCuesEnabled = false;
            this.btnNew.Image = global::Baustellensicherung.Properties.Resources.NewFile16;
            this.btnNew.Location = new System.Drawing.Point(12, 600);
            this.btnNew.Name = "btnNew";
            this.btnNew.Size = new System.Drawing.Size(95, 24);
            this.btnNew.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnNew.TabIndex = 1;
            this.btnNew.Text = "Neu";
            this.btnNew.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnNew.Click += new System.EventHandler(this.btnNew_Click);
            // 
            // btnDelete
            // 
            this.btnDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnDelete.FocusCuesEnabled = false;
            this.btnDelete.Image = global::Baustellensicherung.Properties.Resources.delete16x16;
            this.btnDelete.Location = new System.Drawing.Point(113, 600);
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.Size = new System.Drawing.Size(95, 24);
            this.btnDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnDelete.TabIndex = 2;
            this.btnDelete.Text = "Löschen";
            this.btnDelete.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // labelX2
            // 
            this.labelX2.AutoSize = true;
            // 
            // 
            // 
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Location = new System.Drawing.Point(356, 35);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(48, 15);
            this.labelX2.TabIndex = 27;
            this.labelX2.Text = "Nummer:";
            // 
            // reihenfolgeIntegerInput
            // 
            this.reihenfolgeIntegerInput.AllowEmptyState = false;
            // 
            // 
            // 
            this.reihenfolgeIntegerInput.BackgroundStyle.Class = "DateTimeInputBackground";
            this.reihenfolgeIntegerInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.reihenfolgeIntegerInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.reihenfolgeIntegerInput.DataBindings.Add(new System.Windows.Forms.Binding("ValueObject", this.textbausteinBindingSource, "Reihenfolge", true));
            this.reihenfolgeIntegerInput.Location = new System.Drawing.Point(440, 33);
            this.reihenfolgeIntegerInput.MinValue = 1;
            this.reihenfolgeIntegerInput.Name = "reihenfolgeIntegerInput";
            this.reihenfolgeIntegerInput.ShowUpDown = true;
            this.reihenfolgeIntegerInput.Size = new System.Drawing.Size(60, 20);
            this.reihenfolgeIntegerInput.TabIndex = 3;
            // 
            // editierbarCheckBoxX
            // 
            this.editierbarCheckBoxX.AutoSize = true;
            // 
            // 
            // 
            this.editierbarCheckBoxX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.editierbarCheckBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Checked", this.textbausteinBindingSource, "Editierbar", true));
            this.editierbarCheckBoxX.FocusCuesEnabled = false;
            this.editierbarCheckBoxX.Location = new System.Drawing.Point(520, 35);
            this.editierbarCheckBoxX.Name = "editierbarCheckBoxX";
            this.editierbarCheckBoxX.Size = new System.Drawing.Size(250, 15);
            this.editierbarCheckBoxX.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.editierbarCheckBoxX.TabIndex = 4;
            this.editierbarCheckBoxX.Text = "Editierbar (sonst Standardtextbaustein)";
            // 
            // labelX3
            // 
            this.labelX3.AutoSize = true;
            // 
            // 
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX3.Location = new System.Drawing.Point(356, 61);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(30, 15);
            this.labelX3.TabIndex = 27;
            this.labelX3.Text = "Titel:";
            // 
            // titelTextBoxX
            // 
            this.titelTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.titelTextBoxX.Border.Class = "TextBoxBorder";
            this.titelTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.titelTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.textbausteinBindingSource, "Titel", true));
            this.titelTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.titelTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.titelTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.titelTextBoxX, 2);
            this.titelTextBoxX.Location = new System.Drawing.Point(440, 59);
            this.titelTextBoxX.Name = "titelTextBoxX";
            this.titelTextBoxX.Size = new System.Drawing.Size(548, 20);
            this.titelTextBoxX.TabIndex = 5;
            this.titelTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // labelX4
            // 
            this.labelX4.AutoSize = true;
            // 
            // 
            // 
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(356, 87);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(30, 15);
            this.labelX4.TabIndex = 27;
            this.labelX4.Text = "Text:";
            // 
            // textTextBoxX
            // 
            this.textTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.textTextBoxX.Border.Class = "TextBoxBorder";
            this.textTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.textTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.textbausteinBindingSource, "Text", true));
            this.textTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.textTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.textTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.textTextBoxX, 2);
            this.textTextBoxX.Location = new System.Drawing.Point(440, 85);
            this.textTextBoxX.Multiline = true;
            this.textTextBoxX.Name = "textTextBoxX";
            this.textTextBoxX.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textTextBoxX.Size = new System.Drawing.Size(548, 150);
            this.textTextBoxX.TabIndex = 6;
            this.textTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // labelX5
            // 
            this.labelX5.AutoSize = true;
            // 
            // 
            // 
            this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX5.Location = new System.Drawing.Point(356, 247);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new System.Drawing.Size(54, 15);
            this.labelX5.TabIndex = 27;
            this.labelX5.Text = "Eingaben:";
            // 
            // dgvEingabe
            // 
            this.dgvEingabe.AllowUserToAddRows = false;
            this.dgvEingabe.AllowUserToDeleteRows = false;
            this.dgvEingabe.AutoGenerateColumns = false;
            this.dgvEingabe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvEingabe.BackgroundColor = System.Drawing.Color.White;
            this.dgvEingabe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvEingabe.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.reigenfolge_gesamtColumn,
            this.typColumn,
            this.reihenfolgeEingabeColumn,
            this.erklaeungColumn,
            this.textEingabeColumn});
            this.dgvEingabe.DataSource = this.textbausteinEingabeBindingSource;
            this.dgvEingabe.Location = new System.Drawing.Point(440, 245);
            this.dgvEingabe.MultiSelect = false;
            this.dgvEingabe.Name = "dgvEingabe";
            this.dgvEingabe.RowHeadersVisible = false;
            this.dgvEingabe.Size = new System.Drawing.Size(548, 150);
            this.dgvEingabe.TabIndex = 9;
            // 
            // reigenfolge_gesamtColumn
            // 
            this.reigenfolge_gesamtColumn.DataPropertyName = "Reigenfolge_gesamt";
            this.reigenfolge_gesamtColumn.FillWeight = 15F;
            this.reigenfolge_gesamtColumn.HeaderText = "Gruppe";
            this.reigenfolge_gesamtColumn.Name = "reigenfolge_gesamtColumn";
            // 
            // typColumn
            // 
            this.typColumn.DataPropertyName = "Typ";
            this.typColumn.DisplayMember = "Bezeichnung";
            this.typColumn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing;
            this.typColumn.FillWeight = 25F;
            this.typColumn.HeaderText = "Typ";
            this.typColumn.Name = "typColumn";
            this.typColumn.ValueMember = "Typ";
            // 
            // reihenfolgeEingabeColumn
            // 
            this.reihenfolgeEingabeColumn.DataPropertyName = "Reihenfolge";
            this.reihenfolgeEingabeColumn.FillWeight = 15F;
            this.reihenfolgeEingabeColumn.HeaderText = "Reihenfolge";
            this.reihenfolgeEingabeColumn.Name = "reihenfolgeEingabeColumn";
            // 
            // erklaeungColumn
            // 
            this.erklaeungColumn.DataPropertyName = "Erklaeung";
            this.erklaeungColumn.FillWeight = 30F;
            this.erklaeungColumn.HeaderText = "Beschriftung";
            this.erklaeungColumn.Name = "erklaeungColumn";
            // 
            // textEingabeColumn
            // 
            this.textEingabeColumn.DataPropertyName = "Text";
            this.textEingabeColumn.FillWeight = 40F;
            this.textEingabeColumn.HeaderText = "Text";
            this.textEingabeColumn.Name = "textEingabeColumn";
            // 
            // btnNewEingabe
            // 
            this.btnNewEingabe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnNewEingabe.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnNewEingabe.FocusCuesEnabled = false;
            this.btnNewEingabe.Image = global::Baustellensicherung.Properties.Resources.NewFile16;
            this.btnNewEingabe.Location = new System.Drawing.Point(356, 268);
            this.btnNewEingabe.Name = "btnNewEingabe";
            this.btnNewEingabe.Size = new System.Drawing.Size(78, 24);
            this.btnNewEingabe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnNewEingabe.TabIndex = 7;
            this.btnNewEingabe.Text = "Neu";
            this.btnNewEingabe.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnNewEingabe.Click += new System.EventHandler(this.btnNewEingabe_Click);
            // 
            // btnDeleteEingabe
            // 
            this.btnDeleteEingabe.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnDeleteEingabe.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnDeleteEingabe.FocusCuesEnabled = false;
            this.btnDeleteEingabe.Image = global::Baustellensicherung.Properties.Resources.delete16x16;
            this.btnDeleteEingabe.Location = new System.Drawing.Point(356, 298);
            this.btnDeleteEingabe.Name = "btnDeleteEingabe";
            this.btnDeleteEingabe.Size = new System.Drawing.Size(78, 24);
            this.btnDeleteEingabe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnDeleteEingabe.TabIndex = 8;
            this.btnDeleteEingabe.Text = "Löschen";
            this.btnDeleteEingabe.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnDeleteEingabe.Click += new System.EventHandler(this.btnDeleteEingabe_Click);
            // 
            // labelX6
            // 
            this.labelX6.AutoSize = true;
            // 
            // 
            // 
            this.labelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX6.Location = new System.Drawing.Point(356, 407);
            this.labelX6.Name = "labelX6";
            this.labelX6.Size = new System.Drawing.Size(62, 15);
            this.labelX6.TabIndex = 27;
            this.labelX6.Text = "Regelpläne:";
            // 
            // lstRegelplaene
            // 
            this.lstRegelplaene.CheckOnClick = true;
            this.lstRegelplaene.FormattingEnabled = true;
            this.lstRegelplaene.Location = new System.Drawing.Point(440, 405);
            this.lstRegelplaene.Name = "lstRegelplaene";
            this.lstRegelplaene.Size = new System.Drawing.Size(548, 184);
            this.lstRegelplaene.TabIndex = 10;
            this.lstRegelplaene.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.lstRegelplaene_ItemCheck);
            // 
            // highlighter
            // 
            this.highlighter.ContainerControl = this;
            this.highlighter.LicenseKey = "00000000-0000-0000-0000-000000000000";
            // 
            // errorProvider
            // 
            this.errorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink;
            this.errorProvider.ContainerControl = this;
            // 
            // TextbausteinForm
            // 
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(1000, 636);
            this.Controls.Add(this.labelX1);
            this.Controls.Add(this.dgvTextbaustein);
            this.Controls.Add(this.btnNew);
            this.Controls.Add(this.btnDelete);
            this.Controls.Add(this.labelX2);
            this.Controls.Add(this.reihenfolgeIntegerInput);
            this.Controls.Add(this.editierbarCheckBoxX);
            this.Controls.Add(this.labelX3);
            this.Controls.Add(this.titelTextBoxX);
            this.Controls.Add(this.labelX4);
            this.Controls.Add(this.textTextBoxX);
            this.Controls.Add(this.labelX5);
            this.Controls.Add(this.dgvEingabe);
            this.Controls.Add(this.btnNewEingabe);
            this.Controls.Add(this.btnDeleteEingabe);
            this.Controls.Add(this.labelX6);
            this.Controls.Add(this.lstRegelplaene);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "TextbausteinForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = " ";
            this.Load += new System.EventHandler(this.TextbausteinForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textbausteinBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.textbausteinEingabeBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvTextbaustein)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.reihenfolgeIntegerInput)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvEingabe)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private DevComponents.DotNetBar.ButtonX btnOK;
        private DevComponents.DotNetBar.ButtonX btnCancel;
        private DevComponents.DotNetBar.LabelX labelX1;
        private DevComponents.DotNetBar.Controls.DataGridViewX dgvTextbaustein;
        private System.Windows.Forms.DataGridViewTextBoxColumn reihenfolgeColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn titelColumn;
        private DevComponents.DotNetBar.ButtonX btnNew;
        private DevComponents.DotNetBar.ButtonX btnDelete;
        private DevComponents.DotNetBar.LabelX labelX2;
        private DevComponents.Editors.IntegerInput reihenfolgeIntegerInput;
        private DevComponents.DotNetBar.Controls.CheckBoxX editierbarCheckBoxX;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.Controls.TextBoxX titelTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.Controls.TextBoxX textTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX5;
        private DevComponents.DotNetBar.Controls.DataGridViewX dgvEingabe;
        private System.Windows.Forms.DataGridViewTextBoxColumn reigenfolge_gesamtColumn;
        private System.Windows.Forms.DataGridViewComboBoxColumn typColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn reihenfolgeEingabeColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn erklaeungColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn textEingabeColumn;
        private DevComponents.DotNetBar.ButtonX btnNewEingabe;
        private DevComponents.DotNetBar.ButtonX btnDeleteEingabe;
        private DevComponents.DotNetBar.LabelX labelX6;
        private System.Windows.Forms.CheckedListBox lstRegelplaene;
        private BaustellensicherungDataSet ds;
        private System.Windows.Forms.BindingSource textbausteinBindingSource;
        private System.Windows.Forms.BindingSource textbausteinEingabeBindingSource;
        private BaustellensicherungDataSetTableAdapters.RegelplanTableAdapter regelplanTableAdapter;
        private BaustellensicherungDataSetTableAdapters.TextbausteinTableAdapter textbausteinTableAdapter;
        private BaustellensicherungDataSetTableAdapters.TextbausteinEingabeTableAdapter textbausteinEingabeTableAdapter;
        private BaustellensicherungDataSetTableAdapters.Regelplan_TextbausteinTableAdapter regelplan_TextbausteinTableAdapter;
        private BaustellensicherungDataSetTableAdapters.TableAdapterManager tableAdapterManager;
        private DevComponents.DotNetBar.Validator.Highlighter highlighter;
        private System.Windows.Forms.ErrorProvider errorProvider;
    }
}
