/*
 * Handles the ribbon form's backstage menu and its page navigation. The new, open, save and
 * save-as buttons hand off to the form's NewFile, OpenFile, SaveFile and SaveFileAs, then collapse
 * the btnDatei menu; other backstage buttons open an embedded PDF, web pages or modal dialogs.
 * After the options dialog returns OK, SetMapProxy copies the proxy settings into the static
 * GMapProvider properties and refreshes the map. Three toggle buttons and tabControlMain mirror
 * each other: a button click selects its tab, and tabControl_SelectedTabChanged clears every
 * check, collapses open panels, then re-checks the button for the new tab and sets the bottom help
 * text.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using GMap.NET.MapProviders;

namespace Baustellensicherung
{
	public partial class PlanGenerationForm : Office2007RibbonForm
	{
		#region Datei

		private void btnInfoAGBs_Click(object sender, EventArgs e)
		{
			// The embedded PDF is written to the temp folder so that Process.Start can open it
			// with the shell's default viewer; an existing file of that name is overwritten.
			string fileName = Path.Combine(Path.GetTempPath(), "AGB_20170501.pdf");
			try
			{
				File.WriteAllBytes(fileName, Properties.Resources.AGB_20170501);
				Process.Start(fileName);
			}
			catch (Exception ex)
			{
				// A failure in either writing or launching ends here, showing the path and the
				// exception message.
				MessageBoxEx.Show($"Die Datei {fileName} konnte nicht geöffnet werden! Fehlermeldung:\r\n{ex.Message}", "ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}
		private void btnInfoHilfe_Click(object sender, EventArgs e)
		{
			// Help has no document of its own and reuses the checklist PDF handler.
			btnShowChecklistPDF_Click(sender, e);
		}
		private void btnInfoHomepage_Click(object sender, EventArgs e)
		{
			try
			{
				Process.Start("http://www.vendor.example");
			}
			catch (Exception)
			{
			}
		}
		private void btnInfoKontakt_Click(object sender, EventArgs e)
		{
			try
			{
				Process.Start("http://www.vendor.example/default.aspx?loc=kontakt");
			}
			catch (Exception)
			{
			}
		}
		private void btnBackstageClose_Click(object sender, EventArgs e)
		{
			Close();
		}

		private void btnStammdaten_Click(object sender, EventArgs e)
		{
			using (var frm = new StammdatenForm())
			{
				frm.ShowDialog();
			}
		}
		private void btnTextbausteineVerwaltung_Click(object sender, EventArgs e)
		{
			using (var frm = new TextbausteinForm())
			{
				frm.ShowDialog();
			}
		}

		private void btnNewBaustelle_Click(object sender, EventArgs e)
		{
			NewFile();
			btnDatei.Expanded = false;
		}
		private void btnOpen_Click(object sender, EventArgs e)
		{
			OpenFile(null);
			btnDatei.Expanded = false;
		}
		private void btnSave_Click(object sender, EventArgs e)
		{
			// A document that was never saved has no saveFileName, so Save falls back to
			// SaveFileAs.
			if (String.IsNullOrEmpty(saveFileName))
			{
				SaveFileAs();
			}
			else
			{
				SaveFile();
			}
			btnDatei.Expanded = false;
		}
		private void btnSaveAs_Click(object sender, EventArgs e)
		{
			SaveFileAs();
			btnDatei.Expanded = false;
		}

		private void btnOptions_Click(object sender, EventArgs e)
		{
			using (var frm = new OptionForm())
			{
				var result = frm.ShowDialog(this);
				// Proxy settings are reapplied only when the dialog is confirmed; on cancel the
				// current GMapProvider proxy stays as it is.
				if (result == System.Windows.Forms.DialogResult.OK)
				{
					SetMapProxy();
				}
			}
		}

		/// <summary>
		/// The proxy is set on static GMapProvider members, so the choice is shared by every
		/// provider. An unknown option leaves the proxy unchanged, but the map is still refreshed.
		/// </summary>
		private void SetMapProxy()
		{
			switch (Properties.Settings.Default.OptionsMapProxy)
			{
				case ProxyOption.NoProxyServer:
					GMapProvider.WebProxy = null;
					GMapProvider.Credential = null;
					break;
				case ProxyOption.ProxyServerAutomaticSettings:
					GMapProvider.Credential = null;
					// Automatic mode takes over the system proxy from WebRequest.DefaultWebProxy.
					GMapProvider.WebProxy = System.Net.WebRequest.DefaultWebProxy;
					break;
				case ProxyOption.ProxyServerManualSettings:
					var webProxy = new System.Net.WebProxy(Properties.Settings.Default.OptionsMapProxyServerName, Properties.Settings.Default.OptionsMapProxyServerPort);
					if (Properties.Settings.Default.OptionsMapProxyCredentialsRequired)
					{
                        // When credentials are required, the same NetworkCredential goes on the
                        // proxy and on GMapProvider.Credential; otherwise the proxy uses the
                        // current Windows user's default credentials.
                        webProxy.UseDefaultCredentials = false;
                        var credentials = new System.Net.NetworkCredential(Properties.Settings.Default.OptionsMapProxyServerUsername, Properties.Settings.Default.OptionsMapProxyServerPassword);
						webProxy.Credentials = credentials;
						GMapProvider.WebProxy = webProxy;
						GMapProvider.Credential = credentials;
					}
					else
					{
                        webProxy.UseDefaultCredentials = true;
						GMapProvider.WebProxy = webProxy;
						GMapProvider.Credential = null;
					}
					break;
				default:
					break;
			}
			map.Refresh();
		}

		private void SaveRecentFileList()
		{
			// RecentFiles holds paths separated by ';', and a null or empty value leaves the
			// setting untouched. Example: with gone.abs deleted, "a.abs;gone.abs;b.abs" becomes
			// "a.abs;b.abs".
			if (Properties.Settings.Default.RecentFiles != null && Properties.Settings.Default.RecentFiles.Length > 0)
			{
				string tmp = "";
				foreach (var fileName in Properties.Settings.Default.RecentFiles.Split(';'))
				{
					if (File.Exists(fileName))
					{
						tmp += $@"{fileName};";
					}
				}
				// Each kept path is appended with a ';', so the last one is cut off; if no file
				// exists, tmp stays "" and the setting becomes empty.
				if (tmp.EndsWith(";")) tmp = tmp.Remove(tmp.Length - 1);
				Properties.Settings.Default.RecentFiles = tmp;
			}
		}

		private void RecentFileButton_Click(object sender, EventArgs e)
		{
			// Each recent-file button carries its path in Tag.
			var fileName = ((ButtonItem)sender).Tag.ToString();
			if (File.Exists(fileName))
			{
				OpenFile(fileName);
				btnDatei.Expanded = false;
			}
			else
			{
				MessageBoxEx.Show(this, $@"Die Datei {fileName} existiert nocht mehr!", "ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}
		#endregion

		/// <summary>
		/// A null e only clears the checks and panels and sets the generic help text; no button is
		/// re-checked.
		/// </summary>
		private void tabControl_SelectedTabChanged(object sender, SuperTabStripSelectedTabChangedEventArgs e)
		{
			if (exPnlBaufeld.Expanded)
			{
				exPnlBaufeld.Expanded = false;
			}
			if (exPnlKartenausschnitt.Expanded)
			{
				exPnlKartenausschnitt.Expanded = false;
			}
			if (btnMapBaufeld.Checked)
			{
				btnMapBaufeld.Checked = false;
			}
			btnAllgemeineDaten.Checked = false;
			btnMap.Checked = false;
			btnRegelplan.Checked = false;

            if (e == null)
			{
				lblHelpBottom.Text = "Füllen Sie alle benötigten Eingabefelder vollständig aus!";
				return;
			}
            else if (e.NewValue.Equals(tabItemRegelplan))
            {
                // The plan size is recalculated before the plan panel is redrawn.
                SetPlanSize();
                pnlPlan.Refresh();
                btnRegelplan.Checked = true;
                lblHelpBottom.Text = "Wählen Sie alle notwendigen Felder aus, um die Liste mit den erforderlichen Regelplänen zu erhalten!";
            }
            else if (e.NewValue.Equals(tabItemAllgemein))
            {
                btnAllgemeineDaten.Checked = true;
                lblHelpBottom.Text = "Füllen Sie alle benötigten Eingabefelder vollständig aus!";
            }
            else if (e.NewValue.Equals(tabItemMap))
            {
                btnMap.Checked = true;
                SetMapHelpText();
            }
		}

		private void btnAllgemeineDaten_Click(object sender, EventArgs e)
		{
			btnMap.Checked = false;
			btnRegelplan.Checked = false;
			if (!btnAllgemeineDaten.Checked)
			{
				// The check is set here as well as in tabControl_SelectedTabChanged, so the button
				// stays checked even if the tab was already selected and no change event fires.
				btnAllgemeineDaten.Checked = true;
			}
			this.tabControlMain.SelectedTab = tabItemAllgemein;
		}

		private void btnMap_Click(object sender, EventArgs e)
		{
			btnAllgemeineDaten.Checked = false;
			btnRegelplan.Checked = false;
			if (!btnMap.Checked)
			{
				btnMap.Checked = true;
			}
			this.tabControlMain.SelectedTab = tabItemMap;
		}

		private void btnRegelplan_Click(object sender, EventArgs e)
		{
			btnMap.Checked = false;
			btnAllgemeineDaten.Checked = false;
			if (!btnRegelplan.Checked)
			{
				btnRegelplan.Checked = true;
			}
			this.tabControlMain.SelectedTab = tabItemRegelplan;
		}

		private void PlanGenerationForm_Shown(object sender, EventArgs e)
		{
			// Shown fires once, after the form is first displayed.
			SetLicenseExpiryDate();
		}

		protected override void Dispose(bool disposing)
		{
			// Designer-created components are released only on explicit disposal, not from a
			// finalizer.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
	}
}
