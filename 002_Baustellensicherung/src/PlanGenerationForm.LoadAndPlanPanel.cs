/*
 * Sets up the plan generation form and drives its plan preview. On load it fills the data tables
 * from the SQLite databases and restores the saved window size. It can also open a start-up plan
 * file, read with BinaryFormatter through a restricted type binder, and it themes the ribbon and
 * warns about the licence expiry date. Selecting a Regelplan in regelplanBindingSource shows the
 * footnote options linked to it and repaints pnlPlan, which draws through SydeLio using settings
 * gathered fresh from the controls on each paint. Zooming and panning share fScaleFactor,
 * bZoomMode, bTranslatePlan and pointMouse, and every zoom path goes through sliderZoom so the
 * slider stays the one source of the scale.
 */
using Baustellensicherung.Properties;
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Rendering;
using SydeLio;
using Baustellensicherung.Utilities;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm : Office2007RibbonForm
    {
        
        /// <summary>
        /// The colour band comes from the fractional days left until Utils.LizenzGueltigBis. More
        /// than 30 days shows green with no dialog, and more than 7 up to 30 shows orange with an
        /// exclamation box. Anything up to 7, including an already expired licence with negative
        /// days, shows red with a hand-icon box. For example, 7.2 days left is still orange, while
        /// 7.0 is red.
        /// </summary>
        private void SetLicenseExpiryDate()
        {
            this.lblBackstageLizenzInfo.Visible = true;
            // DateTime.Now includes the time of day, so the boundaries are crossed partway through
            // a day rather than at midnight.
            TimeSpan diff = Utils.LizenzGueltigBis - DateTime.Now;
            
            if (diff.TotalDays <= 30 && diff.TotalDays > 7)
            {
                this.lblBackstageLizenzInfo.Text = string.Format("Lizenz gültig bis: <font color='Orange'><b>{0:d}</b></font>", new object[] { Utils.LizenzGueltigBis });
                // Passing this as owner makes the warning modal to the form. {0:d} prints the
                // short date of the current culture.
                MessageBoxEx.Show(this, string.Format("<font color='Orange'><b>ACHTUNG!</b></font> die Lizenz ist nur noch bis zum {0:d} gültig! Bitte denken Sie rechtzeitig daran, die Lizenz zu verlängern!", new object[] { Utils.LizenzGueltigBis }), "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
            else if (diff.TotalDays <= 7)
            {
                this.lblBackstageLizenzInfo.Text = string.Format("Lizenz gültig bis: <font color='Red'><b>{0:d}</b></font>", new object[] { Utils.LizenzGueltigBis });
                // The format uses {0:d} twice, and both come from the single argument.
                MessageBoxEx.Show(this, string.Format("<font color='Red'><b>ACHTUNG!</b></font> die Lizenz ist nur noch bis zum {0:d} gültig! Um das Programm nach dem {0:d} weiterhin verwenden zu können, muss die Lizenz verlängert werden!", new object[] { Utils.LizenzGueltigBis }), "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            else
            {
                this.lblBackstageLizenzInfo.Text = string.Format("Lizenz gültig bis: <font color='Green'><b>{0:d}</b></font>", new object[] { Utils.LizenzGueltigBis });
            }
        }

        /// <summary>
        /// RecentFiles is one semicolon-separated string. The pane is cleared and rebuilt only when
        /// that string is non-empty, so an empty setting leaves any existing items in place.
        /// </summary>
        private void SetupRecentFileList()
        {
            if (Settings.Default.RecentFiles != null && Settings.Default.RecentFiles.Length > 0)
            {
                recentDocsItemPane.Items.Clear();
                // A trailing semicolon yields an empty segment. File.Exists returns false for it,
                // so no item is created.
                var paths = Settings.Default.RecentFiles.Split(';');
                foreach (var p in paths)
                {
                    // only add file if it exists
                    if (File.Exists(p))
                        recentDocsItemPane.Items.Add(GetRecentFileItem(p));
                }
            }
        }

        /// <summary>
        /// Gibt ein ButtonItem für eine bestimmte Datei zurück, welches in das recentDocsItemPane eingefügt werden kann.
        /// </summary>
        private ButtonItem GetRecentFileItem(string path)
        {
            // The file name becomes the first markup line of the button, and the directory becomes
            // a grey second line.
            string strFileName = Path.GetFileName(path);
            string strPath = Path.GetDirectoryName(path);
            // A fresh Guid gives every item a distinct name, even when the same file is listed
            // twice.
            ButtonItem item = new ButtonItem(Guid.NewGuid().ToString(), strFileName + "<br/><font color=\"Gray\">" + strPath + "</font>")
            {
                ForeColor = System.Drawing.Color.Black,
                ButtonStyle = eButtonStyle.ImageAndText,
                ImagePosition = eImagePosition.Left,
            };
            // The display text is markup, so the plain full path is kept in Tag for
            // RecentFileButton_Click, the handler every item shares.
            item.Tag = path;
            item.Image = Resources.ABSIcon32;

            item.Click += new EventHandler(RecentFileButton_Click);
            return item;
        }
        #region Form, TextBox and Tab settings
        /// <summary>
        /// The order matters. Tables are filled before footnotes and filters are set up, the saved
        /// size is applied before SetPlanSize measures pnlBG, and an optional start-up file is
        /// loaded last, over the defaults.
        /// </summary>
        private void PlanGenerationForm_Load(object sender, EventArgs e)
        {
            //set cursor to waitCursor while loading
            this.Cursor = Cursors.WaitCursor;
            
            // FillTables reports database errors itself and does not rethrow, so loading continues
            // with whatever tables were filled.
            FillTables();
            SetupFussnoten();
            
            // The size is restored before maximizing and before SetPlanSize, so the plan panel is
            // fitted to the final client area.
            this.Size = Settings.Default.FormSize;
            if (Settings.Default.FormMaximized) WindowState = FormWindowState.Maximized;
            SetPlanSize();
            
            SetRegelplanFilterAndFussnoten();
                        
            SetupMap();

            // Subscribing only now means CurrentChanged events raised during the table and filter
            // setup above do not run the footnote and redraw handler.
            this.regelplanBindingSource.CurrentChanged += this.Regelplan_BindingsourceCurrentChanged;
            
            // Has the user loaded a file through the thumbnail section of the ABS.ComApplication 
            // or the CommandLine? This file must be loaded. Open here
            bChangesMade = false;
            // strStartUpFile is set from outside this method. When it is empty, the form starts
            // with default input and no save file name.
            if (!string.IsNullOrEmpty(strStartUpFile))
            {
                Stream stream = null;
                try
                {
                    // FileMode.Open throws when the file is missing. The catch below turns that
                    // into a message box instead of aborting the load.
                    stream = File.Open(strStartUpFile, FileMode.Open);
                    BinaryFormatter formatter = new BinaryFormatter();
                    // The binder limits which types the stream may create. A disallowed type
                    // raises a SerializationException, which the catch reports.
                    formatter.Binder = new PlanFileBinder();
                    // The cast throws InvalidCastException if the root object is not a
                    // ConstructionSettings, and this is also handled by the catch.
                    baustellenSettings = (ConstructionSettings)formatter.Deserialize(stream);

                    // SetInput copies baustellenSettings into the controls. bChangesMade is
                    // cleared again afterwards, because filling controls can raise handlers such
                    // as RedrawPlan_OnValueChanged that set it.
                    SetInput();
                    saveFileName = strStartUpFile;
                    SetFormTitle();
                    bChangesMade = false;
                }
                catch (Exception ex)
                {
                    // On failure saveFileName and the title are not updated. If Deserialize itself
                    // threw, baustellenSettings keeps its earlier value.
                    MessageBoxEx.Show(string.Format("Fehler beim Laden der Datei \"{0}\"!\r\n{1}", strStartUpFile, ex.Message), "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                finally
                {
                    // The stream is closed on both the success and the error path.
                    if (stream != null) stream.Close();
                }
            }

            // With a start-up file, even one that failed to load, the general tab is selected.
            // Without one, the Datei backstage is opened instead.
            if (string.IsNullOrEmpty(strStartUpFile)) btnDatei.Expanded = true;
            else tabControlMain.SelectedTab = tabItemAllgemein;
            exPnlBaufeld.Expanded = false;
            // The tab handler is invoked directly with null arguments to apply tab-dependent setup
            // once, so it must not use sender or e.
            tabControl_SelectedTabChanged(null, null);
            // A valid selection is set before the combo is hidden, so code that reads
            // comboRoadType still finds index 0.
            comboRoadType.SelectedIndex = 0;
            comboRoadType.Visible = false;
            this.Cursor = Cursors.Default;
        }
        /// <summary>
        /// This requires GlobalManager.Renderer to be an Office2007Renderer. Otherwise the as-cast
        /// yields null and the next line throws.
        /// </summary>
        private void SetupColorTable()
        {
            var colorTable = (GlobalManager.Renderer as Office2007Renderer).ColorTable;
            colorTable.LegacyColors.PanelBackground = Color.White;

            // Selected super tabs get red text both with and without the mouse over them, and
            // hover text is grey.
            colorTable.SuperTabItem.Default.Selected.Text = Utils.colRedText;
            colorTable.SuperTabItem.Default.SelectedMouseOver.Text = Utils.colRedText;
            colorTable.SuperTabItem.Default.MouseOver.Text = Color.FromArgb(140, 140, 140);
            // A one-element colour array paints a solid background, and the same colour is used in
            // every tab state so the background never changes.
            colorTable.SuperTabItem.Default.Normal.Background.Colors = new[] { Utils.colSuperTabItemBackground };
            colorTable.SuperTabItem.Default.MouseOver.Background.Colors = new[] { Utils.colSuperTabItemBackground };
            colorTable.SuperTabItem.Default.Selected.Background.Colors = new[] { Utils.colSuperTabItemBackground };
            colorTable.SuperTabItem.Default.SelectedMouseOver.Background.Colors = new[] { Utils.colSuperTabItemBackground };

            // A LinearGradientColorTable built from a single colour is used as a flat fill for the
            // ribbon tab strip.
            LinearGradientColorTable lcTable = new LinearGradientColorTable(Utils.colRibbonBackground);
            colorTable.RibbonControl.TabsBackground = lcTable;
            // Only the first entry of RibbonTabItemColors gets the border colour here. The
            // "Default" entry is adjusted separately at the end.
            colorTable.RibbonTabItemColors[0].Selected.OuterBorder.Start = Utils.colRibbonBorder;
            colorTable.RibbonTabItemColors[0].SelectedMouseOver.OuterBorder.Start = Utils.colRibbonBorder;
            colorTable.RibbonControl.OuterBorder.Start = Utils.colRibbonBorder;

            colorTable.Form.Active.CaptionTopBackground.Start = Utils.colRibbonBackground;
            // Setting End to Color.Empty with only Start given makes each caption band a single
            // colour.
            colorTable.Form.Active.CaptionTopBackground.End = System.Drawing.Color.Empty;
            colorTable.Form.Active.CaptionBottomBackground.Start = Utils.colRibbonBackground;
            colorTable.Form.Active.CaptionBottomBackground.End = System.Drawing.Color.Empty;
            
            colorTable.Form.Inactive.CaptionTopBackground.Start = Utils.colRibbonBackground;
            colorTable.Form.Inactive.CaptionTopBackground.End = System.Drawing.Color.Empty;
            colorTable.Form.Inactive.CaptionBottomBackground.Start = Utils.colRibbonBackground;
            colorTable.Form.Inactive.CaptionBottomBackground.End = System.Drawing.Color.Empty;
            // Index 0 of BorderColors is the only form border entry changed, for both active and
            // inactive states.
            colorTable.Form.Active.BorderColors[0] = Utils.colFormBorder;
            colorTable.Form.Inactive.BorderColors[0] = Utils.colFormBorder;
            colorTable.Form.Active.CaptionText = Utils.colFormCaptionActive;
            colorTable.Form.Inactive.CaptionText = Utils.colFormCaptionInactive;

            // Every state of the "Blue" button scheme is white, so only the pressed outer border
            // shows any colour.
            colorTable.ButtonItemColors["Blue"].Default.Background = new LinearGradientColorTable(Color.White);
            colorTable.ButtonItemColors["Blue"].MouseOver.Background = new LinearGradientColorTable(Color.White);
            colorTable.ButtonItemColors["Blue"].MouseOver.InnerBorder = new LinearGradientColorTable(Color.White);
            colorTable.ButtonItemColors["Blue"].MouseOver.OuterBorder = new LinearGradientColorTable(Color.White);
            colorTable.ButtonItemColors["Blue"].Pressed.Background = new LinearGradientColorTable(Color.White);
            colorTable.ButtonItemColors["Blue"].Pressed.InnerBorder = new LinearGradientColorTable(Color.White);
            colorTable.ButtonItemColors["Blue"].Pressed.OuterBorder = new LinearGradientColorTable(Utils.colButtonHoverBackground);
            
            // The "OrangeWithBackground" scheme gets black text, a white inner border and a plain
            // outer border by default.
            colorTable.ButtonItemColors["OrangeWithBackground"].Default.Text = Color.Black;
            colorTable.ButtonItemColors["OrangeWithBackground"].Default.InnerBorder.Start = Color.White;
            colorTable.ButtonItemColors["OrangeWithBackground"].Default.OuterBorder.Start = Utils.colButtonBorder;

            colorTable.ButtonItemColors["OrangeWithBackground"].MouseOver.Background.Start = Utils.colButtonHoverBackground;
            colorTable.ButtonItemColors["OrangeWithBackground"].MouseOver.InnerBorder.Start = Utils.colButtonHoverBorderInner;
            colorTable.ButtonItemColors["OrangeWithBackground"].MouseOver.OuterBorder.Start = Utils.colButtonHoverBorderOuter;

            // Pressed text takes the pressed outer-border colour, so text and border match while
            // the button is held.
            colorTable.ButtonItemColors["OrangeWithBackground"].Pressed.Text = Utils.colButtonPressedBorderOuter;
            colorTable.ButtonItemColors["OrangeWithBackground"].Pressed.Background.Start = Utils.colButtonPressedBackground;
            colorTable.ButtonItemColors["OrangeWithBackground"].Pressed.InnerBorder.Start = Utils.colButtonPressedBorderInner;
            colorTable.ButtonItemColors["OrangeWithBackground"].Pressed.OuterBorder.Start = Utils.colButtonPressedBorderOuter;

            // For the "Orange" scheme, background and both borders share one colour in each state,
            // so the border does not stand out from the fill.
            colorTable.ButtonItemColors["Orange"].MouseOver.Background.Start = Utils.colButtonRibbonHoverBackground;
            colorTable.ButtonItemColors["Orange"].MouseOver.InnerBorder.Start = Utils.colButtonRibbonHoverBackground;
            colorTable.ButtonItemColors["Orange"].MouseOver.OuterBorder.Start = Utils.colButtonRibbonHoverBackground;

            colorTable.ButtonItemColors["Orange"].Pressed.Background.Start = Utils.colButtonRibbonPressedBackground;
            colorTable.ButtonItemColors["Orange"].Pressed.InnerBorder.Start = Utils.colButtonRibbonPressedBackground;
            colorTable.ButtonItemColors["Orange"].Pressed.OuterBorder.Start = Utils.colButtonRibbonPressedBackground;

            colorTable.ButtonItemColors["Orange"].Checked.Background.Start = Utils.colButtonRibbonPressedBackground;
            colorTable.ButtonItemColors["Orange"].Checked.InnerBorder.Start = Utils.colButtonRibbonPressedBackground;
            colorTable.ButtonItemColors["Orange"].Checked.OuterBorder.Start = Utils.colButtonRibbonPressedBackground;
            
            // Checked OrangeWithBackground buttons use the same colour as pressed ribbon buttons,
            // so toggled buttons look held down.
            colorTable.ButtonItemColors["OrangeWithBackground"].Checked.Background.Start = Utils.colButtonRibbonPressedBackground;
            colorTable.ButtonItemColors["OrangeWithBackground"].Checked.InnerBorder.Start = Utils.colButtonRibbonPressedBackground;
            colorTable.ButtonItemColors["OrangeWithBackground"].Checked.OuterBorder.Start = Utils.colButtonRibbonPressedBackground;

            // The scheme part is switched to ControlText before BackColor is assigned, so the
            // ribbon background follows the explicit colour.
            ribbonControl.BackgroundStyle.BackColorSchemePart = eColorSchemePart.ControlText;
            ribbonControl.BackgroundStyle.BackColor = Utils.colRibbonBackground;

            // The grid column headers keep the same light grey in the normal, hover and pressed
            // states.
            colorTable.DataGridView.ColumnHeaderPressedBackground.Start = Color.FromArgb(234, 234, 234);
            colorTable.DataGridView.ColumnHeaderMouseOverBackground.Start = Color.FromArgb(234, 234, 234);
            colorTable.DataGridView.ColumnHeaderNormalBackground.Start = Color.FromArgb(234, 234, 234);

            // Ribbon tab text is grey unless the tab is selected, in which case it is red.
            // Clearing the hover background start removes the hover fill.
            colorTable.RibbonTabItemColors["Default"].Default.Text = Color.FromArgb(140, 140, 140);
            colorTable.RibbonTabItemColors["Default"].MouseOver.Text = Color.FromArgb(140, 140, 140);
            colorTable.RibbonTabItemColors["Default"].Selected.Text = Utils.colRedText;
            colorTable.RibbonTabItemColors["Default"].SelectedMouseOver.Text = Utils.colRedText;
            colorTable.RibbonTabItemColors["Default"].MouseOver.Background.Start = Color.Empty;
        }

        /// <summary>
        /// Process.Start hands the link target to the shell. Any failure, such as no associated
        /// program, is shown with the link text and the error message.
        /// </summary>
        private void MessageBoxEx_MarkupLinkClick(object sender, MarkupLinkClickEventArgs e)
        {
            try
            {
                Process.Start(e.HRef);
            }
            catch (Exception ex)
            {
                MessageBoxEx.Show(string.Format("\"{0}\" konnte nicht geöffnet werden!\r\n{1}", e.HRef, ex.Message), "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

        }
        #endregion

        #region Regelpläne
        /// <summary>
        /// Each table adapter gets its own SQLiteConnection from the same ABS connection string,
        /// and the PLZ table uses a separate database. One exception skips every remaining fill.
        /// For example, a failure in Textbaustein leaves Fussnote, Fussnote_Regelplan and PLZ
        /// empty.
        /// </summary>
        private void FillTables()
        {
            try
            {
                string conString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.ABS);
                this.regelplanTableAdapter.Connection = new Devart.Data.SQLite.SQLiteConnection(conString);
                this.textbausteinTableAdapter.Connection = new Devart.Data.SQLite.SQLiteConnection(conString);
                this.fussnoteTableAdapter.Connection = new Devart.Data.SQLite.SQLiteConnection(conString);
                this.fussnote_RegelplanTableAdapter.Connection = new Devart.Data.SQLite.SQLiteConnection(conString);

                // Regelplan is filled first because the binding source shows it.
                // Fussnote_Regelplan is filled last among the ABS tables and is the link table
                // that SetFussnotenForCurrentRegelplan queries.
                regelplanTableAdapter.Fill(this.ds.Regelplan);
                textbausteinTableAdapter.Fill(this.ds.Textbaustein);
                this.fussnoteTableAdapter.Fill(this.ds.Fussnote);
                this.fussnote_RegelplanTableAdapter.Fill(this.ds.Fussnote_Regelplan);

                conString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.PLZ);
                this.plzTableAdapter.Connection = new Devart.Data.SQLite.SQLiteConnection(conString);
                this.plzTableAdapter.Fill(this.plzDataSet.PLZ);
            }
            catch (Exception ex)
            {
                MessageBoxEx.Show("Fehler beim Laden der Datenbank!\r\n" + ex.Message, "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Both steps read regelplanBindingSource.Current, and the footnote controls are updated
        /// before the repaint that reads their check states.
        /// </summary>
        private void Regelplan_BindingsourceCurrentChanged(object sender, EventArgs e)
        {
            SetFussnotenForCurrentRegelplan();
            SetCurrentRegelplanAndRedraw();
        }

        #region Fussnoten
        private void SetFussnotenForCurrentRegelplan()
        {
            // All footnote controls are hidden first, so only the options linked to the new
            // Regelplan end up visible.
            SetAllFussnotenVisibility(false);

            if (this.regelplanBindingSource.Current != null)
            {
                currentRegelplanRow = (BaustellensicherungDataSet.RegelplanRow)((DataRowView)this.regelplanBindingSource.Current).Row;
                List<long> lFussnoten = new List<long>();

                // The link table may hold the same footnote more than once for a plan. The list
                // keeps each ID once, so rows (5,1), (5,1), (5,12) for plan 5 give [1, 12].
                var fussnotenQuery = ds.Fussnote_Regelplan.Where(x => x.FID_regelplan == currentRegelplanRow.ID_regelplan);
                foreach (var item in fussnotenQuery)
                {
                    if (!lFussnoten.Contains(item.FID_fussnote))
                        lFussnoten.Add(item.FID_fussnote);
                }

                if (lFussnoten.Count > 0)
                {
                    this.pnlFussnotenHeader.Text = "Optionen für Regelplan " + currentRegelplanRow.Kuerzel;
                    this.pnlFussnotenHeader.Visible = true;
                    // Layout is suspended while many controls change visibility and performed once
                    // at ResumeLayout(true).
                    this.tlpFussnoten.SuspendLayout();

                    foreach (var id in lFussnoten)
                    {
                        // Every footnote ID linked in the database must have an entry in both
                        // dictionaries. An unknown ID throws KeyNotFoundException here.
                        this.dictFussnotenCheckboxes[id].Visible = true;
                        this.dictFussnotenLabels[id].Visible = true;

                        // Footnote 10 is shown only when checkbox 12 is checked at the moment the
                        // plan is selected. Toggling 12 later is not handled by this method.
                        if (id == 10)
                        {
                            dictFussnotenCheckboxes[id].Visible = dictFussnotenCheckboxes[12].Checked;
                            dictFussnotenLabels[id].Visible = dictFussnotenCheckboxes[12].Checked;
                        }
                    }

                    this.tlpFussnoten.ResumeLayout(true);
                }
            }
        }
        #endregion


        #endregion

        #region plan rendering

        /// <summary>
        /// currentRegelplanRow is set to null when nothing is selected, which makes pnlPlan_Paint
        /// fall back to RP_NIX. Refresh repaints immediately instead of waiting for the next paint
        /// message.
        /// </summary>
        private void SetCurrentRegelplanAndRedraw()
        {
            if (this.regelplanBindingSource.Current != null)
            {
                currentRegelplanRow = (BaustellensicherungDataSet.RegelplanRow)((DataRowView)this.regelplanBindingSource.Current).Row;
                this.pnlRegelplanHeader.Text = currentRegelplanRow.Kuerzel + " - " + currentRegelplanRow.Beschreibung;
            }
            else
            {
                currentRegelplanRow = null;
                this.pnlRegelplanHeader.Text = "Es ist noch kein Regelplan ausgewählt";
            }

            this.pnlPlan.Refresh();
        }

        /// <summary>
        /// Resizing refits the plan into pnlBG at the current zoom and redraws it.
        /// </summary>
        private void PlanGenerationForm_Resize(object sender, EventArgs e)
        {
            SetPlanSize();
            pnlPlan.Refresh();
        }
        private void pnlPlan_Paint(object sender, PaintEventArgs e)
        {
            // The SydeLio drawing size is set from the current panel size before every draw, so
            // the drawing always matches the zoomed panel.
            SydeLio.SydeLio.SetPlanSize(pnlPlan.Width, pnlPlan.Height);

            // With no selection the drawing uses RP_NIX. Otherwise the row ID is cast straight to
            // the Regelplan enum, so database IDs must match its values.
            Regelplan rp2draw = Regelplan.RP_NIX;
            if (currentRegelplanRow != null)
                rp2draw = (Regelplan)currentRegelplanRow.ID_regelplan;

            // The settings are rebuilt from the controls on each paint, so any control change
            // shows up on the next Refresh.
            SydeLio.SydeLio.DrawRegelplan(e.Graphics, GetABSSetings(), rp2draw, (float)diXTest.Value, (float)diYTest.Value);
        }
        #endregion

        #region plan interaction

        /// <summary>
        /// A new ABSSettings is built on each call. Text fields are copied only when they are not
        /// blank, and kilometre values only when the input holds a value, so ABSSettings keeps its
        /// own defaults otherwise.
        /// </summary>
        private SydeLio.ABSSettings GetABSSetings()
        {
            SydeLio.ABSSettings systemSettings = new SydeLio.ABSSettings();
            systemSettings.MainRegelplan = RPMainRegelplan.ToString();
            if (!string.IsNullOrEmpty(tbRoadname.Text))
                systemSettings.Strasse = tbRoadname.Text;
            if (diVonKM.ValueObject != null)
                systemSettings.KmVon = diVonKM.Value;
            if (diBisKM.ValueObject != null)
                systemSettings.KmBis = diBisKM.Value;

            systemSettings.LageBaustelle = lageBaustelle;
            // These four names are trimmed before use, while tbRoadname is copied untrimmed.
            if (!string.IsNullOrEmpty(tbRoadnameLeft.Text.Trim())) systemSettings.EinmuendendeStrasseLinksName = tbRoadnameLeft.Text.Trim();
            if (!string.IsNullOrEmpty(tbRoadnameRight.Text.Trim())) systemSettings.EinmuendendeStrasseRechtsName = tbRoadnameRight.Text.Trim();
            if (!string.IsNullOrEmpty(tbFahrtrichtungRechts.Text.Trim())) systemSettings.FahrtRichtungRechts = tbFahrtrichtungRechts.Text.Trim();
            if (!string.IsNullOrEmpty(tbFahrtrichtungLinks.Text.Trim())) systemSettings.FahrtRichtungLinks = tbFahrtrichtungLinks.Text.Trim();

            // Every option is read from its checkbox by footnote number, whether that checkbox is
            // currently visible or not. All these keys must exist in dictFussnotenCheckboxes.
            systemSettings.Option1VorwarnungErforderlich = dictFussnotenCheckboxes[1].Checked;
            systemSettings.Option2VorwarnungPersonMitWarnkleidung = dictFussnotenCheckboxes[2].Checked;
            systemSettings.Option6HandregelungErforderlich = dictFussnotenCheckboxes[6].Checked;
            systemSettings.Option7MarkierungUngueltig = dictFussnotenCheckboxes[7].Checked;
            systemSettings.Option8FallweiseHandregelungVZ = dictFussnotenCheckboxes[8].Checked;
            systemSettings.Option9FallweiseHandregelungAmpel = dictFussnotenCheckboxes[9].Checked;
            systemSettings.Option10VZQuerrinne = dictFussnotenCheckboxes[10].Checked;
            systemSettings.Option11Beschraenkung70 = dictFussnotenCheckboxes[11].Checked;
            systemSettings.Option12Beschraenkung30 = dictFussnotenCheckboxes[12].Checked;
            systemSettings.Option13BaustellenMarkierung = dictFussnotenCheckboxes[13].Checked;
            systemSettings.Option14ZusaetzlichesGefahrenzeichen = dictFussnotenCheckboxes[14].Checked;
            if(systemSettings.Option14ZusaetzlichesGefahrenzeichen)
                systemSettings.Option14Gefahrenzeichen = (Gefahrenzeichen)comboFussnote14.SelectedIndex;
            systemSettings.Option16Beschraenkung50 = dictFussnotenCheckboxes[16].Checked;
            systemSettings.Option17KennzeichnungSplittfahrbahn = dictFussnotenCheckboxes[17].Checked;
            systemSettings.Option19VorrangregelungÄndern = dictFussnotenCheckboxes[19].Checked;
            systemSettings.Option26ZusaetzlicheAbsicherung = dictFussnotenCheckboxes[26].Checked;
            systemSettings.Option98KurzfristigeAnhaltung = dictFussnotenCheckboxes[98].Checked;
            systemSettings.Option99HalteverboteErforderlich = dictFussnotenCheckboxes[99].Checked;
            // SelectedValue is unboxed to int only when footnote 100 is checked, and it must then
            // hold an int. When unchecked, the limit is 0.
            systemSettings.Option100BegrenzungVorBaustelle = dictFussnotenCheckboxes[100].Checked ? (int)comboFussnote100.SelectedValue : 0;

            return systemSettings;
        }

        private void sliderZoom_ValueChanged(object sender, EventArgs e)
        {
            // The slider value is a percentage, so 150 becomes a scale of 1.5.
            fScaleFactor = (float)sliderZoom.Value / 100;
            SetPlanSize();
            pnlPlan.Refresh();
        }

        private void SetPlanSize()
        {
            // Scrolling is reset first, so the Top and Left values below are set relative to the
            // unscrolled content of pnlBG.
            this.pnlBG.VerticalScroll.Value = 0;
            this.pnlBG.HorizontalScroll.Value = 0;

            int pnlAvailableWidth = pnlBG.Width;
            int pnlAvaibleHeight = pnlBG.Height;

            float fHeight = 0f;
            float fWidth = 0f;

            // The plan keeps a width-to-height ratio of 5:6 inside a 20-pixel margin. For a
            // 1000x800 area, the height is 780 and the width 650, which fits in 980. For a 600x900
            // area, the width is 580 and the height 696, which fits in 880.
            if (pnlAvailableWidth >= pnlAvaibleHeight)
            {
                fHeight = pnlAvaibleHeight - 20;
                fWidth = fHeight * 5f / 6f;
                if (fWidth > pnlAvailableWidth - 20)
                {
                    fWidth = pnlAvailableWidth - 20;
                    fHeight = fWidth / (5f / 6f);
                }
            }
            else
            {
                fWidth = pnlAvailableWidth - 20;
                fHeight = fWidth / (5f / 6f);
                if (fHeight > pnlAvaibleHeight - 20)
                {
                    fHeight = pnlAvaibleHeight - 20;
                    fWidth = fHeight * 5f / 6f;
                }
            }

            // The unscaled fit size is stored separately from the zoomed panel size.
            intPlanDefaultWidth = (int)fWidth;
            intPlanDefaultHeight = (int)fHeight;

            // At a scale of 1.5 the 650x780 plan becomes 975x1170.
            int iTargetPanelWidth = (int)(fWidth * fScaleFactor);
            int iTargetPanelHeight = (int)(fHeight * fScaleFactor);


            pnlPlan.Width = iTargetPanelWidth;
            pnlPlan.Height = iTargetPanelHeight;

            // Each axis is centred when the panel plus 10 fits, and otherwise placed at 10 so it
            // starts inside the scroll area. For example, 650x780 in 1000x800 fits, since 660 ≤
            // 1000 and 790 ≤ 800, giving Top 10 and Left 175.
            if (iTargetPanelWidth + 10 <= pnlAvailableWidth && iTargetPanelHeight + 10 <= pnlAvaibleHeight)
            {
                pnlPlan.Top = (pnlAvaibleHeight - pnlPlan.Height) / 2;
                pnlPlan.Left = (pnlAvailableWidth - pnlPlan.Width) / 2;
            }
            else if (iTargetPanelWidth + 10 > pnlAvailableWidth && iTargetPanelHeight + 10 <= pnlAvaibleHeight)
            {
                pnlPlan.Top = (pnlAvaibleHeight - pnlPlan.Height) / 2;
                pnlPlan.Left = 10;
            }
            else if (iTargetPanelWidth + 10 <= pnlAvailableWidth && iTargetPanelHeight + 10 > pnlAvaibleHeight)
            {
                pnlPlan.Top = 10;
                pnlPlan.Left = (pnlAvailableWidth - pnlPlan.Width) / 2;
            }
            else if (iTargetPanelWidth + 10 > pnlAvailableWidth && iTargetPanelHeight + 10 > pnlAvaibleHeight)
            {
                pnlPlan.Top = 10;
                pnlPlan.Left = 10;
            }
        }

        private void pnlBG_OnMouseZoom(object sender, MouseEventArgs e)
        {
            float oldScaleFactor = fScaleFactor;
            // One wheel notch, a Delta of 120, moves the slider by 24 units. The result is clamped
            // to the slider range.
            int newSliderZoomValue = (e.Delta / 5) + sliderZoom.Value;
            if (newSliderZoomValue > sliderZoom.Maximum)
            {
                newSliderZoomValue = sliderZoom.Maximum;
            }
            else if (newSliderZoomValue < sliderZoom.Minimum)
            {
                newSliderZoomValue = sliderZoom.Minimum;
            }
            // fScaleFactor is read after this assignment, so the ratio below is correct only if
            // setting the slider has already run sliderZoom_ValueChanged. If clamping leaves the
            // value unchanged, the ratio is 1.
            sliderZoom.Value = newSliderZoomValue;

            Point ptToCenterClient = pnlPlan.PointToClient(e.Location);
            float zoomFactorMultiply = fScaleFactor / oldScaleFactor;
            // The point under the mouse is scaled by the zoom ratio, which moves it to where it
            // lies on the resized panel, and CenterPointOnPlan then brings it to the centre of the
            // view.
            CenterPointOnPlan(new Point((int)(ptToCenterClient.X * zoomFactorMultiply), (int)(ptToCenterClient.Y * zoomFactorMultiply)));
        }

        /// <summary>
        /// Releasing any key leaves zoom mode, not only the Control key.
        /// </summary>
        private void pnlPlan_KeyUp(object sender, KeyEventArgs e)
        {
            pnlPlan.Cursor = Cursors.Default;
            this.bZoomMode = false;
        }

        private void pnlPlan_KeyDown(object sender, KeyEventArgs e)
        {
            // Key events reach pnlPlan only while it has focus, which pnlPlan_MouseEnter gives it.
            if (e.KeyCode == Keys.ControlKey)
            {
                pnlPlan.Cursor = zoomCursor;
                bZoomMode = true;
            }
        }

        private void pnlPlan_MouseEnter(object sender, EventArgs e)
        {
            pnlPlan.Focus();
        }

        private void pnlPlan_MouseDown(object sender, MouseEventArgs e)
        {
            // Panning starts only above 100 % zoom and outside zoom mode. pointMouse records the
            // grab point in pnlPlan coordinates.
            if (e.Button == MouseButtons.Left && fScaleFactor > 1f && !bZoomMode)
            {
                //Pan canvas
                pnlPlan.Cursor = Cursors.SizeAll;
                this.pointMouse = new System.Drawing.Point(e.X, e.Y);
                this.bTranslatePlan = true;
            }
            else if (bZoomMode)
            {
                //Zoom
                float oldScaleFactor = fScaleFactor;
                if (e.Button == MouseButtons.Left)
                {
                    // In zoom mode a left click adds 40 slider units and a right click subtracts
                    // 40. For example, 100 becomes 140, a ratio of 1.4, so a click at (200,300) is
                    // centred as (280,420).
                    int newSliderZoomValue = (40) + sliderZoom.Value;
                    if (newSliderZoomValue > sliderZoom.Maximum)
                    {
                        newSliderZoomValue = sliderZoom.Maximum;
                    }
                    else if (newSliderZoomValue < sliderZoom.Minimum)
                    {
                        newSliderZoomValue = sliderZoom.Minimum;
                    }
                    sliderZoom.Value = newSliderZoomValue;
                }
                else if (e.Button == MouseButtons.Right)
                {
                    int newSliderZoomValue = (-40) + sliderZoom.Value;
                    if (newSliderZoomValue > sliderZoom.Maximum)
                    {
                        newSliderZoomValue = sliderZoom.Maximum;
                    }
                    else if (newSliderZoomValue < sliderZoom.Minimum)
                    {
                        newSliderZoomValue = sliderZoom.Minimum;
                    }
                    sliderZoom.Value = newSliderZoomValue;
                }

                // Any other button in zoom mode leaves the slider as it is, so the ratio is 1 and
                // the view only centres on the clicked point.
                float zoomFactorMultiply = fScaleFactor / oldScaleFactor;
                CenterPointOnPlan(new Point((int)(e.X * zoomFactorMultiply), (int)(e.Y * zoomFactorMultiply)));
            }
        }
        private void pnlPlan_MouseMove(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left && bTranslatePlan)
            {
                // pointMouse stays fixed during the drag. Because e.Location is relative to
                // pnlPlan, which moves with the scroll, the difference is the distance still to
                // scroll.
                System.Drawing.Point difference = new System.Drawing.Point(e.Location.X - pointMouse.X, e.Location.Y - pointMouse.Y);
                // The AutoScrollPosition getter returns negative offsets while the setter takes
                // positive ones, hence the negation. Moving from (100,100) to (110,95) scrolls 10
                // left and 5 down, so the plan follows the mouse.
                pnlBG.AutoScrollPosition = new System.Drawing.Point(-pnlBG.AutoScrollPosition.X - difference.X, -pnlBG.AutoScrollPosition.Y - difference.Y);
            }
        }
        private void pnlPlan_MouseUp(object sender, MouseEventArgs e)
        {
            // The pan state is cleared only for the button that started it.
            if (e.Button == MouseButtons.Left && bTranslatePlan)
            {
                this.bTranslatePlan = false;
                this.pointMouse = Point.Empty;
                pnlPlan.Cursor = Cursors.Default;
            }
        }
        #endregion

        private void btnSavePlan_Click(object sender, EventArgs e)
        {
            
        }

        private void btnPlanSaveBase64String_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// BinaryFormatter asks this binder for every type named in the stream, and any type
        /// rejected here ends the whole load with a SerializationException.
        /// </summary>
        private sealed class PlanFileBinder : SerializationBinder
        {
            /// <summary>
            /// Only these generic definitions are accepted, besides the comparer types matched
            /// below.
            /// </summary>
            private static readonly Type[] allowedGenerics = { typeof(List<>), typeof(Dictionary<,>), typeof(KeyValuePair<,>) };

            public override Type BindToType(string assemblyName, string typeName)
            {
                // Passing false returns null for a name that cannot be resolved, and that null is
                // rejected like a disallowed type.
                Type type = Type.GetType(typeName + ", " + assemblyName, false);
                if (type == null || !IsAllowed(type))
                    throw new SerializationException("Unzulässiger Typ in Datei: " + typeName);
                return type;
            }

            private static bool IsAllowed(Type type)
            {
                // Arrays are judged by their element type, so int[][] reduces to int.
                if (type.IsArray) return IsAllowed(type.GetElementType());
                if (type.IsGenericType)
                {
                    Type def = type.GetGenericTypeDefinition();
                    // Dictionary's serialized data includes its comparer, so generic
                    // EqualityComparer types from the core library's System.Collections.Generic
                    // are accepted as well.
                    bool defAllowed = allowedGenerics.Contains(def) ||
                        (def.Assembly == typeof(object).Assembly && def.Namespace == "System.Collections.Generic" && def.Name.EndsWith("EqualityComparer`1"));
                    // Every type argument is checked recursively. Dictionary<string, List<int>>
                    // passes, while List<object> fails because object is not in any allowed group.
                    return defAllowed && type.GetGenericArguments().All(IsAllowed);
                }
                if (type.IsPrimitive || type.IsEnum || type == typeof(string) || type == typeof(decimal) ||
                    type == typeof(DateTime) || type == typeof(TimeSpan) || type == typeof(Guid) || type == typeof(GMap.NET.PointLatLng)) return true;
                // From the System.Drawing assembly only value types such as Color or Point pass,
                // and classes such as Bitmap are rejected.
                if (type.Assembly == typeof(Color).Assembly) return type.IsValueType;
                // Any type from the assembly of ConstructionSettings or of SydeLio.ABSSettings is
                // accepted.
                return type.Assembly == typeof(ConstructionSettings).Assembly || type.Assembly == typeof(SydeLio.ABSSettings).Assembly;
            }
        }

        private string ImageToBase64(Bitmap bmp)
        {
            // The image is encoded as PNG into memory, and the using block disposes the stream.
            // The bitmap stays owned by the caller and is not disposed here.
            using (System.IO.MemoryStream ms = new System.IO.MemoryStream())
            {
                // Convert Image to byte[]
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                byte[] imageBytes = ms.ToArray();

                // Convert byte[] to Base64 String
                return Convert.ToBase64String(imageBytes);
            }
        }

        private void RedrawPlan_OnValueChanged(object sender, EventArgs e)
        {
            // While bCallEventHandler is false, value changes neither repaint nor mark the plan as
            // changed, which lets code fill controls without setting bChangesMade.
            if(bCallEventHandler)
            {
                pnlPlan.Refresh();
                bChangesMade = true;
            }
        }
    }
}
