/*
 * Loads the map proxy options from Properties.Settings.Default into the controls when the form is
 * built, and writes them back only when OK passes validation. Three radio-style check boxes select
 * one ProxyOption. proxySettings_CheckedChanged enables the server, port and login fields for the
 * manual choice only. ValidateData marks empty required fields with a red highlight and an error
 * icon, and entering a marked text box clears those marks again. Cancel closes the form without
 * touching the settings.
 */
using System;
using System.Windows.Forms;
using Baustellensicherung.Utilities;

namespace Baustellensicherung
{
    // ============================================================================
    /// <summary>
    /// The options of the program: how the map reaches the internet. On OK the choice is saved
    /// in the settings; the main window then applies it to the map providers.
    /// </summary>
    public partial class OptionForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // ----------------------------------------------------------------------------
        public OptionForm()
        {
            InitializeComponent();

            this.Icon = Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS - Optionen";

            Properties.Settings settings = Properties.Settings.Default;
            // Any stored value other than the automatic or manual option, NoProxyServer included,
            // falls to default and selects the no-proxy choice, so one choice is always checked
            // after loading.
            switch (settings.OptionsMapProxy)
            {
                case ProxyOption.ProxyServerAutomaticSettings:
                    this.rbProxyServerAutomaticSettings.Checked = true;
                    break;
                case ProxyOption.ProxyServerManualSettings:
                    this.rbProxyServerManualSettings.Checked = true;
                    break;
                default:
                    this.rbNoProxyServer.Checked = true;
                    break;
            }
            this.serverNameTextBoxX.Text = settings.OptionsMapProxyServerName;
            // The designer limits this input to 1–65535 and starts it at 8080; the stored port
            // then replaces that start value.
            this.serverPortIntegerInput.Value = settings.OptionsMapProxyServerPort;
            this.cbCredentialsRequired.Checked = settings.OptionsMapProxyCredentialsRequired;
            this.usernameTextBoxX.Text = settings.OptionsMapProxyServerUsername;
            this.passwordTextBoxX.Text = settings.OptionsMapProxyServerPassword;

            // The handler is called directly with null arguments because it ignores them. Without
            // this call, a loaded choice that is not manual and has no credentials changes neither
            // wired control, the event never fires, and the fields stay enabled.
            proxySettings_CheckedChanged(null, null);
        }

        // ----------------------------------------------------------------------------
        private void proxySettings_CheckedChanged(object sender, EventArgs e)
        {
            // Server and credentials count only for the manual setting.
            bool manual = this.rbProxyServerManualSettings.Checked;
            this.serverNameTextBoxX.Enabled = manual;
            this.serverPortIntegerInput.Enabled = manual;
            this.cbCredentialsRequired.Enabled = manual;
            // Username and password need both the manual choice and the credentials box. For
            // example, with manual on and credentials off, server, port and the check box are
            // enabled and both login fields are disabled.
            this.usernameTextBoxX.Enabled = manual && this.cbCredentialsRequired.Checked;
            this.passwordTextBoxX.Enabled = manual && this.cbCredentialsRequired.Checked;
        }

        // ----------------------------------------------------------------------------
        private void btnOK_Click(object sender, EventArgs e)
        {
            // If validation fails, nothing is saved and the form stays open with the marked
            // fields.
            if (ValidateData() == true)
            {
                Properties.Settings settings = Properties.Settings.Default;
                // The checks run in the same order as the loading switch, and NoProxyServer is
                // stored if neither of the other two is checked.
                if (this.rbProxyServerManualSettings.Checked)
                {
                    settings.OptionsMapProxy = ProxyOption.ProxyServerManualSettings;
                }
                else if (this.rbProxyServerAutomaticSettings.Checked)
                {
                    settings.OptionsMapProxy = ProxyOption.ProxyServerAutomaticSettings;
                }
                else
                {
                    settings.OptionsMapProxy = ProxyOption.NoProxyServer;
                }
                // Server, port and login values are stored even when the chosen option does not
                // use them, so they reappear the next time the dialog opens.
                settings.OptionsMapProxyServerName = this.serverNameTextBoxX.Text;
                settings.OptionsMapProxyServerPort = this.serverPortIntegerInput.Value;
                settings.OptionsMapProxyCredentialsRequired = this.cbCredentialsRequired.Checked;
                settings.OptionsMapProxyServerUsername = this.usernameTextBoxX.Text;
                settings.OptionsMapProxyServerPassword = this.passwordTextBoxX.Text;
                // Without Save the changed values would stay only in memory for the current run.
                settings.Save();

                this.DialogResult = DialogResult.OK;
                this.Close();
            }
        }

        // ----------------------------------------------------------------------------
        private bool ValidateData()
        {
            // Server and user name are required only where the manual setting uses them.
            bool result = true;

            // Both checks run independently, so every empty required field is marked in one pass.
            // IsNullOrEmpty lets a name made only of spaces through.
            if (this.rbProxyServerManualSettings.Checked && String.IsNullOrEmpty(this.serverNameTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.serverNameTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(this.serverNameTextBoxX, "Der Proxyserver muss angegeben werden!");
                result = false;
            }

            if (this.rbProxyServerManualSettings.Checked && this.cbCredentialsRequired.Checked && String.IsNullOrEmpty(this.usernameTextBoxX.Text))
            {
                this.highlighter.SetHighlightColor(this.usernameTextBoxX, DevComponents.DotNetBar.Validator.eHighlightColor.Red);
                this.errorProvider.SetError(this.usernameTextBoxX, "Der Benutzername muss angegeben werden!");
                result = false;
            }

            return result;
        }

        // ----------------------------------------------------------------------------
        private void resetErrorProviderOnFocus_Enter(object sender, EventArgs e)
        {
            // Only the server and username text boxes are wired to Enter. This removes the
            // highlight and error icon that ValidateData set on them.
            Control c = sender as Control;
            highlighter.SetHighlightColor(c, DevComponents.DotNetBar.Validator.eHighlightColor.None);
            errorProvider.SetError(c, "");
        }

        // ----------------------------------------------------------------------------
        private void btnCancel_Click(object sender, EventArgs e)
        {
            // Nothing is written to the settings on this path.
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }
    }
}
