/*
 * Handles two parts of the main form: the footnote (Fußnote) controls and the chain of combo boxes
 * that choose Regelpläne for a work site. SetupFussnoten must run once. It registers each footnote
 * checkbox and help label under its footnote ID, fills the speed dropdown for footnote 100,
 * attaches tooltips built from the rows of ds.Fussnote, and then hides everything. The
 * decision-tree handlers run in a cascade: road type, then duration or Güterweg, then
 * mobile/stationary, then location, then remaining lane and foot/cycle path. Each step clears the
 * steps below it, refills lstCurrentRegelplans and sets RPMainRegelplan.
 * SetRegelplanFilterAndFussnoten then turns that list into the filter of regelplanBindingSource.
 * The shared flags bCallEventHandler, bChangesMade and bGueterweg link the handlers: the first
 * suppresses redraws and cascades during programmatic changes, and the second records unsaved
 * edits.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using SydeLio;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using Size = System.Drawing.Size;
using DevComponents.Editors;
using System.Data;
using System.Data.SqlClient;
using DevComponents.DotNetBar.SuperGrid;
using SD = System.Drawing;
using DevComponents.DotNetBar.SuperGrid.Style;
using DevComponents.DotNetBar.Rendering;
using DevComponents.Instrumentation;
using DevComponents.DotNetBar.Menus;
using PdfSharp.Pdf.IO;
using PdfSharp.Pdf;
using PdfSharp.Drawing;

namespace Baustellensicherung
{
    /// <summary>
    /// Das Hauptformular der ABS
    /// </summary>
    public partial class PlanGenerationForm : Office2007RibbonForm
    {
        #region Methoden

        /// <summary>
        /// Zentriert bei einem gezoomten Plan einen gegebenen Punkt im sichtbaren Bereich des Plans
        /// </summary>
        /// <param name="point">Der Mittelpunkt, der bei einem gezoomten Plan gezeigt werden soll</param>
        private void CenterPointOnPlan(Point point)
        {
            // A scale factor of exactly 1.0 means the plan is not zoomed, so the scroll position
            // is left unchanged.
            if (fScaleFactor == 1.0f)
                return;

            // Integer division, so an odd width such as 801 gives 400.
            int w = pnlBG.Width / 2;
            int h = pnlBG.Height / 2;

            // The offset is the point minus half the visible panel, so the point lands in the
            // middle of the view. For example, point (900, 600) in an 800×500 panel gives w = 400
            // and h = 250, so the scroll position is (500, 350). Math.Max keeps both values
            // non-negative.
            int x = Math.Max(0, point.X - w);
            int y = Math.Max(0, point.Y - h);

            // WinForms expects positive coordinates when setting AutoScrollPosition, even though
            // reading it back returns negated values.
            pnlBG.AutoScrollPosition = new Point(x, y);
        }

        /// <summary>
        /// Setzt die Events und Tooltips der Fußnoten, welche überall relevant sind
        /// </summary>
        private void SetupFussnoten()
        {
            //dictFussnotenCheckboxes und dictFussnotenLabels füllen
            dictFussnotenCheckboxes.Add(1, cbFussnote1);
            // The keys are footnote IDs, not positions, so numbers such as 3 to 5, 15, 18 and 20
            // to 25 are absent. Dictionary.Add throws on a duplicate key, so this method may run
            // only once per form instance.
            dictFussnotenCheckboxes.Add(2, cbFussnote2);
            dictFussnotenCheckboxes.Add(6, cbFussnote6);
            dictFussnotenCheckboxes.Add(7, cbFussnote7);
            dictFussnotenCheckboxes.Add(8, cbFussnote8);
            dictFussnotenCheckboxes.Add(9, cbFussnote9);
            dictFussnotenCheckboxes.Add(10, cbFussnote10);
            dictFussnotenCheckboxes.Add(11, cbFussnote11);
            dictFussnotenCheckboxes.Add(12, cbFussnote12);
            dictFussnotenCheckboxes.Add(13, cbFussnote13);
            dictFussnotenCheckboxes.Add(14, cbFussnote14);
            dictFussnotenCheckboxes.Add(16, cbFussnote16);
            dictFussnotenCheckboxes.Add(17, cbFussnote17);
            dictFussnotenCheckboxes.Add(19, cbFussnote19);
            dictFussnotenCheckboxes.Add(26, cbFussnote26);
            dictFussnotenCheckboxes.Add(98, cbFussnote98);
            dictFussnotenCheckboxes.Add(99, cbFussnote99);
            dictFussnotenCheckboxes.Add(100, cbFussnote100);
           

            // The labels use the same keys as the checkboxes, so a footnote's checkbox and its
            // help label are found by the same ID.
            dictFussnotenLabels.Add(1, lblHelpFussnote1);
            dictFussnotenLabels.Add(2, lblHelpFussnote2);
            dictFussnotenLabels.Add(6, lblHelpFussnote6);
            dictFussnotenLabels.Add(7, lblHelpFussnote7);
            dictFussnotenLabels.Add(8, lblHelpFussnote8);
            dictFussnotenLabels.Add(9, lblHelpFussnote9);
            dictFussnotenLabels.Add(10, lblHelpFussnote10);
            dictFussnotenLabels.Add(11, lblHelpFussnote11);
            dictFussnotenLabels.Add(12, lblHelpFussnote12);
            dictFussnotenLabels.Add(13, lblHelpFussnote13);
            dictFussnotenLabels.Add(14, lblHelpFussnote14);
            dictFussnotenLabels.Add(16, lblHelpFussnote16);
            dictFussnotenLabels.Add(17, lblHelpFussnote17);
            dictFussnotenLabels.Add(19, lblHelpFussnote19);
            dictFussnotenLabels.Add(26, lblHelpFussnote26);
            dictFussnotenLabels.Add(98, lblHelpFussnote98);
            dictFussnotenLabels.Add(99, lblHelpFussnote99);
            dictFussnotenLabels.Add(100, lblHelpFussnote100);

            //Manuelles Dropdown bei Fußnote 100 einfügen
            DataTable dt = new DataTable();
            // The untyped Name column defaults to string. The ID column holds the speed itself, so
            // choosing "70 km/h Beschränkung" makes SelectedValue 70.
            dt.Columns.Add("ID", typeof(Int32));
            dt.Columns.Add("Name");
            dt.Rows.Add(50, "50 km/h Beschränkung");
            dt.Rows.Add(60, "60 km/h Beschränkung");
            dt.Rows.Add(70, "70 km/h Beschränkung");
            dt.Rows.Add(80, "80 km/h Beschränkung");
            dt.Rows.Add(90, "90 km/h Beschränkung");
            comboFussnote100.DataSource = dt;
            comboFussnote100.ValueMember = "ID";
            comboFussnote100.DisplayMember = "Name";
            // Preselects the first row, 50 km/h.
            comboFussnote100.SelectedIndex = 0;

            // Each row's ID_fussnote indexes both dictionaries directly, so a row whose ID is not
            // one of the 18 registered keys throws KeyNotFoundException. The table and the
            // dictionaries must list the same IDs.
            foreach (BaustellensicherungDataSet.FussnoteRow row in ds.Fussnote)
            {
                //damit der von mir überschriebene Text-Setter angesprochen wird.
                dictFussnotenCheckboxes[row.ID_fussnote].Text = row.Kurzbeschreibung;
                // A "|" in Beschreibung marks a line break, so "A|B" is shown as two lines.
                string sTooltip = row.Beschreibung.Replace("|", "\r\n");
                // Width and height are read independently. A null column leaves that dimension at
                // 0 while the other can still be set.
                Size tooltipSize = new Size(0, 0);
                if (!row.IsTooltip_breiteNull())
                    tooltipSize.Width = row.Tooltip_breite;
                if (!row.IsTooltip_hoeheNull())
                    tooltipSize.Height = row.Tooltip_hoehe;
                
                // The two branches build the same SuperTooltipInfo and differ only in the image
                // argument.
                if (row.IsTooltip_bildNull())
                {
                    superTooltip.SetSuperTooltip(dictFussnotenLabels[row.ID_fussnote], new SuperTooltipInfo(
                        row.Kurzbeschreibung,
                        "", sTooltip,
                        null, null, eTooltipColor.Yellow, true, false, tooltipSize));
                }
                else
                {
                    // GDI+ needs the source stream to stay open for the lifetime of an image made
                    // by Image.FromStream. Copying it into a new Bitmap lets the MemoryStream be
                    // disposed at the end of the using block.
                    using (var ms = new MemoryStream(row.Tooltip_bild))
                    {
                        Image returnImage = new Bitmap(Image.FromStream(ms));
                        superTooltip.SetSuperTooltip(dictFussnotenLabels[row.ID_fussnote], new SuperTooltipInfo(
                            row.Kurzbeschreibung,
                            "", sTooltip,
                            returnImage, null, eTooltipColor.Yellow, true, false, tooltipSize));
                    }
                }
            }

            // The footnote checkboxes, labels, both footnote combos and the header panel all start
            // hidden.
            SetAllFussnotenVisibility(false);

        }

        /// <summary>
        /// Eventhandler für Checkboxen von Fußnoten. Ereignis für PDF-Regelplanung
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbFussnote_CheckedChanged(object sender, EventArgs e)
        {
            // bCallEventHandler is set to false while code changes controls programmatically (see
            // comboDauer_SelectedIndexChanged). During those changes a footnote toggle neither
            // redraws the plan nor marks the document as changed.
            if (bCallEventHandler)
            {
                // Refresh repaints pnlPlan immediately, so the drawing reflects the new footnote
                // state.
                pnlPlan.Refresh();
                bChangesMade = true;
            }
        }

        /// <summary>
        /// Setzt die Fußnote 10 auf sichtbar abhängig vom State von Fußnote 12. Nur visible lässt die .Checked-Eigenschaft der CheckBox auf false
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbFussnote12_CheckedChanged(object sender, EventArgs e)
        {
            tlpFussnoten.SuspendLayout();
            // Footnote 10 is offered only when footnote 12 is checked and the current Regelplan's
            // Kuerzel is LF5 or LO5. With no current Regelplan it stays hidden. Hiding it leaves
            // its Checked value untouched.
            if (cbFussnote12.Checked && currentRegelplanRow != null
                && (currentRegelplanRow.Kuerzel == "LF5" || currentRegelplanRow.Kuerzel == "LO5"))
            {
                cbFussnote10.Visible = true;
                lblHelpFussnote10.Visible = true;
            }
            else
            {
                cbFussnote10.Visible = false;
                lblHelpFussnote10.Visible = false;
            }

            // Resuming with true performs the layout that was deferred while both visibility
            // changes were applied.
            tlpFussnoten.ResumeLayout(true);

            // The visibility of footnote 10 is updated even while handlers are suppressed. Only
            // the redraw and the change flag depend on bCallEventHandler.
            if (bCallEventHandler)
            {
                pnlPlan.Refresh();
                bChangesMade = true;
            }
        }

        /// <summary>
        /// Schaltet die Maßeingabe bei Fußnote 14 frei
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbFussnote14_CheckedChanged(object sender, EventArgs e)
        {
            // Each toggle, on or off, resets the measurement choice to the first item. The combo
            // therefore needs at least one item, or setting index 0 throws
            // ArgumentOutOfRangeException.
            comboFussnote14.ItemHeight = 24;
            comboFussnote14.Visible = cbFussnote14.Checked;
            comboFussnote14.SelectedIndex = 0;
            if (bCallEventHandler)
            {
                pnlPlan.Refresh();
                bChangesMade = true;
            }
        }

        /// <summary>
        /// Setzt die Maßeingabefelder bei Fußnote 14 auf nicht visible, wenn auch die FN invisibel wird
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbFussnote14_VisibleChanged(object sender, EventArgs e)
        {
            // The combo is shown only while its footnote checkbox is both checked and visible.
            // Hiding an already checked footnote 14 also hides its measurement combo.
            comboFussnote14.Visible = cbFussnote14.Checked && cbFussnote14.Visible;           
        }

        private void cbFussnote100_CheckedChanged(object sender, EventArgs e)
        {
            comboFussnote100.Visible = cbFussnote100.Checked;
            // Each toggle resets the speed choice to the first row, 50 km/h.
            comboFussnote100.SelectedIndex = 0;
            if(bCallEventHandler)
            {
                pnlPlan.Refresh();
                bChangesMade = true;
            }
            
        }

        /// <summary>
        /// Setzt die Combobox der Fußnote 100 an bzw. aus wenn die Fussnote an oder aus genommen wird
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbFussnote100_VisibleChanged(object sender, EventArgs e)
        {
            // This mirrors the footnote 14 rule: the speed combo is shown only while footnote 100
            // is checked and visible.
            comboFussnote100.Visible = cbFussnote100.Checked && cbFussnote100.Visible;
        }

        /// <summary>
        /// Abhängig zur Fußnote 17 wird der entsprechende Regelplan der List<Regelplan> hinzugefügt oder entfernt
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void cbFussnote17_CheckedChanged(object sender, EventArgs e)
        {
            // The change flag depends on bCallEventHandler, but the list update below runs either
            // way.
            if (bCallEventHandler)
                bChangesMade = true;

            if (cbFussnote17.Checked)
            {
                // The Contains check keeps RP_L7D in the list at most once. This matters because
                // comboLage_SelectedIndexChanged can also add it for a mobile work site.
                if (!lstCurrentRegelplans.Contains(Regelplan.RP_L7D))
                    lstCurrentRegelplans.Add(Regelplan.RP_L7D);
            }
            else if (lstCurrentRegelplans.Contains(Regelplan.RP_L7D))
                lstCurrentRegelplans.Remove(Regelplan.RP_L7D);

            // Rebuilding the filter also hides every footnote, because
            // SetRegelplanFilterAndFussnoten starts by calling SetAllFussnotenVisibility(false).
            SetRegelplanFilterAndFussnoten();
        }

        /// <summary>
        /// Event, welcher Fußnoten dahingehend aktualisiert, falls eine Auswahl der Fußnote angepasst wurde, welche Fußnoten gültig sind
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboFussnote_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Shared by the footnote combo boxes. It marks a change and redraws, but only when the
            // change comes from the user.
            if (bCallEventHandler)
            {
                bChangesMade = true;
                pnlPlan.Refresh();
            }
        }

        /// <summary>
        /// Setz alle FN auf unsichtbar bzw. entsprechend des übergebenen Parameters sichtbar
        /// </summary>
        /// <param name="isVisible">abbzhängig zu dieser Variablen werden alle FN sichtbar/unsichtbar gesetzt</param>
        private void SetAllFussnotenVisibility(bool isVisible)
        {
            // isVisible affects only the checkboxes, labels and the two combos. The header panel
            // is hidden in either case.
            pnlFussnotenHeader.Visible = false;
            tlpFussnoten.SuspendLayout();
            foreach (KeyValuePair<long, CheckBoxX> entry in dictFussnotenCheckboxes)
            {
                entry.Value.Visible = isVisible;
            }
            foreach (KeyValuePair<long, LabelX> entry in dictFussnotenLabels)
            {
                entry.Value.Visible = isVisible;
            }
            // These are set straight from isVisible, whether or not footnote 14 or 100 is checked.
            comboFussnote14.Visible = isVisible;
            comboFussnote100.Visible = isVisible;
            tlpFussnoten.ResumeLayout(true);
        }

        /// <summary>
        /// Setzt die Regelpläne des Gridviews auf die Regelpläne, die im List<Regelplan> vorhanden sind
        /// </summary>
        private void SetRegelplanFilterAndFussnoten()
        {
            // Builds a DataView filter from the enum values in lstCurrentRegelplans. For two plans
            // whose values are 5 and 12, the loop produces "ID_regelplan IN (5,12," and the
            // trailing comma is then removed, giving "ID_regelplan IN (5,12)".
            string sFilter = "";
            //alle FN unsichtbar setzen
            SetAllFussnotenVisibility(false);
            if (lstCurrentRegelplans.Count > 0)
            {
                sFilter = "ID_regelplan IN (";
                foreach (Regelplan rp in lstCurrentRegelplans)
                {
                    sFilter += ((int) rp).ToString() + ",";
                }
                // Removing the last character is valid because Count > 0 guarantees at least one
                // value and its trailing comma.
                sFilter = sFilter.Remove(sFilter.Length - 1);
                sFilter += ")";
                regelplanBindingSource.Filter = sFilter;
                // Selects the first row that passes the new filter.
                regelplanBindingSource.Position = 0; 
                
                // The grid is rearranged before the loop so its rows reflect the new filter.
                sgRegelplan.ArrangeGrid(true);

                foreach (GridRow gridRow in sgRegelplan.PrimaryGrid.Rows)
                {
                    // Each grid row is bound to a DataRowView, and its Row is cast to the typed
                    // RegelplanRow. Single() requires every row to have exactly one cell and
                    // throws otherwise. The description becomes that cell's InfoText.
                    BaustellensicherungDataSet.RegelplanRow row = (BaustellensicherungDataSet.RegelplanRow) ((DataRowView) gridRow.DataItem).Row;
                    gridRow.Cells.Single().InfoText = row.Beschreibung;
                }

            }
            else
            {
                // An empty list yields a filter that matches no row, as long as no ID_regelplan
                // equals -1, so the grid shows nothing.
                regelplanBindingSource.Filter = "ID_regelplan = -1";
            }

        }

        /// <summary>
        /// Zeichnet Änderungen in den Versionsdaten der Arbeitsstelle mit in das Regelplanungsbild ein
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void diKM_ValueChanged(object sender, EventArgs e)
        {
            // In Güterweg mode, changes to the kilometre value do not redraw the plan.
            if (bCallEventHandler && !bGueterweg)
                pnlPlan.Refresh();
        }

        #region Entscheidungsbaum
        /// <summary>
        /// Setzt die sichtbaren Comboboxen entsprechend der Auswahl im Dropdown zurück.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboRoadType_SelectedIndexChanged(object sender, EventArgs e)
        {
            //Initialisierung des Regelplan-SplitterPanels (weil durch Klick in das Dropdown ausgelöst)
            //Fehlschlag kommt z.B. wenn in Lage-BX Orts- oder Freiland ausgewählt wird ...
            //... und direkt danach die Straßenart gewechselt wird. D.h. es soll zurückgesetzt werden.
            ResetRegelplanSelection();

            // Every road-type change starts by clearing the junction and roundabout options and
            // hiding the detour combo.
            cbEinmuendungLinks.Checked = false;
            cbEinmuendungRechts.Checked = false;
            cbKreisverkehr.Checked = false;
            comboUmleitung.Visible = false;

            if (comboRoadType.SelectedItem != null)
            {
                // Landstraße continues with the duration combo and Güterweg with its own combo.
                // Setting SelectedIndex to -1 clears the follow-up choice, which raises its
                // SelectedIndexChanged if a value was selected and so resets the steps below it.
                if (comboRoadType.SelectedItem.Equals(ciLandstrasse))
                {
                    comboDauer.Visible = true;
                    comboDauer.SelectedIndex = -1;
                    comboGueterweg.Visible = false;
                    comboGueterweg.SelectedIndex = -1;
                    // bGueterweg is read by diKM_ValueChanged to suppress redraws in Güterweg
                    // mode.
                    bGueterweg = false;
                }
                else if (comboRoadType.SelectedItem.Equals(ciGueterweg))
                {
                    comboDauer.Visible = false;
                    comboDauer.SelectedIndex = -1;
                    comboGueterweg.Visible = true;
                    comboGueterweg.SelectedIndex = -1;
                    bGueterweg = true;
                }
            }
            else
            {
                // With no road type chosen, every follow-up control is hidden and cleared.
                comboDauer.Visible = false;
                comboDauer.SelectedIndex = -1;
                comboGueterweg.Visible = false;
                comboGueterweg.SelectedIndex = -1;
                cbEinmuendungRechts.Visible = false;
                cbEinmuendungLinks.Visible = false;
                tbFahrtrichtungLinks.Visible = false;
                tbFahrtrichtungRechts.Visible = false;
                bGueterweg = false;
            }
        }

        /// <summary>
        /// Auswahl des Regelplans bei Stadt / Güterweg
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboGueterweg_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Set unconditionally, even for programmatic changes, because this handler does not
            // check bCallEventHandler.
            bChangesMade = true;
            // The remaining-lane width is enabled by default. GW1A, GW1B, GW2, GW3A, GW3B, GW4 and
            // GW7 disable it, while GW5A, GW5B and GW6 leave it editable.
            diBreiteRestfahrbahn.Enabled = true;

            if (comboGueterweg.SelectedItem != null)
            {
                //evtl. nach Auswahl der anderen Dropdowns neue Situation, ...
                //... Regelpläne dann wieder zurücksetzen.
                ResetRegelplanSelection(false);

                object selected = comboGueterweg.SelectedItem;
                // Each Güterweg item adds exactly one Regelplan and makes it RPMainRegelplan. An
                // item that matches none of these leaves the list as the reset left it.
                if (selected.Equals(ciGW1A))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L15);
                    RPMainRegelplan = Regelplan.RP_L15;
                    diBreiteRestfahrbahn.Enabled = false;
                }

                else if (selected.Equals(ciGW1B))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L16);
                    RPMainRegelplan = Regelplan.RP_L16;
                    diBreiteRestfahrbahn.Enabled = false;
                }
                else if (selected.Equals(ciGW2))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L17);
                    RPMainRegelplan = Regelplan.RP_L17;
                    diBreiteRestfahrbahn.Enabled = false;
                }

                else if (selected.Equals(ciGW3A))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L18);
                    RPMainRegelplan = Regelplan.RP_L18;
                    diBreiteRestfahrbahn.Enabled = false;
                }
                else if (selected.Equals(ciGW3B))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L20);
                    RPMainRegelplan = Regelplan.RP_L20;
                    diBreiteRestfahrbahn.Enabled = false;
                }
                else if (selected.Equals(ciGW4))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L21);
                    RPMainRegelplan = Regelplan.RP_L21;
                    diBreiteRestfahrbahn.Enabled = false;
                }
                else if (selected.Equals(ciGW5A))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L22);
                    RPMainRegelplan = Regelplan.RP_L22;
                }
                else if (selected.Equals(ciGW5B))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L23);
                    RPMainRegelplan = Regelplan.RP_L23;

                }
                else if (selected.Equals(ciGW6))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L24);
                    RPMainRegelplan = Regelplan.RP_L24;
                    
                }
                else if (selected.Equals(ciGW7))
                {
                    lstCurrentRegelplans.Add(Regelplan.RP_L2);
                    RPMainRegelplan = Regelplan.RP_L2;
                    diBreiteRestfahrbahn.Enabled = false;
                }
                // The two junction options exclude each other: each is shown only while the other
                // is unchecked, so checking "rechts" hides "links".
                cbEinmuendungLinks.Visible = !cbEinmuendungRechts.Checked;
                cbEinmuendungRechts.Visible = !cbEinmuendungLinks.Checked;
                cbKreisverkehr.Visible = false;

                // The filter must be applied before Position is set to 0, so that position means
                // the first filtered row. The redraw comes last so it uses that selection.
                SetRegelplanFilterAndFussnoten();
                regelplanBindingSource.Position = 0;
                SetCurrentRegelplanAndRedraw();
            }
            else
            {
                cbEinmuendungLinks.Visible = false;
                cbEinmuendungRechts.Visible = false;
                cbKreisverkehr.Visible = false;
            }
        }

        #region Dauer
        /// <summary>
        /// Kurzzeit/Langzeit Kreuzung
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboDauer_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Changing the duration clears the mobile/stationary choice and hides the detour combo
            // before the new branch is set up.
            bChangesMade = true;
            comboWanderbaustelle.SelectedIndex = -1;
            comboUmleitung.Visible = false;

            if (comboDauer.SelectedItem != null)
            {
                //Langzeitbaustelle (Kuerzel "L")
                if (comboDauer.SelectedItem.Equals(ciLongDuration))
                {
                    comboWanderbaustelle.Visible = false;
                    comboLage.Visible = true;
                    comboLage.SelectedIndex = -1;
                    // The handler flag is turned off so that changing comboFussRadweg's items does
                    // not run comboFussRadweg_SelectedIndexChanged, which returns early while the
                    // flag is false.
                    bCallEventHandler = false;

                    //Fußverkehr

                    //Fuß- oder Radweg grundsätzlich vorhanden
                    //Felder für Vorbeigehen und Trennung hinzufügen
                    if (!comboFussRadweg.Items.Contains(ciGR5))
                        comboFussRadweg.Items.Insert(2, ciGR5);
                    if (!comboFussRadweg.Items.Contains(ciGR4))
                        comboFussRadweg.Items.Insert(2, ciGR4);
                    if (!comboFussRadweg.Items.Contains(ciGR3))
                        comboFussRadweg.Items.Insert(2, ciGR3);

                    bCallEventHandler = true;

                    cbGehUndRadweg.Visible = false;
                    cbOeffis.Visible = false;
                    // For long-term sites no Regelplan is chosen yet. The choice waits for the
                    // location and remaining-lane steps.
                    ResetRegelplanSelection();
                }
                //Kurzzeitbaustelle ("KF", "KM" oder "MO")
                else
                {
                    comboWanderbaustelle.Visible = true;
                    comboLage.Visible = false;
                    comboLage.SelectedIndex = -1;
                    cbGehUndRadweg.Visible = false;

                    // The same suppression as in the long-term branch covers the removal of the
                    // three long-term-only foot/cycle options.
                    bCallEventHandler = false;

                    //Fußverkehr
                    if (comboFussRadweg.Items.Contains(ciGR3))
                        comboFussRadweg.Items.Remove(ciGR3);
                    if (comboFussRadweg.Items.Contains(ciGR4))
                        comboFussRadweg.Items.Remove(ciGR4);
                    if (comboFussRadweg.Items.Contains(ciGR5))
                        comboFussRadweg.Items.Remove(ciGR5);

                    bCallEventHandler = true;
                }
            }
            else
            {
                // With no duration chosen, the location and remaining-lane steps are hidden.
                comboWanderbaustelle.Visible = false;
                comboLage.Visible = false;
                comboLage.SelectedIndex = -1;
                comboRestfahrbahn.Visible = false;
            }
        }

        /// <summary>
        /// Kurzzeit Stationär / Wanderbaustelle
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboWanderbaustelle_SelectedIndexChanged(object sender, EventArgs e)
        {
            // A new mobile/stationary choice clears the location, which cascades into
            // comboLage_SelectedIndexChanged.
            bChangesMade = true;
            cbOeffis.Visible = false;
            comboLage.SelectedIndex = -1;
            tbFahrtrichtungLinks.Visible = false;
            tbFahrtrichtungRechts.Visible = false;

            if (comboWanderbaustelle.SelectedItem != null)
            {
                comboLage.Visible = true;
            }
            else
            {
                // With the choice cleared, footnotes are hidden along with the later steps.
                SetAllFussnotenVisibility(false);
                comboLage.Visible = false;
                comboRestfahrbahn.Visible = false;
            }
        }
        #endregion

        #region Landstraße
        /// <summary>
        /// Landstrasse - Ortsdurchfahrt / Freiland
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboLage_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The remaining-lane choice is cleared first so a new location never keeps a lane
            // choice made for the old one.
            bChangesMade = true;
            comboRestfahrbahn.SelectedIndex = -1;
            comboUmleitung.Visible = false;

            if (comboLage.SelectedItem != null)
            {
                #region Trennung Stadt / Land

                // Maps the selected item to lageBaustelle. If no item matches, the previous value
                // stays.
                if (comboLage.SelectedItem.Equals(ciOrtsgebiet))
                    lageBaustelle = BaustelleLage.Ortsgebiet;

                else if (comboLage.SelectedItem.Equals(ciFreiland))
                    lageBaustelle = BaustelleLage.Freiland;

                else if (comboLage.SelectedItem.Equals(ciOrtUndFreiland))
                    lageBaustelle = BaustelleLage.OrtUndFreiland;

                #endregion

                #region Kurzzeitbaustelle

                // Both comboDauer and comboWanderbaustelle (for short duration) must have a
                // selection when a location is chosen, or these Equals calls throw
                // NullReferenceException. comboLage is only made visible after those earlier
                // steps.
                if (comboDauer.SelectedItem.Equals(ciShortDuration))
                {
                    comboRestfahrbahn.Visible = false;
                    if (comboWanderbaustelle.SelectedItem.Equals(ciStationaer))
                    {
                        cbOeffis.Visible = true;
                        cbArbeitsstelleInAbzweigenderStrasse.Visible = false;
                        cbEinmuendungLinks.Visible = false;
                        cbEinmuendungRechts.Visible = false;
                        cbKreisverkehr.Visible = false;
                        comboRestfahrbahn.Visible = false;
                        tbFahrtrichtungLinks.Visible = true;
                        tbFahrtrichtungRechts.Visible = true;

                        // For a stationary site the list is rebuilt directly. Freiland gives K1,
                        // Ortsgebiet K2, and OrtUndFreiland K1 plus K2 with K2 as the main plan.
                        // RP_K7 is always added last, so Ortsgebiet ends as [K2, K7].
                        lstCurrentRegelplans.Clear();
                        switch (lageBaustelle)
                        {
                            case BaustelleLage.Freiland:
                                lstCurrentRegelplans.Add(Regelplan.RP_K1);
                                RPMainRegelplan = Regelplan.RP_K1;
                                break;
                            case BaustelleLage.Ortsgebiet:
                                lstCurrentRegelplans.Add(Regelplan.RP_K2);
                                RPMainRegelplan = Regelplan.RP_K2;
                                break;
                            case BaustelleLage.OrtUndFreiland:
                                lstCurrentRegelplans.Add(Regelplan.RP_K1);
                                lstCurrentRegelplans.Add(Regelplan.RP_K2);
                                RPMainRegelplan = Regelplan.RP_K2;
                                break;
                        }
                        lstCurrentRegelplans.Add(Regelplan.RP_K7);
                        SetRegelplanFilterAndFussnoten();
                    }
                    else if (comboWanderbaustelle.SelectedItem.Equals(ciWanderbaustelle))
                    {
                        cbOeffis.Visible = true;
                        tbFahrtrichtungLinks.Visible = false;
                        tbFahrtrichtungRechts.Visible = false;
                        // For a mobile site the list is reset, then filled with KM1 and/or KM2 by
                        // the same location rule, and RP_L7D is added last.
                        ResetRegelplanSelection(false);

                        switch (lageBaustelle)
                        {
                            case BaustelleLage.Freiland:
                                lstCurrentRegelplans.Add(Regelplan.RP_KM1);
                                RPMainRegelplan = Regelplan.RP_KM1;
                                break;
                            case BaustelleLage.Ortsgebiet:
                                lstCurrentRegelplans.Add(Regelplan.RP_KM2);
                                RPMainRegelplan = Regelplan.RP_KM2;
                                break;
                            case BaustelleLage.OrtUndFreiland:
                                lstCurrentRegelplans.Add(Regelplan.RP_KM1);
                                lstCurrentRegelplans.Add(Regelplan.RP_KM2);
                                RPMainRegelplan = Regelplan.RP_KM2;
                                break;
                        }

                        lstCurrentRegelplans.Add(Regelplan.RP_L7D);
                        SetRegelplanFilterAndFussnoten();
                    }

                }
                #endregion
                #region Langzeitbaustelle
                else
                {
                    cbGehUndRadweg.Visible = false;
                    cbOeffis.Visible = false;
                    tbFahrtrichtungLinks.Visible = false;
                    tbFahrtrichtungRechts.Visible = false;
                    comboRestfahrbahn.Visible = true;
                    // For long-term sites the Regelplan is chosen only after a remaining-lane
                    // option is selected.
                    ResetRegelplanSelection();
                }

                #endregion
            }
            else
            {
                comboRestfahrbahn.Visible = false;
                // nix marks that no location is chosen.
                lageBaustelle = BaustelleLage.nix;
                cbGehUndRadweg.Checked = false;
                cbOeffis.Visible = false;
                SetAllFussnotenVisibility(false);
            }
        }
        #endregion
        #region Landstraße-Freiland

        /// <summary>
        /// Landstraße-Freiland restlicher Fahrbahn
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboRestfahrbahn_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The temporary-lane option is hidden and unchecked on every change and is not
            // re-shown in this handler.
            bChangesMade = true;
            cbBehelfsfahrbahn.Visible = false;
            cbBehelfsfahrbahn.Checked = false;

            if (comboRestfahrbahn.SelectedIndex != -1)
            {
                cbOeffis.Visible = true;
                cbArbeitsstelleInAbzweigenderStrasse.Visible = true;
                // The same mutual exclusion of the two junction checkboxes applies here.
                cbEinmuendungLinks.Visible = !cbEinmuendungRechts.Checked;
                cbEinmuendungRechts.Visible = !cbEinmuendungLinks.Checked;
                cbGehUndRadweg.Visible = true;
                tbFahrtrichtungRechts.Visible = true;
                tbFahrtrichtungLinks.Visible = true;
            }
            else
            {
                cbArbeitsstelleInAbzweigenderStrasse.Visible = false;
                cbEinmuendungLinks.Visible = false;
                cbEinmuendungRechts.Visible = false;
                cbKreisverkehr.Visible = false;
                cbGehUndRadweg.Visible = false;
                tbFahrtrichtungRechts.Visible = false;
                tbFahrtrichtungLinks.Visible = false;
            }
            // The tree is traversed and the plan redrawn even when the lane choice was cleared.
            TraverseDescisionTree();
            SetCurrentRegelplanAndRedraw();
        }

        /// <summary>
        /// Setzt den dazu passenden Regelplan anhand der Auswahl von verschiedenen Faktoren (GehUndRadweg ist dabei wichtig)
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void SetNewPlanCombination(object sender, EventArgs e)
        {
            // A generic handler for several controls. It does not check bCallEventHandler, so
            // programmatic changes also re-run the tree.
            bChangesMade = true;
            TraverseDescisionTree();
            SetCurrentRegelplanAndRedraw();
        }

        /// <summary>
        /// Einstiegspunkt für Regelplanwahl via Entscheidungsbaum
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboFussRadweg_SelectedIndexChanged(object sender, EventArgs e)
        {
            // This returns early while comboDauer_SelectedIndexChanged inserts or removes items.
            if (!bCallEventHandler)
                return;

            bChangesMade = true;

            // A remaining-lane choice means the long-term path, which uses the decision tree.
            // Otherwise the short-term stationary list is rebuilt with the same rules as in
            // comboLage_SelectedIndexChanged.
            if (comboRestfahrbahn.SelectedItem != null)
            {
                TraverseDescisionTree();
                SetCurrentRegelplanAndRedraw();
            }
            else
            {
                lstCurrentRegelplans.Clear();

                switch (lageBaustelle)
                {
                    case BaustelleLage.Freiland:
                        lstCurrentRegelplans.Add(Regelplan.RP_K1);
                        RPMainRegelplan = Regelplan.RP_K1;

                        break;
                    case BaustelleLage.Ortsgebiet:
                        lstCurrentRegelplans.Add(Regelplan.RP_K2);
                        RPMainRegelplan = Regelplan.RP_K2;

                        break;
                    case BaustelleLage.OrtUndFreiland:
                        lstCurrentRegelplans.Add(Regelplan.RP_K1);
                        // For OrtUndFreiland the second assignment overwrites this one, so
                        // RPMainRegelplan ends as RP_K2.
                        RPMainRegelplan = Regelplan.RP_K1;

                        lstCurrentRegelplans.Add(Regelplan.RP_K2);
                        RPMainRegelplan = Regelplan.RP_K2;

                        break;
                }
                lstCurrentRegelplans.Add(Regelplan.RP_K7);

                //Überprüfen, ob wir Gehweg und Radweg einzeichnen
                SetGehUndRadwegRegelplan();
                SetRegelplanFilterAndFussnoten();
            }
        }
        #endregion
        #region Landstraße-Ortsdurchfahrt
        /// <summary>
        /// Landstraße-Ortsdurchfahrt restlicher Fahrbahn
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void comboUmleitung_SelectedIndexChanged(object sender, EventArgs e)
        {
            //Aufruf eines Programmierten Event-Handlings
            if (!bCallEventHandler)
                return;

            // Unlike the other steps, this one updates the list and the filter but does not call
            // SetCurrentRegelplanAndRedraw.
            bChangesMade = true;

            SetUmleitungRegelplan();
            SetRegelplanFilterAndFussnoten();
        }
        #endregion

        #endregion
        #endregion
    }
}
