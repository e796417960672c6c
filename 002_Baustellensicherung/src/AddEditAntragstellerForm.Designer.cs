namespace Baustellensicherung
{
    partial class AddEditAntragstellerForm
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
            this.tableAdapterManager = new Baustellensicherung.AdressenDataSetTableAdapters.TableAdapterManager();
            this.antragstellerTableAdapter = new Baustellensicherung.AdressenDataSetTableAdapters.AntragstellerTableAdapter();
            this.firmaTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.antragstellerBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.vornameTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.nachnameTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.strasseTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.postleitzahlIntegerInput = new DevComponents.Editors.IntegerInput();
            this.ortTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.hausnummerTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.highlighter = new DevComponents.DotNetBar.Validator.Highlighter();
            this.errorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.labelX1 = new DevComponents.DotNetBar.LabelX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.labelX5 = new DevComponents.DotNetBar.LabelX();
            this.labelX6 = new DevComponents.DotNetBar.LabelX();
            this.labelX7 = new DevComponents.DotNetBar.LabelX();
            this.labelX8 = new DevComponents.DotNetBar.LabelX();
            this.pbLogo = new System.Windows.Forms.PictureBox();
            this.openFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.btnClearLogo = new DevComponents.DotNetBar.ButtonX();
            this.labelX9 = new DevComponents.DotNetBar.LabelX();
            this.logo_hoeheDoubleInput = new DevComponents.Editors.DoubleInput();
            ((System.ComponentModel.ISupportInitialize)(this.ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.antragstellerBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.postleitzahlIntegerInput)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbLogo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.logo_hoeheDoubleInput)).BeginInit();
            this.SuspendLayout();
            // 
            // btnOK
            // 
            this.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnOK.FocusCuesEnabled = false;
            this.btnOK.Location = new System.Drawing.Point(203, 255);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(85, 22);
            this.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnOK.TabIndex = 7;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnCancel.FocusCuesEnabled = false;
            this.btnCancel.Location = new System.Drawing.Point(320, 255);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(85, 22);
            this.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnCancel.TabIndex = 8;
            this.btnCancel.Text = "Abbrechen";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // ds
            // 
            this.ds.DataSetName = "BaustellensicherungDataSet";
            this.ds.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // tableAdapterManager
            // 
            this.tableAdapterManager.AdresseTableAdapter = null;
            this.tableAdapterManager.AntragstellerTableAdapter = this.antragstellerTableAdapter;
            this.tableAdapterManager.BackupDataSetBeforeUpdate = false;
            this.tableAdapterManager.UpdateOrder = Baustellensicherung.AdressenDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete;
            // 
            // antragstellerTableAdapter
            // 
            this.antragstellerTableAdapter.ClearBeforeFill = true;
            // 
            // firmaTextBoxX
            // 
            this.firmaTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.firmaTextBoxX.Border.Class = "TextBoxBorder";
            this.firmaTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.firmaTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.antragstellerBindingSource, "Firma", true));
            this.firmaTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.firmaTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.firmaTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.firmaTextBoxX, 2);
            this.firmaTextBoxX.Location = new System.Drawing.Point(126, 12);
            this.firmaTextBoxX.MaxLength = 1000;
            this.firmaTextBoxX.Name = "firmaTextBoxX";
            this.firmaTextBoxX.Size = new System.Drawing.Size(463, 20);
            this.firmaTextBoxX.TabIndex = 0;
            this.firmaTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // antragstellerBindingSource
            // 
            this.antragstellerBindingSource.DataMember = "Antragsteller";
            this.antragstellerBindingSource.DataSource = this.ds;
            // 
            // vornameTextBoxX
            // 
            this.vornameTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.vornameTextBoxX.Border.Class = "TextBoxBorder";
            this.vornameTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.vornameTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.antragstellerBindingSource, "Vorname", true));
            this.vornameTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.vornameTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.vornameTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.vornameTextBoxX, 2);
            this.vornameTextBoxX.Location = new System.Drawing.Point(126, 39);
            this.vornameTextBoxX.MaxLength = 1000;
            this.vornameTextBoxX.Name = "vornameTextBoxX";
            this.vornameTextBoxX.Size = new System.Drawing.Size(201, 20);
            this.vornameTextBoxX.TabIndex = 1;
            this.vornameTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // nachnameTextBoxX
            // 
            this.nachnameTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.nachnameTextBoxX.Border.Class = "TextBoxBorder";
            this.nachnameTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.nachnameTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.antragstellerBindingSource, "Nachname", true));
            this.nachnameTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.nachnameTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.nachnameTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.nachnameTextBoxX, 2);
            this.nachnameTextBoxX.Location = new System.Drawing.Point(398, 39);
            this.nachnameTextBoxX.MaxLength = 1000;
            this.nachnameTextBoxX.Name = "nachnameTextBoxX";
            this.nachnameTextBoxX.Size = new System.Drawing.Size(191, 20);
            this.nachnameTextBoxX.TabIndex = 2;
            this.nachnameTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // strasseTextBoxX
            // 
            this.strasseTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.strasseTextBoxX.Border.Class = "TextBoxBorder";
            this.strasseTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.strasseTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.antragstellerBindingSource, "Strasse", true));
            this.strasseTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.strasseTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.strasseTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.strasseTextBoxX, 2);
            this.strasseTextBoxX.Location = new System.Drawing.Point(126, 65);
            this.strasseTextBoxX.MaxLength = 1000;
            this.strasseTextBoxX.Name = "strasseTextBoxX";
            this.strasseTextBoxX.Size = new System.Drawing.Size(336, 20);
            this.strasseTextBoxX.TabIndex = 3;
            this.strasseTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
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
            this.postleitzahlIntegerInput.DataBindings.Add(new System.Windows.Forms.Binding("ValueObject", this.antragstellerBindingSource, "Postleitzahl", true));
            this.postleitzahlIntegerInput.DisplayFormat = "0000";
            this.errorProvider.SetIconAlignment(this.postleitzahlIntegerInput, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.postleitzahlIntegerInput, 2);
            this.postleitzahlIntegerInput.Location = new System.Drawing.Point(126, 91);
            this.postleitzahlIntegerInput.MaxValue = 9999;
            this.postleitzahlIntegerInput.MinValue = 0;
            this.postleitzahlIntegerInput.Name = "postleitzahlIntegerInput";
            this.postleitzahlIntegerInput.ShowUpDown = true;
            this.postleitzahlIntegerInput.Size = new System.Drawing.Size(50, 20);
            this.postleitzahlIntegerInput.TabIndex = 5;
            this.postleitzahlIntegerInput.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // ortTextBoxX
            // 
            this.ortTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.ortTextBoxX.Border.Class = "TextBoxBorder";
            this.ortTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ortTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.antragstellerBindingSource, "Ort", true));
            this.ortTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.ortTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.ortTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.ortTextBoxX, 2);
            this.ortTextBoxX.Location = new System.Drawing.Point(209, 93);
            this.ortTextBoxX.MaxLength = 1000;
            this.ortTextBoxX.Name = "ortTextBoxX";
            this.ortTextBoxX.Size = new System.Drawing.Size(380, 20);
            this.ortTextBoxX.TabIndex = 6;
            this.ortTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // hausnummerTextBoxX
            // 
            this.hausnummerTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.hausnummerTextBoxX.Border.Class = "TextBoxBorder";
            this.hausnummerTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.hausnummerTextBoxX.DataBindings.Add(new System.Windows.Forms.Binding("Text", this.antragstellerBindingSource, "Hausnummer", true));
            this.hausnummerTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.hausnummerTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.hausnummerTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.hausnummerTextBoxX, 2);
            this.hausnummerTextBoxX.Location = new System.Drawing.Point(549, 65);
            this.hausnummerTextBoxX.MaxLength = 10;
            this.hausnummerTextBoxX.Name = "hausnummerTextBoxX";
            this.hausnummerTextBoxX.Size = new System.Drawing.Size(40, 20);
            this.hausnummerTextBoxX.TabIndex = 4;
            this.hausnummerTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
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
            // labelX1
            // 
            this.labelX1.AutoSize = true;
            // 
            // 
            // 
            this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX1.Location = new System.Drawing.Point(13, 93);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new System.Drawing.Size(62, 15);
            this.labelX1.TabIndex = 27;
            this.labelX1.Text = "Postleitzahl:";
            // 
            // labelX2
            // 
            this.labelX2.AutoSize = true;
            // 
            // 
            // 
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Location = new System.Drawing.Point(182, 93);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(21, 15);
            this.labelX2.TabIndex = 27;
            this.labelX2.Text = "Ort:";
            // 
            // labelX3
            // 
            // 
            // 
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX3.Location = new System.Drawing.Point(468, 64);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(75, 23);
            this.labelX3.TabIndex = 27;
            this.labelX3.Text = "Hausnummer:";
            // 
            // labelX4
            // 
            this.labelX4.AutoSize = true;
            // 
            // 
            // 
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(12, 66);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(39, 15);
            this.labelX4.TabIndex = 27;
            this.labelX4.Text = "Straße:";
            // 
            // labelX5
            // 
            this.labelX5.AutoSize = true;
            // 
            // 
            // 
            this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX5.Location = new System.Drawing.Point(12, 13);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new System.Drawing.Size(31, 15);
            this.labelX5.TabIndex = 27;
            this.labelX5.Text = "Firma";
            // 
            // labelX6
            // 
            this.labelX6.AutoSize = true;
            // 
            // 
            // 
            this.labelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX6.Location = new System.Drawing.Point(333, 40);
            this.labelX6.Name = "labelX6";
            this.labelX6.Size = new System.Drawing.Size(59, 15);
            this.labelX6.TabIndex = 27;
            this.labelX6.Text = "Nachname:";
            // 
            // labelX7
            // 
            this.labelX7.AutoSize = true;
            // 
            // 
            // 
            this.labelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX7.Location = new System.Drawing.Point(13, 40);
            this.labelX7.Name = "labelX7";
            this.labelX7.Size = new System.Drawing.Size(50, 15);
            this.labelX7.TabIndex = 27;
            this.labelX7.Text = "Vorname:";
            // 
            // labelX8
            // 
            this.labelX8.AutoSize = true;
            // 
            // 
            // 
            this.labelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX8.Location = new System.Drawing.Point(10, 118);
            this.labelX8.Name = "labelX8";
            this.labelX8.Size = new System.Drawing.Size(110, 15);
            this.labelX8.TabIndex = 27;
            this.labelX8.Text = "Firmenlogo (optional):";
            // 
            // pbLogo
            // 
            this.pbLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pbLogo.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pbLogo.DataBindings.Add(new System.Windows.Forms.Binding("Image", this.antragstellerBindingSource, "Logo", true));
            this.pbLogo.Location = new System.Drawing.Point(126, 118);
            this.pbLogo.Name = "pbLogo";
            this.pbLogo.Size = new System.Drawing.Size(201, 103);
            this.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom;
            this.pbLogo.TabIndex = 28;
            this.pbLogo.TabStop = false;
            this.pbLogo.Click += new System.EventHandler(this.pbLogo_Click);
            // 
            // openFileDialog
            // 
            this.openFileDialog.FileName = "openFileDialog";
            this.openFileDialog.Filter = "Bilddateien(*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG";
            this.openFileDialog.Title = "Bitte Bilddatei für das Logo auswählen:";
            // 
            // btnClearLogo
            // 
            this.btnClearLogo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnClearLogo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnClearLogo.FocusCuesEnabled = false;
            this.btnClearLogo.Image = global::Baustellensicherung.Properties.Resources.delete16x16;
            this.btnClearLogo.Location = new System.Drawing.Point(12, 139);
            this.btnClearLogo.Name = "btnClearLogo";
            this.btnClearLogo.Size = new System.Drawing.Size(104, 24);
            this.btnClearLogo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnClearLogo.TabIndex = 8;
            this.btnClearLogo.Text = "Logo entfernen";
            this.btnClearLogo.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnClearLogo.Click += new System.EventHandler(this.btnClearLogo_Click);
            // 
            // labelX9
            // 
            this.labelX9.AutoSize = true;
            // 
            // 
            // 
            this.labelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX9.Location = new System.Drawing.Point(333, 119);
            this.labelX9.Name = "labelX9";
            this.labelX9.Size = new System.Drawing.Size(150, 15);
            this.labelX9.TabIndex = 27;
            this.labelX9.Text = "Höhe des Logos für PDF [cm]:";
            // 
            // logo_hoeheDoubleInput
            // 
            // 
            // 
            // 
            this.logo_hoeheDoubleInput.BackgroundStyle.Class = "DateTimeInputBackground";
            this.logo_hoeheDoubleInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.logo_hoeheDoubleInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.logo_hoeheDoubleInput.DataBindings.Add(new System.Windows.Forms.Binding("ValueObject", this.antragstellerBindingSource, "Logo_hoehe", true));
            this.logo_hoeheDoubleInput.DisplayFormat = "F1";
            this.logo_hoeheDoubleInput.Increment = 1D;
            this.logo_hoeheDoubleInput.Location = new System.Drawing.Point(489, 118);
            this.logo_hoeheDoubleInput.MaxValue = 4D;
            this.logo_hoeheDoubleInput.MinValue = 0.5;
            this.logo_hoeheDoubleInput.Name = "logo_hoeheDoubleInput";
            this.logo_hoeheDoubleInput.ShowUpDown = true;
            this.logo_hoeheDoubleInput.Size = new System.Drawing.Size(100, 20);
            this.logo_hoeheDoubleInput.TabIndex = 29;
            this.logo_hoeheDoubleInput.Value = 0.5D;
            // 
            // AddEditAntragstellerForm
            // 
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(608, 289);
            this.Controls.Add(this.logo_hoeheDoubleInput);
            this.Controls.Add(this.pbLogo);
            this.Controls.Add(this.labelX7);
            this.Controls.Add(this.labelX2);
            this.Controls.Add(this.labelX6);
            this.Controls.Add(this.labelX5);
            this.Controls.Add(this.labelX4);
            this.Controls.Add(this.labelX3);
            this.Controls.Add(this.labelX9);
            this.Controls.Add(this.labelX8);
            this.Controls.Add(this.labelX1);
            this.Controls.Add(this.firmaTextBoxX);
            this.Controls.Add(this.vornameTextBoxX);
            this.Controls.Add(this.nachnameTextBoxX);
            this.Controls.Add(this.strasseTextBoxX);
            this.Controls.Add(this.postleitzahlIntegerInput);
            this.Controls.Add(this.ortTextBoxX);
            this.Controls.Add(this.hausnummerTextBoxX);
            this.Controls.Add(this.btnClearLogo);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AddEditAntragstellerForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = " ";
            this.Load += new System.EventHandler(this.AddEditAntragsteller_Load);
            ((System.ComponentModel.ISupportInitialize)(this.ds)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.antragstellerBindingSource)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.postleitzahlIntegerInput)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pbLogo)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.logo_hoeheDoubleInput)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private DevComponents.DotNetBar.ButtonX btnOK;
        private DevComponents.DotNetBar.ButtonX btnCancel;
        private AdressenDataSet ds;
        private AdressenDataSetTableAdapters.TableAdapterManager tableAdapterManager;
        private DevComponents.DotNetBar.Controls.TextBoxX firmaTextBoxX;
        private System.Windows.Forms.ErrorProvider errorProvider;
        private DevComponents.DotNetBar.LabelX labelX7;
        private DevComponents.DotNetBar.LabelX labelX2;
        private DevComponents.DotNetBar.LabelX labelX6;
        private DevComponents.DotNetBar.LabelX labelX5;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.LabelX labelX1;
        private DevComponents.DotNetBar.Controls.TextBoxX vornameTextBoxX;
        private DevComponents.DotNetBar.Controls.TextBoxX nachnameTextBoxX;
        private DevComponents.DotNetBar.Controls.TextBoxX strasseTextBoxX;
        private DevComponents.Editors.IntegerInput postleitzahlIntegerInput;
        private DevComponents.DotNetBar.Controls.TextBoxX ortTextBoxX;
        private DevComponents.DotNetBar.Controls.TextBoxX hausnummerTextBoxX;
        private DevComponents.DotNetBar.Validator.Highlighter highlighter;
        private DevComponents.DotNetBar.LabelX labelX8;
        private System.Windows.Forms.PictureBox pbLogo;
        private System.Windows.Forms.OpenFileDialog openFileDialog;
        private DevComponents.DotNetBar.ButtonX btnClearLogo;
        private System.Windows.Forms.BindingSource antragstellerBindingSource;
        private AdressenDataSetTableAdapters.AntragstellerTableAdapter antragstellerTableAdapter;
        private DevComponents.Editors.DoubleInput logo_hoeheDoubleInput;
        private DevComponents.DotNetBar.LabelX labelX9;
    }
}
