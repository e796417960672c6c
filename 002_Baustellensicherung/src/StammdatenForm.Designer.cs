namespace Baustellensicherung
{
    partial class StammdatenForm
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
            this.ds = new Baustellensicherung.AdressenDataSet();
            this.antragstellerBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.adresseBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.antragstellerTableAdapter = new Baustellensicherung.AdressenDataSetTableAdapters.AntragstellerTableAdapter();
            this.adresseTableAdapter = new Baustellensicherung.AdressenDataSetTableAdapters.AdresseTableAdapter();
            this.labelX1 = new DevComponents.DotNetBar.LabelX();
            this.dgvAntragsteller = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.firmaColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.vornameColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.nachnameColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.strasseAntragstellerColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.hausnummerAntragstellerColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.postleitzahlAntragstellerColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ortAntragstellerColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.btnNewAntragsteller = new DevComponents.DotNetBar.ButtonX();
            this.btnEditAntragsteller = new DevComponents.DotNetBar.ButtonX();
            this.btnDeleteAntragsteller = new DevComponents.DotNetBar.ButtonX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.dgvAdresse = new DevComponents.DotNetBar.Controls.DataGridViewX();
            this.bezeichnungColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.strasseAdresseColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.hausnummerAdresseColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.postleitzahlAdresseColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ortAdresseColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.btnNewAdresse = new DevComponents.DotNetBar.ButtonX();
            this.btnDeleteAdresse = new DevComponents.DotNetBar.ButtonX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.bezeichnungTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.ansprechpartner_anredeTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.ansprechpartner_vornameTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.ansprechpartner_nachnameTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX5 = new DevComponents.DotNetBar.LabelX();
            this.strasseTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX6 = new DevComponents.DotNetBar.LabelX();
            this.hausnummerTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX7 = new DevComponents.DotNetBar.LabelX();
            this.postleitzahlIntegerInput = new DevComponents.Editors.IntegerInput();
            this.labelX8 = new DevComponents.DotNetBar.LabelX();
            this.ortTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.highlighter = new DevComponents.DotNetBar.Validator.Highlighter();
            this.errorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.antragstellerBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.adresseBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvAntragsteller)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvAdresse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.postleitzahlIntegerInput)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).BeginInit();
            this.SuspendLayout();
            // 
            // btnOK
            // 
            this.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnOK.FocusCuesEnabled = false;
            this.btnOK.Location = new System.Drawing.Point(292, 518);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(95, 24);
            this.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnOK.TabIndex = 20;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnCancel.FocusCuesEnabled = false;
            this.btnCancel.Location = new System.Drawing.Point(409, 518);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(95, 24);
            this.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnCancel.TabIndex = 21;
            this.btnCancel.Text = "Abbrechen";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // ds
            // 
            this.ds.DataSetName = "AdressenDataSet";
            this.ds.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // antragstellerBindingSource
            // 
            this.antragstellerBindingSource.DataMember = "Antragsteller";
            this.antragstellerBindingSource.DataSource = this.ds;
            // 
            // adresseBindingSource
            // 
            this.adresseBindingSource.DataMember = "Adresse";
            this.adresseBindingSource.DataSource = this.ds;
            // 
            // antragstellerTableAdapter
            // 
            this.antragstellerTableAdapter.ClearBeforeFill = true;
            // 
            // adresseTableAdapter
            // 
            this.adresseTableAdapter.ClearBeforeFill = true;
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
            this.labelX1.Size = new System.Drawing.Size(80, 15);
            this.labelX1.TabIndex = 27;
            this.labelX1.Text = "Antragsteller:";
            // 
            // dgvAntragsteller
            // 
            this.dgvAntragsteller.AllowUserToAddRows = false;
            this.dgvAntragsteller.AllowUserToDeleteRows = false;
            this.dgvAntragsteller.AutoGenerateColumns = false;
            this.dgvAntragsteller.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvAntragsteller.BackgroundColor = System.Drawing.Color.White;
            this.dgvAntragsteller.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvAntragsteller.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.firmaColumn,
            this.vornameColumn,
            this.nachnameColumn,
            this.strasseAntragstellerColumn,
            this.hausnummerAntragstellerColumn,
            this.postleitzahlAntragstellerColumn,
            this.ortAntragstellerColumn});
            this.dgvAntragsteller.DataSource = this.antragstellerBindingSource;
            this.dgvAntragsteller.Location = new System.Drawing.Point(12, 33);
            this.dgvAntragsteller.MultiSelect = false;
            this.dgvAntragsteller.Name = "dgvAntragsteller";
            this.dgvAntragsteller.ReadOnly = true;
            this.dgvAntragsteller.RowHeadersVisible = false;
            this.dgvAntragsteller.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvAntragsteller.Size = new System.Drawing.Size(640, 170);
            this.dgvAntragsteller.TabIndex = 0;
            this.dgvAntragsteller.CellDoubleClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvAntragsteller_CellDoubleClick);
            // 
            // firmaColumn
            // 
            this.firmaColumn.DataPropertyName = "Firma";
            this.firmaColumn.FillWeight = 150F;
            this.firmaColumn.HeaderText = "Firma";
            this.firmaColumn.Name = "firmaColumn";
            this.firmaColumn.ReadOnly = true;
            // 
            // vornameColumn
            // 
            this.vornameColumn.DataPropertyName = "Vorname";
            this.vornameColumn.FillWeight = 80F;
            this.vornameColumn.HeaderText = "Vorname";
            this.vornameColumn.Name = "vornameColumn";
            this.vornameColumn.ReadOnly = true;
            // 
            // nachnameColumn
            // 
            this.nachnameColumn.DataPropertyName = "Nachname";
            this.nachnameColumn.FillWeight = 80F;
            this.nachnameColumn.HeaderText = "Nachname";
            this.nachnameColumn.Name = "nachnameColumn";
            this.nachnameColumn.ReadOnly = true;
            // 
            // strasseAntragstellerColumn
            // 
            this.strasseAntragstellerColumn.DataPropertyName = "Strasse";
            this.strasseAntragstellerColumn.FillWeight = 100F;
            this.strasseAntragstellerColumn.HeaderText = "Straße";
            this.strasseAntragstellerColumn.Name = "strasseAntragstellerColumn";
            this.strasseAntragstellerColumn.ReadOnly = true;
            // 
            // hausnummerAntragstellerColumn
            // 
            this.hausnummerAntragstellerColumn.DataPropertyName = "Hausnummer";
            this.hausnummerAntragstellerColumn.FillWeight = 30F;
            this.hausnummerAntragstellerColumn.HeaderText = "Nr.";
            this.hausnummerAntragstellerColumn.Name = "hausnummerAntragstellerColumn";
            this.hausnummerAntragstellerColumn.ReadOnly = true;
            // 
            // postleitzahlAntragstellerColumn
            // 
            this.postleitzahlAntragstellerColumn.DataPropertyName = "Postleitzahl";
            this.postleitzahlAntragstellerColumn.FillWeight = 35F;
            this.postleitzahlAntragstellerColumn.HeaderText = "PLZ";
            this.postleitzahlAntragstellerColumn.Name = "postleitzahlAntragstellerColumn";
            this.postleitzahlAntragstellerColumn.ReadOnly = true;
            // 
            // ortAntragstellerColumn
            // 
            this.ortAntragstellerColumn.DataPropertyName = "Ort";
            this.ortAntragstellerColumn.FillWeight = 80F;
            this.ortAntragstellerColumn.HeaderText = "Ort";
            this.ortAntragstellerColumn.Name = "ortAntragstellerColumn";
            this.ortAntragstellerColumn.ReadOnly = true;
            // 
            // btnNewAntragsteller
            // 
            this.btnNewAntragsteller.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnNewAntragsteller.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnNewAntragsteller.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnNewAntragsteller.FocusCuesEnabled = false;
            this.btnNewAntragsteller.Image = global::Baustellensicherung.Properties.Resources.NewFile16;
            this.btnNewAntragsteller.Location = new System.Drawing.Point(664, 33);
            this.btnNewAntragsteller.Name = "btnNewAntragsteller";
            this.btnNewAntragsteller.Size = new System.Drawing.Size(95, 24);
            this.btnNewAntragsteller.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnNewAntragsteller.TabIndex = 1;
            this.btnNewAntragsteller.Text = "Neu";
            this.btnNewAntragsteller.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnNewAntragsteller.Click += new System.EventHandler(this.btnNewAntragsteller_Click);
            // 
            // btnEditAntragsteller
            // 
            this.btnEditAntragsteller.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnEditAntragsteller.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnEditAntragsteller.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnEditAntragsteller.FocusCuesEnabled = false;
            this.btnEditAntragsteller.Image = global::Baustellensicherung.Properties.Resources.Edit16;
            this.btnEditAntragsteller.Location = new System.Drawing.Point(664, 63);
            this.btnEditAntragsteller.Name = "btnEditAntragsteller";
            this.btnEditAntragsteller.Size = new System.Drawing.Size(95, 24);
            this.btnEditAntragsteller.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnEditAntragsteller.TabIndex = 2;
            this.btnEditAntragsteller.Text = "Bearbeiten";
            this.btnEditAntragsteller.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnEditAntragsteller.Click += new System.EventHandler(this.btnEditAntragsteller_Click);
            // 
            // btnDeleteAntragsteller
            // 
            this.btnDeleteAntragsteller.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnDeleteAntragsteller.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnDeleteAntragsteller.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnDeleteAntragsteller.FocusCuesEnabled = false;
            this.btnDeleteAntragsteller.Image = global::Baustellensicherung.Properties.Resources.delete16x16;
            this.btnDeleteAntragsteller.Location = new System.Drawing.Point(664, 93);
            this.btnDeleteAntragsteller.Name = "btnDeleteAntragsteller";
            this.btnDeleteAntragsteller.Size = new System.Drawing.Size(95, 24);
            this.btnDeleteAntragsteller.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnDeleteAntragsteller.TabIndex = 3;
            this.btnDeleteAntragsteller.Text = "Löschen";
            this.btnDeleteAntragsteller.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnDeleteAntragsteller.Click += new System.EventHandler(this.btnDeleteAntragsteller_Click);
            // 
            // labelX2
            // 
            this.labelX2.AutoSize = true;
            // 
            // 
            // 
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelX2.Location = new System.Drawing.Point(12, 215);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(60, 15);
            this.labelX2.TabIndex = 27;
            this.labelX2.Text = "Behörden:";
            // 
            // dgvAdresse
            // 
            this.dgvAdresse.AllowUserToAddRows = false;
            this.dgvAdresse.AllowUserToDeleteRows = false;
            this.dgvAdresse.AutoGenerateColumns = false;
            this.dgvAdresse.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dgvAdresse.BackgroundColor = System.Drawing.Color.White;
            this.dgvAdresse.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvAdresse.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.bezeichnungColumn,
            this.strasseAdresseColumn,
            this.hausnummerAdresseColumn,
            this.postleitzahlAdresseColumn,
            this.ortAdresseColumn});
            this.dgvAdresse.DataSource = this.adresseBindingSource;
            this.dgvAdresse.Location = new System.Drawing.Point(12, 236);
            this.dgvAdresse.MultiSelect = false;
            this.dgvAdresse.Name = "dgvAdresse";
            this.dgvAdresse.ReadOnly = true;
            this.dgvAdresse.RowHeadersVisible = false;
            this.dgvAdresse.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dgvAdresse.Size = new System.Drawing.Size(640, 150);
            this.dgvAdresse.TabIndex = 4;
            // 
            // bezeichnungColumn
            // 
            this.bezeichnungColumn.DataPropertyName = "Bezeichnung";
            this.bezeichnungColumn.FillWeight = 200F;
            this.bezeichnungColumn.HeaderText = "Bezeichnung";
            this.bezeichnungColumn.Name = "bezeichnungColumn";
            this.bezeichnungColumn.ReadOnly = true;
            // 
            // strasseAdresseColumn
            // 
            this.strasseAdresseColumn.DataPropertyName = "Strasse";
            this.strasseAdresseColumn.FillWeight = 100F;
            this.strasseAdresseColumn.HeaderText = "Straße";
            this.strasseAdresseColumn.Name = "strasseAdresseColumn";
            this.strasseAdresseColumn.ReadOnly = true;
            // 
            // hausnummerAdresseColumn
            // 
            this.hausnummerAdresseColumn.DataPropertyName = "Hausnummer";
            this.hausnummerAdresseColumn.FillWeight = 30F;
            this.hausnummerAdresseColumn.HeaderText = "Nr.";
            this.hausnummerAdresseColumn.Name = "hausnummerAdresseColumn";
            this.hausnummerAdresseColumn.ReadOnly = true;
            // 
            // postleitzahlAdresseColumn
            // 
            this.postleitzahlAdresseColumn.DataPropertyName = "Postleitzahl";
            this.postleitzahlAdresseColumn.FillWeight = 35F;
            this.postleitzahlAdresseColumn.HeaderText = "PLZ";
            this.postleitzahlAdresseColumn.Name = "postleitzahlAdresseColumn";
            this.postleitzahlAdresseColumn.ReadOnly = true;
            // 
            // ortAdresseColumn
            // 
            this.ortAdresseColumn.DataPropertyName = "Ort";
            this.ortAdresseColumn.FillWeight = 80F;
            this.ortAdresseColumn.HeaderText = "Ort";
            this.ortAdresseColumn.Name = "ortAdresseColumn";
            this.ortAdresseColumn.ReadOnly = true;
            // 
            // btnNewAdresse
            // 
            this.btnNewAdresse.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnNewAdresse.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnNewAdresse.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnNewAdresse.FocusCuesEnabled = false;
            this.btnNewAdresse.Image = global::Baustellensicherung.Properties.Resources.NewFile16;
            this.btnNewAdresse.Location = new System.Drawing.Point(664, 236);
            this.btnNewAdresse.Name = "btnNewAdresse";
            this.btnNewAdresse.Size = new System.Drawing.Size(95, 24);
            this.btnNewAdresse.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnNewAdresse.TabIndex = 5;
            this.btnNewAdresse.Text = "Neu";
            this.btnNewAdresse.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnNewAdresse.Click += new System.EventHandler(this.btnNewAdresse_Click);
            // 
            // btnDeleteAdresse
            // 
            this.btnDeleteAdresse.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnDeleteAdresse.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)));
            this.btnDeleteAdresse.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnDeleteAdresse.FocusCuesEnabled = false;
            this.btnDeleteAdresse.Image = global::Baustellensicherung.Properties.Resources.delete16x16;
            this.btnDeleteAdresse.Location = new System.Drawing.Point(664, 266);
            this.btnDeleteAdresse.Name = "btnDeleteAdresse";
            this.btnDeleteAdresse.Size = new System.Drawing.Size(95, 24);
            this.btnDeleteAdresse.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnDeleteAdresse.TabIndex = 6;
            this.btnDeleteAdresse.Text = "Löschen";
            this.btnDeleteAdresse.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnDeleteAdresse.Click += new System.EventHandler(this.btnDeleteAdresse_Click);
            // 
            // labelX3
            // 
            this.labelX3.AutoSize = true;
            // 
            // 
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX3.Location = new System.Drawing.Point(12, 400);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(70, 15);
            this.labelX3.TabIndex = 27;
            this.labelX3.Text = "Bezeichnung:";
            // 
            // bezeichnungTextBoxX
            // 
            this.bezeichnungTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.bezeichnungTextBoxX.Border.Class = "TextBoxBorder";
            this.bezeichnungTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.bezeichnungTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.adresseBindingSource, "Bezeichnung", true));
            this.bezeichnungTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.bezeichnungTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.bezeichnungTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.bezeichnungTextBoxX, 2);
            this.bezeichnungTextBoxX.Location = new System.Drawing.Point(126, 398);
            this.bezeichnungTextBoxX.MaxLength = 1000;
            this.bezeichnungTextBoxX.Name = "bezeichnungTextBoxX";
            this.bezeichnungTextBoxX.Size = new System.Drawing.Size(526, 20);
            this.bezeichnungTextBoxX.TabIndex = 7;
            this.bezeichnungTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // labelX4
            // 
            this.labelX4.AutoSize = true;
            // 
            // 
            // 
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(12, 426);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(88, 15);
            this.labelX4.TabIndex = 27;
            this.labelX4.Text = "Ansprechpartner:";
            // 
            // ansprechpartner_anredeTextBoxX
            // 
            this.ansprechpartner_anredeTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.ansprechpartner_anredeTextBoxX.Border.Class = "TextBoxBorder";
            this.ansprechpartner_anredeTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ansprechpartner_anredeTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.adresseBindingSource, "Ansprechpartner_anrede", true));
            this.ansprechpartner_anredeTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.ansprechpartner_anredeTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.ansprechpartner_anredeTextBoxX.Location = new System.Drawing.Point(126, 424);
            this.ansprechpartner_anredeTextBoxX.MaxLength = 100;
            this.ansprechpartner_anredeTextBoxX.Name = "ansprechpartner_anredeTextBoxX";
            this.ansprechpartner_anredeTextBoxX.Size = new System.Drawing.Size(60, 20);
            this.ansprechpartner_anredeTextBoxX.TabIndex = 8;
            this.ansprechpartner_anredeTextBoxX.WatermarkText = "Anrede";
            // 
            // ansprechpartner_vornameTextBoxX
            // 
            this.ansprechpartner_vornameTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.ansprechpartner_vornameTextBoxX.Border.Class = "TextBoxBorder";
            this.ansprechpartner_vornameTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ansprechpartner_vornameTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.adresseBindingSource, "Ansprechpartner_vorname", true));
            this.ansprechpartner_vornameTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.ansprechpartner_vornameTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.ansprechpartner_vornameTextBoxX.Location = new System.Drawing.Point(192, 424);
            this.ansprechpartner_vornameTextBoxX.MaxLength = 1000;
            this.ansprechpartner_vornameTextBoxX.Name = "ansprechpartner_vornameTextBoxX";
            this.ansprechpartner_vornameTextBoxX.Size = new System.Drawing.Size(200, 20);
            this.ansprechpartner_vornameTextBoxX.TabIndex = 9;
            this.ansprechpartner_vornameTextBoxX.WatermarkText = "Vorname";
            // 
            // ansprechpartner_nachnameTextBoxX
            // 
            this.ansprechpartner_nachnameTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.ansprechpartner_nachnameTextBoxX.Border.Class = "TextBoxBorder";
            this.ansprechpartner_nachnameTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ansprechpartner_nachnameTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.adresseBindingSource, "Ansprechpartner_nachname", true));
            this.ansprechpartner_nachnameTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.ansprechpartner_nachnameTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.ansprechpartner_nachnameTextBoxX.Location = new System.Drawing.Point(398, 424);
            this.ansprechpartner_nachnameTextBoxX.MaxLength = 1000;
            this.ansprechpartner_nachnameTextBoxX.Name = "ansprechpartner_nachnameTextBoxX";
            this.ansprechpartner_nachnameTextBoxX.Size = new System.Drawing.Size(254, 20);
            this.ansprechpartner_nachnameTextBoxX.TabIndex = 10;
            this.ansprechpartner_nachnameTextBoxX.WatermarkText = "Nachname";
            // 
            // labelX5
            // 
            this.labelX5.AutoSize = true;
            // 
            // 
            // 
            this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX5.Location = new System.Drawing.Point(12, 452);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new System.Drawing.Size(39, 15);
            this.labelX5.TabIndex = 27;
            this.labelX5.Text = "Straße:";
            // 
            // strasseTextBoxX
            // 
            this.strasseTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.strasseTextBoxX.Border.Class = "TextBoxBorder";
            this.strasseTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.strasseTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.adresseBindingSource, "Strasse", true));
            this.strasseTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.strasseTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.strasseTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.strasseTextBoxX, 2);
            this.strasseTextBoxX.Location = new System.Drawing.Point(126, 450);
            this.strasseTextBoxX.MaxLength = 1000;
            this.strasseTextBoxX.Name = "strasseTextBoxX";
            this.strasseTextBoxX.Size = new System.Drawing.Size(400, 20);
            this.strasseTextBoxX.TabIndex = 11;
            this.strasseTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // labelX6
            // 
            this.labelX6.AutoSize = true;
            // 
            // 
            // 
            this.labelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX6.Location = new System.Drawing.Point(536, 452);
            this.labelX6.Name = "labelX6";
            this.labelX6.Size = new System.Drawing.Size(20, 15);
            this.labelX6.TabIndex = 27;
            this.labelX6.Text = "Nr.:";
            // 
            // hausnummerTextBoxX
            // 
            this.hausnummerTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.hausnummerTextBoxX.Border.Class = "TextBoxBorder";
            this.hausnummerTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.hausnummerTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.adresseBindingSource, "Hausnummer", true));
            this.hausnummerTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.hausnummerTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.hausnummerTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.hausnummerTextBoxX, 2);
            this.hausnummerTextBoxX.Location = new System.Drawing.Point(592, 450);
            this.hausnummerTextBoxX.MaxLength = 10;
            this.hausnummerTextBoxX.Name = "hausnummerTextBoxX";
            this.hausnummerTextBoxX.Size = new System.Drawing.Size(60, 20);
            this.hausnummerTextBoxX.TabIndex = 12;
            this.hausnummerTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // labelX7
            // 
            this.labelX7.AutoSize = true;
            // 
            // 
            // 
            this.labelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX7.Location = new System.Drawing.Point(12, 478);
            this.labelX7.Name = "labelX7";
            this.labelX7.Size = new System.Drawing.Size(62, 15);
            this.labelX7.TabIndex = 27;
            this.labelX7.Text = "Postleitzahl:";
            // 
            // postleitzahlIntegerInput
            // 
            this.postleitzahlIntegerInput.AllowEmptyState = false;
            // 
            // 
            // 
            this.postleitzahlIntegerInput.BackgroundStyle.Class = "DateTimeInputBackground";
            this.postleitzahlIntegerInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.postleitzahlIntegerInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.postleitzahlIntegerInput.DataBindings.Add(new System.Windows.Forms.Binding("ValueObject", this.adresseBindingSource, "Postleitzahl", true));
            this.postleitzahlIntegerInput.DisplayFormat = "0000";
            this.postleitzahlIntegerInput.Location = new System.Drawing.Point(126, 476);
            this.postleitzahlIntegerInput.MaxValue = 9999;
            this.postleitzahlIntegerInput.MinValue = 0;
            this.postleitzahlIntegerInput.Name = "postleitzahlIntegerInput";
            this.postleitzahlIntegerInput.ShowUpDown = true;
            this.postleitzahlIntegerInput.Size = new System.Drawing.Size(60, 20);
            this.postleitzahlIntegerInput.TabIndex = 13;
            // 
            // labelX8
            // 
            this.labelX8.AutoSize = true;
            // 
            // 
            // 
            this.labelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX8.Location = new System.Drawing.Point(196, 478);
            this.labelX8.Name = "labelX8";
            this.labelX8.Size = new System.Drawing.Size(21, 15);
            this.labelX8.TabIndex = 27;
            this.labelX8.Text = "Ort:";
            // 
            // ortTextBoxX
            // 
            this.ortTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.ortTextBoxX.Border.Class = "TextBoxBorder";
            this.ortTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ortTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.adresseBindingSource, "Ort", true));
            this.ortTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.ortTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.ortTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.ortTextBoxX, 2);
            this.ortTextBoxX.Location = new System.Drawing.Point(226, 476);
            this.ortTextBoxX.MaxLength = 1000;
            this.ortTextBoxX.Name = "ortTextBoxX";
            this.ortTextBoxX.Size = new System.Drawing.Size(426, 20);
            this.ortTextBoxX.TabIndex = 14;
            this.ortTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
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
            // StammdatenForm
            // 
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(771, 554);
            this.Controls.Add(this.labelX1);
            this.Controls.Add(this.dgvAntragsteller);
            this.Controls.Add(this.btnNewAntragsteller);
            this.Controls.Add(this.btnEditAntragsteller);
            this.Controls.Add(this.btnDeleteAntragsteller);
            this.Controls.Add(this.labelX2);
            this.Controls.Add(this.dgvAdresse);
            this.Controls.Add(this.btnNewAdresse);
            this.Controls.Add(this.btnDeleteAdresse);
            this.Controls.Add(this.labelX3);
            this.Controls.Add(this.bezeichnungTextBoxX);
            this.Controls.Add(this.labelX4);
            this.Controls.Add(this.ansprechpartner_anredeTextBoxX);
            this.Controls.Add(this.ansprechpartner_vornameTextBoxX);
            this.Controls.Add(this.ansprechpartner_nachnameTextBoxX);
            this.Controls.Add(this.labelX5);
            this.Controls.Add(this.strasseTextBoxX);
            this.Controls.Add(this.labelX6);
            this.Controls.Add(this.hausnummerTextBoxX);
            this.Controls.Add(this.labelX7);
            this.Controls.Add(this.postleitzahlIntegerInput);
            this.Controls.Add(this.labelX8);
            this.Controls.Add(this.ortTextBoxX);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "StammdatenForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = " ";
            this.Load += new System.EventHandler(this.StammdatenForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.antragstellerBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.adresseBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvAntragsteller)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgvAdresse)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.postleitzahlIntegerInput)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private DevComponents.DotNetBar.ButtonX btnOK;
        private DevComponents.DotNetBar.ButtonX btnCancel;
        private DevComponents.DotNetBar.LabelX labelX1;
        private DevComponents.DotNetBar.Controls.DataGridViewX dgvAntragsteller;
        private System.Windows.Forms.DataGridViewTextBoxColumn firmaColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn vornameColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn nachnameColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn strasseAntragstellerColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn hausnummerAntragstellerColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn postleitzahlAntragstellerColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn ortAntragstellerColumn;
        private DevComponents.DotNetBar.ButtonX btnNewAntragsteller;
        private DevComponents.DotNetBar.ButtonX btnEditAntragsteller;
        private DevComponents.DotNetBar.ButtonX btnDeleteAntragsteller;
        private DevComponents.DotNetBar.LabelX labelX2;
        private DevComponents.DotNetBar.Controls.DataGridViewX dgvAdresse;
        private System.Windows.Forms.DataGridViewTextBoxColumn bezeichnungColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn strasseAdresseColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn hausnummerAdresseColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn postleitzahlAdresseColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn ortAdresseColumn;
        private DevComponents.DotNetBar.ButtonX btnNewAdresse;
        private DevComponents.DotNetBar.ButtonX btnDeleteAdresse;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.Controls.TextBoxX bezeichnungTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.Controls.TextBoxX ansprechpartner_anredeTextBoxX;
        private DevComponents.DotNetBar.Controls.TextBoxX ansprechpartner_vornameTextBoxX;
        private DevComponents.DotNetBar.Controls.TextBoxX ansprechpartner_nachnameTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX5;
        private DevComponents.DotNetBar.Controls.TextBoxX strasseTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX6;
        private DevComponents.DotNetBar.Controls.TextBoxX hausnummerTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX7;
        private DevComponents.Editors.IntegerInput postleitzahlIntegerInput;
        private DevComponents.DotNetBar.LabelX labelX8;
        private DevComponents.DotNetBar.Controls.TextBoxX ortTextBoxX;
        private AdressenDataSet ds;
        private System.Windows.Forms.BindingSource antragstellerBindingSource;
        private System.Windows.Forms.BindingSource adresseBindingSource;
        private AdressenDataSetTableAdapters.AntragstellerTableAdapter antragstellerTableAdapter;
        private AdressenDataSetTableAdapters.AdresseTableAdapter adresseTableAdapter;
        private DevComponents.DotNetBar.Validator.Highlighter highlighter;
        private System.Windows.Forms.ErrorProvider errorProvider;
    }
}
