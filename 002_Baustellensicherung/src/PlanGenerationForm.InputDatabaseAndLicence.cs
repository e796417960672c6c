/*
 * Loads a saved construction-site record into the plan form's input controls and map, and handles
 * the form's database, postal-code lookup, licence and information buttons. SetInput copies each
 * field of baustellenSettings into the controls while bCallEventHandler is false and map
 * invalidation is held. It then re-enables handlers and replays the tooltip and junction handlers,
 * so that dependent controls and the map match the loaded values. SaveDB and LoadDB copy whole
 * SQLite files between a user-chosen path and the working database, and loading can be preceded by
 * a backup. The postal-code and town fields look each other up in plzDataSet, and proxy results
 * from the licence helper are applied to the static GMap provider settings.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using GMap.NET;
using GMap.NET.MapProviders;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.Shapes;
using MigraDoc.Rendering;
using Svg;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm : Office2007RibbonForm
    {
        /// <summary>
        /// Pushes the current baustellenSettings into every input control, the map view, the start
        /// and end markers, the selection rectangle and the construction-field polygon.
        /// baustellenSettings must be set before the call. It also writes the field's fill and pen
        /// options into Properties.Settings, so the call changes application settings as well as
        /// the form.
        /// </summary>
        private void SetInput()
        {
            // A null settings object throws before any control is changed, so the form is never
            // left half filled from a missing record.
            if (this.baustellenSettings == null)
            {
                throw new Exception("Error in SetInput(): ConstructionSettings object is null!");
            }

            // Kept false while controls are assigned, so that handlers which check this flag see
            // it as false during loading. It is set back to true only near the end.
            this.bCallEventHandler = false;

            this.tbBeschreibung.Text = this.baustellenSettings.BaustellenName;
            this.tbAdditionalInfo.Text = this.baustellenSettings.BaustellenBeschreibung;
            this.dtiStart.Value = this.baustellenSettings.StartDate;
            this.dtiEnd.Value = this.baustellenSettings.EndDate;
            this.iiNumWorkingDays.Value = this.baustellenSettings.NumWorkingDays;
            this.iiPLZ.Value = this.baustellenSettings.ZIP;
            this.tbOrt.Text = this.baustellenSettings.Ort;
            this.tbRoadname.Text = this.baustellenSettings.RoadName;

            // A value of -1 means no kilometre was stored. Setting ValueObject to null leaves the
            // input empty instead of showing -1; for example, StartKm = -1 gives a blank field and
            // StartKm = 12.5 shows 12.5.
            if (this.baustellenSettings.StartKm == -1)
            {
                this.diVonKM.ValueObject = null;
            }
            else
            {
                this.diVonKM.Value = this.baustellenSettings.StartKm;
            }

            if (this.baustellenSettings.EndKm == -1)
            {
                this.diBisKM.ValueObject = null;
            }
            else
            {
                this.diBisKM.Value = this.baustellenSettings.EndKm;
            }

            // House numbers use the same -1 means empty rule as the kilometre fields above.
            if (this.baustellenSettings.StartNumber == -1)
            {
                this.iiHausnummerFrom.ValueObject = null;
            }
            else
            {
                this.iiHausnummerFrom.Value = this.baustellenSettings.StartNumber;
            }
            if (this.baustellenSettings.EndNumber == -1)
            {
                this.iiHausnummerTo.ValueObject = null;
            }
            else
            {
                this.iiHausnummerTo.Value = this.baustellenSettings.EndNumber;
            }
            this.tbKreuzungFrom.Text = this.baustellenSettings.StartText;
            this.tbKreuzungTo.Text = this.baustellenSettings.EndText;
            this.diLengthBaufeld.Value = this.baustellenSettings.LengthBaufeld;
            this.diWidthBaufeld.Value = this.baustellenSettings.WidthBaufeld;
            this.diBreiteStrasse.Value = this.baustellenSettings.WidthRoad;
            this.diBreiteRestfahrbahn.Value = this.baustellenSettings.RestWidthRoad;
            this.dtiArbeitszeitFrom.Value = this.baustellenSettings.StartTimeOfWork;
            this.dtiArbeitszeitTo.Value = this.baustellenSettings.EndTimeOfWork;
            this.cbArbeitszeitSonntag.Checked = this.baustellenSettings.WorkOnWeekends;
            this.tbBaufuehrerName.Text = this.baustellenSettings.SupervisorName;
            this.tbBaufuehrerTelefon.Text = this.baustellenSettings.SupervisorDaytimePhone;
            this.tbBaufuehrerTelefonArbeitsfrei.Text = this.baustellenSettings.SupervisorPrivatePhone;
            // Stored indices are applied unchanged. Each value must lie inside its combo's item
            // range, or -1, otherwise the assignment throws.
            this.comboRoadType.SelectedIndex = this.baustellenSettings.IndexArtStrasse;
            this.comboGueterweg.SelectedIndex = this.baustellenSettings.IndexGueterweg;
            this.comboDauer.SelectedIndex = this.baustellenSettings.IndexDauer;
            this.comboWanderbaustelle.SelectedIndex = this.baustellenSettings.IndexArtBaustelle;
            this.comboLage.SelectedIndex = this.baustellenSettings.IndexLage;
            this.comboRestfahrbahn.SelectedIndex = this.baustellenSettings.IndexRestfahrbahn;

            this.cbOeffis.Checked = this.baustellenSettings.PublicTransport;
            this.cbBehelfsfahrbahn.Checked = this.baustellenSettings.Behelfsfahrbahn;
            this.cbArbeitsstelleInAbzweigenderStrasse.Checked = this.baustellenSettings.AbzweigendeStrasse;
            this.cbEinmuendungRechts.Checked = this.baustellenSettings.EinmuendendeStrasseRechts;
            this.rbEinmuendungRechtsAmpel.Checked = this.baustellenSettings.EinmuendendeStrasseRechtsAmpel;
            this.tbRoadnameRight.Text = this.baustellenSettings.EinmuendendeStrasseRechtsName;
            this.cbEinmuendungLinks.Checked = this.baustellenSettings.EinmuendendeStrasseLinks;
            this.rbEinmuendungLinksAmpel.Checked = this.baustellenSettings.EinmuendendeStrasseLinksAmpel;
            this.tbRoadnameLeft.Text = this.baustellenSettings.EinmuendendeStrasseLinksName;
            this.cbKreisverkehr.Checked = this.baustellenSettings.Kreisverkehr;
            this.cbGehUndRadweg.Checked = this.baustellenSettings.GehUndRadwege;
            this.comboFussRadweg.SelectedIndex = this.baustellenSettings.IndexGehUndRadweg;
            this.comboUmleitung.SelectedIndex = this.baustellenSettings.IndexUmleitung;
            this.cbUmleitungVorrangaenderung.Checked = this.baustellenSettings.UmleitungVorrangaenderungErforderlich;
            this.cbFussnote1.Checked = this.baustellenSettings.Fussnote1;
            this.cbFussnote2.Checked = this.baustellenSettings.Fussnote2;
            this.cbFussnote6.Checked = this.baustellenSettings.Fussnote6;
            this.cbFussnote7.Checked = this.baustellenSettings.Fussnote7;
            this.cbFussnote8.Checked = this.baustellenSettings.Fussnote8;
            this.cbFussnote9.Checked = this.baustellenSettings.Fussnote9;
            this.cbFussnote11.Checked = this.baustellenSettings.Fussnote11;
            this.cbFussnote12.Checked = this.baustellenSettings.Fussnote12;
            this.cbFussnote13.Checked = this.baustellenSettings.Fussnote13;
            this.cbFussnote14.Checked = this.baustellenSettings.Fussnote14;
            this.comboFussnote14.SelectedIndex = this.baustellenSettings.IndexFussnote14;
            this.cbFussnote16.Checked = this.baustellenSettings.Fussnote16;
            this.cbFussnote17.Checked = this.baustellenSettings.Fussnote17;
            this.cbFussnote19.Checked = this.baustellenSettings.Fussnote19;
            this.cbFussnote26.Checked = this.baustellenSettings.Fussnote26;
            this.cbFussnote98.Checked = this.baustellenSettings.Fussnote98;
            this.cbFussnote99.Checked = this.baustellenSettings.Fussnote99;
            // Fussnote100 is a number, not a flag. Any nonzero value checks the box, and the same
            // number is then used as the combo's SelectedValue; 0 leaves the box unchecked.
            this.cbFussnote100.Checked = this.baustellenSettings.Fussnote100 != 0;
            this.comboFussnote100.SelectedValue = this.baustellenSettings.Fussnote100;
            this.tbFahrtrichtungRechts.Text = this.baustellenSettings.FahrtrichtungRechteSpur;
            this.tbFahrtrichtungLinks.Text = this.baustellenSettings.FahrtrichtungLinkeSpur;

            // Holds map redraws while zoom, provider, position and markers change. The
            // CBShowMarkerTooltips_CheckedChanged call further down ends with map.Refresh, which
            // draws the result once.
            this.map.HoldInvalidation = true;
            this.map.Zoom = this.baustellenSettings.MapZoom;
            // F0 drops the fraction, so a zoom of 14.0 is shown as "Zoom: 14".
            this.lblMapZoom.Text = string.Format("Zoom: {0:F0}", this.map.Zoom);
            this.cbMapType.SelectedIndex = this.baustellenSettings.IndexMapProvider;
            this.map.Position = this.baustellenSettings.MapPosition;
            // PointLatLng.Empty marks a marker that was never placed. A stored position shows the
            // marker and turns its button into the delete version; no position hides the marker
            // and restores the set image and tooltip.
            if (this.baustellenSettings.StartMarkerPosition != PointLatLng.Empty)
            {
                this.markerStart.Position = this.baustellenSettings.StartMarkerPosition;
                this.markerStart.IsVisible = true;
                this.btnBaustelleSetStart.Image = Properties.Resources.BaustelleDelete32;
                this.SetTooltipStartMarkerButton(false);
            }
            else
            {
                this.markerStart.Position = PointLatLng.Empty;
                this.markerStart.IsVisible = false;
                this.btnBaustelleSetStart.Image = Properties.Resources.Baustelle32;
                this.SetTooltipStartMarkerButton(true);
            }
            // The end marker follows the same Empty means not placed rule as the start marker.
            if (this.baustellenSettings.EndMarkerPosition != PointLatLng.Empty)
            {
                this.markerEnd.Position = this.baustellenSettings.EndMarkerPosition;
                this.markerEnd.IsVisible = true;
                this.btnBaustelleSetEnd.Image = Properties.Resources.BauarbeitenEndeDelete32;
                this.SetTooltipEndMarkerButton(false);
            }
            else
            {
                this.markerEnd.Position = PointLatLng.Empty;
                this.markerEnd.IsVisible = false;
                this.btnBaustelleSetEnd.Image = Properties.Resources.BaustelleEnde32;
                this.SetTooltipEndMarkerButton(true);
            }
            // Only one of the two radio buttons is checked, and the other is expected to clear as
            // part of the same group.
            if (this.baustellenSettings.MapLandscapeOrientation)
            {
                this.rbQuerformat.Checked = true;
            }
            else
            {
                this.rbHochformat.Checked = true;
            }
            if (this.baustellenSettings.MapShowTooltips)
            {
                this.cbShowMarkerTooltips.Checked = true;
            }
            else
            {
                this.cbShowMarkerTooltips.Checked = false;
            }
            // Called directly so the marker tooltip mode matches the restored checkbox. The call
            // also performs the map refresh after the held invalidation.
            this.CBShowMarkerTooltips_CheckedChanged(null, null);

            // A selection is restored only when both corners are stored. RectLatLng takes the
            // top-left corner, a width in longitude and a height in latitude. For example,
            // top-left (48.2, 16.3) and bottom-right (48.1, 16.4) give width 16.4 − 16.3 = 0.1 and
            // height 48.2 − 48.1 = 0.1.
            if (!this.baustellenSettings.SelectionTopLeftPosition.IsEmpty && !this.baustellenSettings.SelectionBottomRightPosition.IsEmpty)
            {
                this.map.SelectedArea = new RectLatLng(this.baustellenSettings.SelectionTopLeftPosition.Lat,
                                                        this.baustellenSettings.SelectionTopLeftPosition.Lng,
                                                        this.baustellenSettings.SelectionBottomRightPosition.Lng - this.baustellenSettings.SelectionTopLeftPosition.Lng,
                                                        this.baustellenSettings.SelectionTopLeftPosition.Lat - this.baustellenSettings.SelectionBottomRightPosition.Lat);
            }
            else
            {
                this.map.SelectedArea = RectLatLng.Empty;
            }


            // in den Settings werden zusätzlich die Parameter in Properties.Settings gespeichert bzw geladen, da sonst nach einem Planneuladen aus der Datenbank die Vorgaben der zuletzt verwendeten Baufeldberandung verwendet werden!!!
            Properties.Settings.Default.BaufeldUseHatchBrush = this.baustellenSettings.MapBaufeldUseHatchBrush;
            // These values are copied before SetBaufeldPolygonColor runs below. The polygon
            // colours therefore come from the loaded record and not from whatever was last stored
            // in the settings.
            Properties.Settings.Default.BaufeldBackColor = this.baustellenSettings.MapBaufeldBackColor;
            Properties.Settings.Default.BaufeldBackColorAlpha = this.baustellenSettings.MapBaufeldBackColorAlpha;
            Properties.Settings.Default.BaufeldForeColor = this.baustellenSettings.MapBaufeldForeColor;
            Properties.Settings.Default.BaufeldForeColorAlpha = this.baustellenSettings.MapBaufeldForeColorAlpha;
            Properties.Settings.Default.BaufeldHatchStyle = this.baustellenSettings.MapBaufeldHatchStyle;
            Properties.Settings.Default.BaufeldPenColor = this.baustellenSettings.MapBaufeldPenColor;
            Properties.Settings.Default.BaufeldPenWidth = this.baustellenSettings.MapBaufeldPenWidth;
            // The rectangle, the free polygon and their vertex markers are cleared first, so a
            // previously loaded field does not remain beside the new one. The drawing button is
            // unchecked so that no edit mode stays active.
            this.polygonBaufeldRect.ClearPolygon();
            this.polygonBaufeld.Points.Clear();
            this.baufeldMarkerOverlay.Markers.Clear();
            this.btnMapBaufeld.Checked = false;
            // The same point list, MapBaufeldPolygonPoints, feeds both modes. In rectangle mode it
            // is passed together with the stored rotation; in polygon mode it becomes vertices
            // with one marker each.
            if (this.baustellenSettings.MapBaufeldRectangle)
            {
                this.rbMapBaufeldRectangle.Checked = true;
                this.polygonBaufeldRect.SetPointsAndRotation(this.baustellenSettings.MapBaufeldPolygonPoints, this.baustellenSettings.MapBaufeldRectangleRotation);
            }
            else
            {
                this.rbMapBaufeldPolygon.Checked = true;

                // Each vertex gets a matching marker in baufeldMarkerOverlay, so points and
                // markers stay paired one to one in the same order.
                foreach (PointLatLng point in this.baustellenSettings.MapBaufeldPolygonPoints)
                {
                    this.polygonBaufeld.Points.Add(point);
                    this.baufeldMarkerOverlay.Markers.Add(GetPolygonMarker(point));
                }
                // Recomputes the polygon's screen positions after its points were replaced, so it
                // is drawn where the loaded coordinates lie.
                this.map.UpdatePolygonLocalPosition(this.polygonBaufeld);
            }
            this.cbBaufeldAutoSize.Checked = this.baustellenSettings.MapBaufeldAutoSize;
            // Runs after both the settings copy and the polygon rebuild, so that the colour is
            // applied to the shape that was just loaded.
            this.SetBaufeldPolygonColor();

            // Handlers are enabled again before the two junction handlers are replayed below, so
            // that those calls act on the loaded checkbox states.
            this.bCallEventHandler = true;
            this.tabControlMain.SelectedTab = this.tabItemRegelplan;
            // Invoked directly with null arguments to update the controls that depend on the
            // junction checkboxes. Only the checkbox states were assigned above.
            this.cbEinmuendungRechts_CheckedChanged(null, null);
            this.cbEinmuendungLinks_CheckedChanged(null, null);
        }

        /// <summary>
        /// Keeps the remaining road width consistent when the construction-field width changes. For
        /// example, a road width of 7.0 and a field width of 3.5 give a remaining width of 3.5.
        /// When the field is as wide as the road or wider, the remaining width is left unchanged.
        /// </summary>
        private void diBreiteBaufeld_ValueChanged(object sender, EventArgs e)
        {
            if (this.diBreiteStrasse.Value > this.diWidthBaufeld.Value)
            {
                this.diBreiteRestfahrbahn.Value = this.diBreiteStrasse.Value - this.diWidthBaufeld.Value;
            }
            // The change flag is set on every call, even when the remaining width was not
            // recalculated.
            this.bChangesMade = true;
        }

        private void btnSaveDB_Click(object sender, EventArgs e)
        {
            this.SaveDB();
        }

        /// <summary>
        /// Copies the working database file to a path the user picks. It returns true only when the
        /// copy succeeded. A cancelled dialog or a failed copy returns false, which btnLoadDB_Click
        /// uses to decide whether a load may follow a requested backup.
        /// </summary>
        private bool SaveDB()
        {
            bool bResult = false;

            this.saveFileDialog.Filter = "SQLite Datenbanken (*.db) | *.db";
            this.saveFileDialog.Title = "Baustellen Datenbank speichern unter...";
            // The file name is cleared so the dialog does not suggest the name from an earlier
            // save.
            this.saveFileDialog.FileName = "";
            if (this.saveFileDialog.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    // The working database is located by joining the database directory with the
                    // file name held in the application settings. LoadDB uses the same path as the
                    // target of an import.
                    string databaseFilename = Path.Combine(DatabaseManager.GetDatabaseDirectory(), Properties.Settings.Default.ABSDatabaseName);
                    // Overwrite is true, so an existing backup file at the chosen path is replaced
                    // without a further prompt.
                    File.Copy(databaseFilename, this.saveFileDialog.FileName, true);
                    MessageBox.Show("Die Datenbank wurde erfolgreich gesichert!", "FSV-ABS",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information);
                    bResult = true;
                }
                catch (Exception ex)
                {
                    MessageBox.Show("Fehler beim Speichern der Datenbank:" + Environment.NewLine + ex.Message, "FSV-ABS",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }

            return bResult;
        }


        /// <summary>
        /// Lets the user choose a database file that will replace the working database. Before
        /// that, it asks whether to save a backup first.
        /// </summary>
        private void btnLoadDB_Click(object sender, EventArgs e)
        {
            this.openFileDialog.Filter = "SQLite Datenbanken (*.db) | *.db";
            this.openFileDialog.Title = "Baustellen Datenbank laden...";
            this.openFileDialog.FileName = "";
            if (this.openFileDialog.ShowDialog() == DialogResult.OK)
            {
                // Cancel, or any unexpected result, aborts. No loads straight away. Yes falls
                // through, so that the backup runs first.
                switch (MessageBoxEx.Show("<font color = 'red'><b>ACHTUNG!</b></font> Alle Daten der vorhandenen Datenbank gehen "
                     + "unwiderruflich verloren! Wollen Sie die vorhandene Datenbank vorher sichern?",
                   "FSV-ABS", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning))
                {
                    case DialogResult.Cancel:
                        return;
                    case DialogResult.No:
                        this.LoadDB(openFileDialog.FileName);
                        return;
                    case DialogResult.Yes:
                        break;
                    default:
                        return;
                }

                // The load goes ahead only when the backup copy succeeded. A cancelled or failed
                // save leaves the working database untouched.
                if (this.SaveDB())
                {
                    this.LoadDB(openFileDialog.FileName);
                }
            }
        }

        /// <summary>
        /// Overwrites the working database with the file at fn and then reloads the form's tables
        /// from it. If the copy throws, FillTables is skipped and only an error message is shown.
        /// </summary>
        private void LoadDB(string fn)
        {
            try
            {
                string databaseFilename = DatabaseManager.GetDatabaseDirectory();
                databaseFilename = Path.Combine(databaseFilename, Properties.Settings.Default.ABSDatabaseName);
                // Overwrite is true, so the current working database is replaced in full by the
                // chosen file.
                File.Copy(fn, databaseFilename, true);

                // Must run after the copy, otherwise the form would keep showing data from the
                // replaced file.
                this.FillTables();

                MessageBox.Show("Die Datenbank wurde erfolgreich importiert!", "FSV-ABS",
                                MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                MessageBox.Show("Fehler beim Laden der Datenbank:" + Environment.NewLine + ex.Message, "FSV-ABS",
                    MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Opens a link from a super tooltip through the shell. Any exception from starting it is
        /// ignored, so the form stays open.
        /// </summary>
        private void superTooltip_MarkupLinkClick(object sender, MarkupLinkClickEventArgs e)
        {
            try
            {
                Process.Start(e.HRef);
            }
            catch (Exception) { }
        }

        /// <summary>
        /// Switches both markers between always showing their tooltip and showing it only on
        /// mouse-over. SetInput also calls it to apply the loaded state and to refresh the map.
        /// </summary>
        private void CBShowMarkerTooltips_CheckedChanged(object sender, EventArgs e)
        {
            // Invalidation is held so the two mode changes are drawn together by the Refresh call
            // at the end.
            this.map.HoldInvalidation = true;

            this.markerStart.ToolTipMode = cbShowMarkerTooltips.Checked ? MarkerTooltipMode.Always : MarkerTooltipMode.OnMouseOver;
            this.markerEnd.ToolTipMode = cbShowMarkerTooltips.Checked ? MarkerTooltipMode.Always : MarkerTooltipMode.OnMouseOver;

            this.map.Refresh();
        }

        /// <summary>
        /// Fills the town from the entered postal code using plzDataSet. One match fills the town,
        /// no match shows an error, and several matches let the user choose.
        /// </summary>
        private void iiPLZ_ButtonCustomClick(object sender, EventArgs e)
        {
            int plz = this.iiPLZ.Value;

            // A value of 0 is treated as no postal code entered, and nothing happens.
            if (plz != 0)
            {
                // Abfrage, ob die PLZ in der Datenbank eindeutig einem Ort zugeordnet ist
                EnumerableRowCollection<PLZDataSet.PLZRow> possiblePLZ = this.plzDataSet.PLZ.Where(x => x.PLZ == plz);
                // Exactly one row means the town is unique. It is filled in, and any validation
                // error on the town field is cleared.
                if (possiblePLZ.Count() == 1)
                {
                    this.tbOrt.Text = possiblePLZ.Single().Ort;
                    this.errorProvider.SetError(this.tbOrt, "");
                }
                else if (possiblePLZ.Count() == 0)
                {
                    MessageBoxEx.Show($"Es konnte kein Ort mit der Postleitzahl {plz} gefunden werden!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                else
                {
                    // Several towns share the code. The selection form gets the town names and the
                    // code; only an OK result fills the town and clears its error.
                    using (PLZSelectionForm ps = new PLZSelectionForm(possiblePLZ.Select<PLZDataSet.PLZRow, string>(x => x.Ort).ToList(), plz))
                    {
                        ps.StartPosition = FormStartPosition.CenterParent;
                        if (ps.ShowDialog(this) == DialogResult.OK)
                        {
                            this.tbOrt.Text = ps.SelectedOrt;
                            this.errorProvider.SetError(this.tbOrt, "");
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Finds the postal code for the entered town in plzDataSet, first by exact name and then
        /// by substring. At each stage, one hit fills the code and several hits open a selection
        /// form.
        /// </summary>
        private void tbOrt_ButtonCustomClick(object sender, EventArgs e)
        {
            if (!string.IsNullOrWhiteSpace(this.tbOrt.Text))
            {
                // The text is lowercased and trimmed, and rows are compared lowercased, so " Graz
                // " and "graz" are the same query.
                string ort = this.tbOrt.Text.ToLower().Trim();
                EnumerableRowCollection<PLZDataSet.PLZRow> possiblePLZ = this.plzDataSet.PLZ.Where(x => x.Ort.ToLower().Equals(ort));
                if (possiblePLZ.Count() == 1)
                {
                    this.iiPLZ.Value = possiblePLZ.Single().PLZ;
                    this.errorProvider.SetError(this.iiPLZ, "");
                }
                else if (possiblePLZ.Count() > 0)
                {
                    // Several rows with exactly this town name; the user picks one of their codes,
                    // and only OK fills the field.
                    using (PLZSelectionForm ps = new PLZSelectionForm(possiblePLZ.Select(x => x.PLZ).ToList(), ort))
                    {
                        if (ps.ShowDialog() == DialogResult.OK)
                        {
                            this.iiPLZ.Value = ps.SelectedPLZ;
                            this.errorProvider.SetError(this.iiPLZ, "");
                        }
                    }
                }
                else if (possiblePLZ.Count() == 0)
                {
                    // With no exact match, a town whose lowercased name contains the text counts
                    // as a hit. For example, "linz" also matches a name that contains "linz"
                    // inside a longer name.
                    possiblePLZ = this.plzDataSet.PLZ.Where(x => x.Ort.ToLower().Contains(ort));
                    if (possiblePLZ.Count() == 1)
                    {
                        this.iiPLZ.Value = possiblePLZ.Single().PLZ;
                        this.errorProvider.SetError(this.iiPLZ, "");
                    }
                    else if (possiblePLZ.Count() == 0)
                    {
                        // Shown only when neither the exact nor the substring search found any
                        // row.
                        MessageBoxEx.Show($"Es konnte keine Postleitzahl für den Ort {ort} gefunden werden!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                    else
                    {
                        using (PLZSelectionForm ps = new PLZSelectionForm(possiblePLZ.Select(x => x.PLZ).ToList(), ort))
                        {
                            if (ps.ShowDialog() == DialogResult.OK)
                            {
                                this.iiPLZ.Value = ps.SelectedPLZ;
                                this.errorProvider.SetError(this.iiPLZ, "");
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Opens the checklist PDF stored next to the executable with the shell's default handler.
        /// A missing file and a failed start each produce their own error message.
        /// </summary>
        private void btnShowChecklistPDF_Click(object sender, EventArgs e)
        {
            string filename = Path.Combine(Application.StartupPath, "ABS_Checkliste_Baustellen.pdf");
            if (File.Exists(filename))
            {
                try
                {
                    Process.Start(filename);
                }
                catch (Exception ex)
                {
                    MessageBoxEx.Show($"Die Datei {filename} konnte nicht geöffnet werden!\r\n{ex.Message}", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
            else
            {
                MessageBoxEx.Show($"Die Datei {filename} konnte nicht gefunden werden!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        #region FSVLizenz Buttons

        /// <summary>
        /// Runs the licence deletion helper for the key "FSVABS". Only its CurrentLizenzGeloescht
        /// flag is read afterwards, and any exception is ignored.
        /// </summary>
        private void btnLizenzLizenz_Click(object sender, EventArgs e)
        {
            try
            {
                using (ZalveVan.clsLizenzDelete frmLicence = new ZalveVan.clsLizenzDelete("FSVABS"))
                {
                    if (frmLicence.CurrentLizenzGeloescht)
                    {
                        MessageBoxEx.Show("Die FSV-ABS Lizenz wurde erfolgreich gelöscht!\r\nDas Programm wird beendet!",
                                        "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        // After a successful deletion the form is closed, as the message tells the
                        // user.
                        this.Close();
                    }
                }
            }
            catch (Exception) { }
        }

        /// <summary>
        /// Runs the licence renewal helper for the same key and confirms success when
        /// CurrentLizenzRenew is true. Any exception is ignored.
        /// </summary>
        private void BtnLizenzVerlaengern_Click(object sender, EventArgs e)
        {
            try
            {
                using (ZalveVan.clsLizenzRenew frmLicence = new ZalveVan.clsLizenzRenew("FSVABS"))
                {
                    if (frmLicence.CurrentLizenzRenew)
                    {
                        MessageBoxEx.Show("Die FSV-ABS Lizenz wurde erfolgreich verlängert!",
                                        "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                }
            }
            catch (Exception) { }
        }

        /// <summary>
        /// Shows the online test dialog modally, owned by this form, and disposes it when it
        /// closes.
        /// </summary>
        private void btnLizenzTestOnline_Click(object sender, EventArgs e)
        {
            using (ZalveVan.frmZalveVanTesten frmLicenceTest = new ZalveVan.frmZalveVanTesten())
            {
                frmLicenceTest.ShowDialog(this);
            }
        }                                 

        /// <summary>
        /// Creates the proxy helper for the licence key and hands it to SetMapProxySettings. The
        /// using block disposes the helper only after its values have been applied.
        /// </summary>
        private void btnLizenzProxy_Click(object sender, EventArgs e)
        {
            using (ZalveVan.clsLizenzProxy frmLicenceProxy = new ZalveVan.clsLizenzProxy("FSVABS"))
            {
                this.SetMapProxySettings(frmLicenceProxy);
            }
        }

        /// <summary>
        /// Only an empty proxy server changes OptionsMapProxy and reapplies it. A non-empty server
        /// sets the proxy object and credentials used by the map providers.
        /// </summary>
        private void SetMapProxySettings(ZalveVan.clsLizenzProxy proxyForm)
        {
            try
            {
                // A null or empty server counts as no proxy. The stored map proxy option is set to
                // NoProxyServer before SetMapProxy runs.
                if (string.IsNullOrEmpty(proxyForm.ProxyServer))
                {
                    Properties.Settings.Default.OptionsMapProxy = Utilities.ProxyOption.NoProxyServer;
                    this.SetMapProxy();
                }
                else
                {
                    // The server string is passed unchanged to WebProxy, which throws on a
                    // malformed address; that case ends in the catch block below.
                    WebProxy webProxy = new WebProxy(proxyForm.ProxyServer);
                    // An auth type of "0" means the system's default credentials. Any other value
                    // uses the entered user and password.
                    if (proxyForm.ProxyAuthType != "0")
                    {
                        webProxy.UseDefaultCredentials = false;
                        NetworkCredential networkCredential = new NetworkCredential(proxyForm.ProxyUser, proxyForm.ProxyPassword);
                        webProxy.Credentials = networkCredential;
                        // GMapProvider.WebProxy and Credential are static, so they affect every
                        // map provider and not only the current map.
                        GMapProvider.WebProxy = webProxy;
                        GMapProvider.Credential = networkCredential;
                    }
                    else
                    {
                        webProxy.UseDefaultCredentials = true;
                        GMapProvider.WebProxy = webProxy;
                        // The provider credential is cleared so that a user and password set
                        // earlier are not sent together with the default credentials.
                        GMapProvider.Credential = null;
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBoxEx.Show("Fehler beim Anwenden der Proxyeinstellungen:\r\n" + ex.Message, "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            // Settings are saved even when building the proxy threw.
            Properties.Settings.Default.Save();
        }

        /// <summary>
        /// Button 'Zugriffsrechte für AppData prüfen' wurde geklickt
        /// </summary>
        /// <param name="sender">Objekt, welches den Event ausgelöst hat</param>
        /// <param name="e">enthält die Ereignisdaten</param>
        private void btnLizenzTestDataDirectory_Click(object sender, EventArgs e)
        {
            // Shows the folder-permission test dialog modally, owned by this form.
            using (ZalveVan.frmDBPfadACLTesten frmTestDBPath = new ZalveVan.frmDBPfadACLTesten())
            {
                frmTestDBPath.ShowDialog(this);
            }
        }
        #endregion

        #region Einstellungen/Info
        /// <summary>
        /// Button 'Fehler oder Problem mailen' wurde geklickt
        /// </summary>
        /// <param name="sender">Objekt, welches den Event ausgelöst hat</param>
        /// <param name="e">enthält die Ereignisdaten</param>
        private void btnFSVSendProblem_Click(object sender, EventArgs e)
        {
            // Passes a mailto link with a fixed subject to the shell, which opens the default mail
            // program. Any exception, for example when no mail program is registered, is ignored.
            try
            {
                Process.Start("mailto:office@publisher.example?subject=ABS-Problemmeldung");
            }
            catch (Exception) { }
        }

        /// <summary>
        /// Link-Button wurde geklickt
        /// </summary>
        /// <param name="sender">Objekt, welches den Event ausgelöst hat</param>
        /// <param name="e">enthält die Ereignisdaten</param>
        private void btnFSVOpenLink_Click(object sender, EventArgs e)
        {
            // Shared handler for several link buttons; the button's Tag chooses the page. A button
            // without a Tag does nothing.
            ButtonItem btnItem = (ButtonItem)sender;
            if (btnItem.Tag == null)
            {
                return;
            }
            string tag = btnItem.Tag.ToString();
            try
            {
                // A tag that matches no case opens nothing. "Publikationen" and
                // "AuthentischeInterpretationen" both open the same address, and any error from
                // starting the browser is ignored.
                switch (tag)
                {
                    case "ServiceAbo":
                        Process.Start("http://www.publisher.example/default.aspx?loc=aboservice");
                        break;
                    case "Newsletter":
                        Process.Start("http://www.publisher.example/default.aspx?loc=newsletter");
                        break;
                    case "Shop":
                        Process.Start("http://www.publisher.example/default.aspx?loc=shop");
                        break;
                    case "Veranstaltungen":
                        Process.Start("http://www.publisher.example/default.aspx?loc=veranstaltungen");
                        break;
                    case "Publikationen":
                        Process.Start("http://www.publisher.example/default.aspx?loc=publikationen");
                        break;
                    case "RVE":
                        Process.Start("http://www.publisher.example/default.aspx?loc=rve");
                        break;
                    case "RVS":
                        Process.Start("http://www.publisher.example/default.aspx?loc=rvs");
                        break;
                    case "WoerterbuchVerkehrswesen":
                        Process.Start("http://www.publisher.example/default.aspx?loc=woerterbuch");
                        break;
                    case "Leistungsbeschreibungen":
                        Process.Start("http://www.publisher.example/default.aspx?loc=leistung");
                        break;
                    case "AuthentischeInterpretationen":
                        Process.Start("http://www.publisher.example/default.aspx?loc=publikationen");
                        break;
                    case "Organisation":
                        Process.Start("http://www.publisher.example/default.aspx?loc=organisation");
                        break;
                }
            }
            catch (Exception) { }
        }

        /// <summary>
        /// Button 'Info' wurde geklickt
        /// </summary>
        /// <param name="sender">Objekt, welches den Event ausgelöst hat</param>
        /// <param name="e">enthält die Ereignisdaten</param>
        private void btnInfoInfo_Click(object sender, EventArgs e)
        {
            // Shows the info dialog modally, centred over this form, and disposes it when it
            // closes.
            using (InfoForm infoForm = new InfoForm())
            {
                infoForm.StartPosition = FormStartPosition.CenterParent;
                infoForm.ShowDialog(this);
            }
        }
        #endregion
    }
}
