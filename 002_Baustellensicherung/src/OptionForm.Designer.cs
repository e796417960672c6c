namespace Baustellensicherung
{
    partial class OptionForm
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
            this.lblMapProxyHeader = new DevComponents.DotNetBar.LabelX();
            this.rbNoProxyServer = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.rbProxyServerAutomaticSettings = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.rbProxyServerManualSettings = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.labelX1 = new DevComponents.DotNetBar.LabelX();
            this.serverNameTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.serverPortIntegerInput = new DevComponents.Editors.IntegerInput();
            this.cbCredentialsRequired = new DevComponents.DotNetBar.Controls.CheckBoxX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.usernameTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.passwordTextBoxX = new DevComponents.DotNetBar.Controls.TextBoxX();
            this.highlighter = new DevComponents.DotNetBar.Validator.Highlighter();
            this.errorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.serverPortIntegerInput)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).BeginInit();
            this.SuspendLayout();
            // 
            // btnOK
            // 
            this.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnOK.FocusCuesEnabled = false;
            this.btnOK.Location = new System.Drawing.Point(118, 225);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(85, 22);
            this.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnOK.TabIndex = 8;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnCancel.FocusCuesEnabled = false;
            this.btnCancel.Location = new System.Drawing.Point(235, 225);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(85, 22);
            this.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnCancel.TabIndex = 9;
            this.btnCancel.Text = "Abbrechen";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // lblMapProxyHeader
            // 
            this.lblMapProxyHeader.AutoSize = true;
            // 
            // 
            // 
            this.lblMapProxyHeader.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblMapProxyHeader.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMapProxyHeader.Location = new System.Drawing.Point(12, 12);
            this.lblMapProxyHeader.Name = "lblMapProxyHeader";
            this.lblMapProxyHeader.Size = new System.Drawing.Size(210, 15);
            this.lblMapProxyHeader.TabIndex = 27;
            this.lblMapProxyHeader.Text = "Internetverbindung für das Kartenmaterial";
            // 
            // rbNoProxyServer
            // 
            this.rbNoProxyServer.AutoSize = true;
            // 
            // 
            // 
            this.rbNoProxyServer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbNoProxyServer.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbNoProxyServer.FocusCuesEnabled = false;
            this.rbNoProxyServer.Location = new System.Drawing.Point(24, 36);
            this.rbNoProxyServer.Name = "rbNoProxyServer";
            this.rbNoProxyServer.Size = new System.Drawing.Size(160, 15);
            this.rbNoProxyServer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.rbNoProxyServer.TabIndex = 0;
            this.rbNoProxyServer.Text = "Keinen Proxyserver verwenden";
            // 
            // rbProxyServerAutomaticSettings
            // 
            this.rbProxyServerAutomaticSettings.AutoSize = true;
            // 
            // 
            // 
            this.rbProxyServerAutomaticSettings.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbProxyServerAutomaticSettings.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbProxyServerAutomaticSettings.FocusCuesEnabled = false;
            this.rbProxyServerAutomaticSettings.Location = new System.Drawing.Point(24, 57);
            this.rbProxyServerAutomaticSettings.Name = "rbProxyServerAutomaticSettings";
            this.rbProxyServerAutomaticSettings.Size = new System.Drawing.Size(230, 15);
            this.rbProxyServerAutomaticSettings.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.rbProxyServerAutomaticSettings.TabIndex = 1;
            this.rbProxyServerAutomaticSettings.Text = "Proxyeinstellungen des Systems verwenden";
            // 
            // rbProxyServerManualSettings
            // 
            this.rbProxyServerManualSettings.AutoSize = true;
            // 
            // 
            // 
            this.rbProxyServerManualSettings.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbProxyServerManualSettings.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbProxyServerManualSettings.FocusCuesEnabled = false;
            this.rbProxyServerManualSettings.Location = new System.Drawing.Point(24, 78);
            this.rbProxyServerManualSettings.Name = "rbProxyServerManualSettings";
            this.rbProxyServerManualSettings.Size = new System.Drawing.Size(200, 15);
            this.rbProxyServerManualSettings.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.rbProxyServerManualSettings.TabIndex = 2;
            this.rbProxyServerManualSettings.Text = "Proxyserver manuell konfigurieren:";
            this.rbProxyServerManualSettings.CheckedChanged += new System.EventHandler(this.proxySettings_CheckedChanged);
            // 
            // labelX1
            // 
            this.labelX1.AutoSize = true;
            // 
            // 
            // 
            this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX1.Location = new System.Drawing.Point(44, 103);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new System.Drawing.Size(38, 15);
            this.labelX1.TabIndex = 27;
            this.labelX1.Text = "Server:";
            // 
            // serverNameTextBoxX
            // 
            this.serverNameTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.serverNameTextBoxX.Border.Class = "TextBoxBorder";
            this.serverNameTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.serverNameTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.serverNameTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.serverNameTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.serverNameTextBoxX, 2);
            this.serverNameTextBoxX.Location = new System.Drawing.Point(134, 101);
            this.serverNameTextBoxX.MaxLength = 1000;
            this.serverNameTextBoxX.Name = "serverNameTextBoxX";
            this.serverNameTextBoxX.Size = new System.Drawing.Size(180, 20);
            this.serverNameTextBoxX.TabIndex = 3;
            this.serverNameTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // labelX2
            // 
            this.labelX2.AutoSize = true;
            // 
            // 
            // 
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Location = new System.Drawing.Point(330, 103);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(27, 15);
            this.labelX2.TabIndex = 27;
            this.labelX2.Text = "Port:";
            // 
            // serverPortIntegerInput
            // 
            this.serverPortIntegerInput.AllowEmptyState = false;
            // 
            // 
            // 
            this.serverPortIntegerInput.BackgroundStyle.Class = "DateTimeInputBackground";
            this.serverPortIntegerInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.serverPortIntegerInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.serverPortIntegerInput.Location = new System.Drawing.Point(363, 101);
            this.serverPortIntegerInput.MaxValue = 65535;
            this.serverPortIntegerInput.MinValue = 1;
            this.serverPortIntegerInput.Name = "serverPortIntegerInput";
            this.serverPortIntegerInput.ShowUpDown = true;
            this.serverPortIntegerInput.Size = new System.Drawing.Size(60, 20);
            this.serverPortIntegerInput.TabIndex = 4;
            this.serverPortIntegerInput.Value = 8080;
            // 
            // cbCredentialsRequired
            // 
            this.cbCredentialsRequired.AutoSize = true;
            // 
            // 
            // 
            this.cbCredentialsRequired.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbCredentialsRequired.FocusCuesEnabled = false;
            this.cbCredentialsRequired.Location = new System.Drawing.Point(44, 131);
            this.cbCredentialsRequired.Name = "cbCredentialsRequired";
            this.cbCredentialsRequired.Size = new System.Drawing.Size(200, 15);
            this.cbCredentialsRequired.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbCredentialsRequired.TabIndex = 5;
            this.cbCredentialsRequired.Text = "Proxyserver erfordert eine Anmeldung";
            this.cbCredentialsRequired.CheckedChanged += new System.EventHandler(this.proxySettings_CheckedChanged);
            // 
            // labelX3
            // 
            this.labelX3.AutoSize = true;
            // 
            // 
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX3.Location = new System.Drawing.Point(44, 156);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(78, 15);
            this.labelX3.TabIndex = 27;
            this.labelX3.Text = "Benutzername:";
            // 
            // usernameTextBoxX
            // 
            this.usernameTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.usernameTextBoxX.Border.Class = "TextBoxBorder";
            this.usernameTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.usernameTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.usernameTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.usernameTextBoxX, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.errorProvider.SetIconPadding(this.usernameTextBoxX, 2);
            this.usernameTextBoxX.Location = new System.Drawing.Point(134, 154);
            this.usernameTextBoxX.MaxLength = 1000;
            this.usernameTextBoxX.Name = "usernameTextBoxX";
            this.usernameTextBoxX.Size = new System.Drawing.Size(180, 20);
            this.usernameTextBoxX.TabIndex = 6;
            this.usernameTextBoxX.Enter += new System.EventHandler(this.resetErrorProviderOnFocus_Enter);
            // 
            // labelX4
            // 
            this.labelX4.AutoSize = true;
            // 
            // 
            // 
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(44, 182);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(52, 15);
            this.labelX4.TabIndex = 27;
            this.labelX4.Text = "Kennwort:";
            // 
            // passwordTextBoxX
            // 
            this.passwordTextBoxX.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.passwordTextBoxX.Border.Class = "TextBoxBorder";
            this.passwordTextBoxX.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.passwordTextBoxX.DisabledBackColor = System.Drawing.Color.White;
            this.passwordTextBoxX.ForeColor = System.Drawing.Color.Black;
            this.passwordTextBoxX.Location = new System.Drawing.Point(134, 180);
            this.passwordTextBoxX.MaxLength = 1000;
            this.passwordTextBoxX.Name = "passwordTextBoxX";
            this.passwordTextBoxX.Size = new System.Drawing.Size(180, 20);
            this.passwordTextBoxX.TabIndex = 7;
            this.passwordTextBoxX.UseSystemPasswordChar = true;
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
            // OptionForm
            // 
            this.AcceptButton = this.btnOK;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(438, 259);
            this.Controls.Add(this.lblMapProxyHeader);
            this.Controls.Add(this.rbNoProxyServer);
            this.Controls.Add(this.rbProxyServerAutomaticSettings);
            this.Controls.Add(this.rbProxyServerManualSettings);
            this.Controls.Add(this.labelX1);
            this.Controls.Add(this.serverNameTextBoxX);
            this.Controls.Add(this.labelX2);
            this.Controls.Add(this.serverPortIntegerInput);
            this.Controls.Add(this.cbCredentialsRequired);
            this.Controls.Add(this.labelX3);
            this.Controls.Add(this.usernameTextBoxX);
            this.Controls.Add(this.labelX4);
            this.Controls.Add(this.passwordTextBoxX);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "OptionForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = " ";
            ((System.ComponentModel.ISupportInitialize)(this.serverPortIntegerInput)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private DevComponents.DotNetBar.ButtonX btnOK;
        private DevComponents.DotNetBar.ButtonX btnCancel;
        private DevComponents.DotNetBar.LabelX lblMapProxyHeader;
        private DevComponents.DotNetBar.Controls.CheckBoxX rbNoProxyServer;
        private DevComponents.DotNetBar.Controls.CheckBoxX rbProxyServerAutomaticSettings;
        private DevComponents.DotNetBar.Controls.CheckBoxX rbProxyServerManualSettings;
        private DevComponents.DotNetBar.LabelX labelX1;
        private DevComponents.DotNetBar.Controls.TextBoxX serverNameTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX2;
        private DevComponents.Editors.IntegerInput serverPortIntegerInput;
        private DevComponents.DotNetBar.Controls.CheckBoxX cbCredentialsRequired;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.Controls.TextBoxX usernameTextBoxX;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.Controls.TextBoxX passwordTextBoxX;
        private DevComponents.DotNetBar.Validator.Highlighter highlighter;
        private System.Windows.Forms.ErrorProvider errorProvider;
    }
}
