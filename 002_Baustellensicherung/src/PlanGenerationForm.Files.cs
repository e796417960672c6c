/*
 * Checks the construction-site form input, copies it between the form controls and a
 * Utilities.ConstructionSettings object, and saves or loads that object as a binary .abs file.
 * NewFile and OpenFile use bChangesMade to decide whether to offer saving first, then go through
 * SaveFileAs or SaveFile before ResetAllInput or LoadFile. SaveFile calls StoreInput to fill
 * baustellenSettings from the controls and then serializes it. LoadFile deserializes into
 * baustellenSettings and calls SetInput to push the values back into the controls. After a
 * successful save or load, saveFileName, the window title, the change flag and the recent-file
 * list in the application settings are updated together.
 */
using System;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Runtime.Serialization.Formatters.Binary;
using System.Security.Cryptography;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using GMap.NET;
using GMap.NET.MapProviders;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using PdfSharp.Pdf;
using PdfSharp.Drawing;
using PdfSharp.Pdf.IO;
using Svg;


namespace Baustellensicherung
{
    public partial class PlanGenerationForm : Office2007RibbonForm
    {
        #region Helper Methods
        /// <summary>
        /// Some checks stop at the first blocking problem and return false at once. The
        /// required-field checks instead collect every empty field in the errorProvider, so all of
        /// them are marked in one pass. The date and start/end position checks run only once
        /// everything before them has passed, so the user sees at most one summary error box per
        /// call.
        /// </summary>
        private bool ValidateInputData()
        {
            bool isValid = true;

            // Unless the road is a Güterweg, a remaining lane narrower than 2.5 m is accepted only
            // if one of the five Umleitung_Lkw plans is in lstCurrentRegelplans. For example, 2.0
            // m with none of them ends validation here. A value of 0 is also below 2.5, so an
            // empty field is caught here unless bGueterweg is set or one of these plans is chosen.
            if (!bGueterweg && diBreiteRestfahrbahn.Value < 2.5 && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Umleitung_Lkw_Ort_OSR) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Umleitung_Lkw_Ort_Gegenverkehr) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Umleitung_Lkw_Kreuzung_OSR) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Umleitung_Lkw_Kreuzung_Ampel) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Umleitung_Lkw_Gegenverkehr))
            {
                errorProvider.SetError(diBreiteRestfahrbahn, "Die Breite der Restfahrbahn muss mehr als 2,5 m betragen!");
                MessageBoxEx.Show("Die Restfahrbahnbreite ist kleiner als 2,5 m! Der PKW-Verkehr muss umgeleitet werden!<br/>Bitte wählen Sie einen Umleitungsregelplan aus!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            // Above 500 m, any of the four Einengung plans triggers a warning. Answering Yes lets
            // validation go on, and only No marks the field and returns false.
            if (diLengthBaufeld.Value > 500)
            {
                if (lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einengung_Gegenverkehr_Ampel) || lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einengung_Ampel) || lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einengung_Gegenverkehr_Vorrangregelung) || lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einengung_Vorrangregelung))
                {
                    if(MessageBoxEx.Show("Das Baufeld ist länger als 500 m und Sie haben keinen Umleitungsregelplan ausgewählt! Sind Sie sicher, dass Sie fortfahren wollen?", "FSV-ABS", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.No)
                    {
                        errorProvider.SetError(diLengthBaufeld, "Die Länge des Baufeldes darf maximal 500 m betragen!");
                        return false;
                    }
                }
            }
            // This range starts just above 50 m and stops at 500 m, so it never overlaps the check
            // above. At 120 m with Einengung_Vorrangregelung the user is asked here. At 600 m with
            // the same plan only the 500 m question is asked.
            if (diLengthBaufeld.Value > 50 && diLengthBaufeld.Value <= 500)
            {
                if (lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einengung_Gegenverkehr_Vorrangregelung) || lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einengung_Vorrangregelung))
                {
                    if(MessageBoxEx.Show("Das Baufeld ist länger als 50 m und Sie haben keinen Regelplan mit Ampelregelung ausgewählt! Sind Sie sicher, dass Sie fortfahren wollen?", "FSV-ABS", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.No)
                    {
                        errorProvider.SetError(diLengthBaufeld, "Die Länge des Baufeldes darf maximal 50m betragen!");
                        return false;
                    }
                }
            }

            // Choosing the ciUmleitung item for the remaining lane makes a detour plan mandatory.
            // The Regelplan tab is brought to the front so the user sees the combo box that is
            // still empty.
            if (comboRestfahrbahn.SelectedItem == ciUmleitung && comboUmleitung.SelectedItem == null)
            {
                tabControlMain.SelectedTab = tabItemRegelplan;
                MessageBoxEx.Show("Bitte wählen Sie einen Umleitungsregelplan aus!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            // A checked footpath/cycle-path option requires a plan in comboFussRadweg. The user is
            // sent to the Regelplan tab just as for a missing detour.
            if (cbGehUndRadweg.Checked)
            {
                if(comboFussRadweg.SelectedItem == null)
                {
                    tabControlMain.SelectedTab = tabItemRegelplan;
                    MessageBoxEx.Show("Bitte wählen Sie einen Regelplan für die Verkehrsführung der Fußgänger bzw. Radfahrer aus!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }
            }

            // From here on each empty required field is marked in the errorProvider and isValid is
            // cleared, without returning. This lets one summary message cover all of them.
            if (string.IsNullOrWhiteSpace(tbBeschreibung.Text))
            {
                errorProvider.SetError(tbBeschreibung, "Die Bezeichnung des Bauvorhabens muss eingegeben werden!");
                isValid = false;
            }
            // A postcode of 0 is treated as not entered, because 0 is the value ResetAllInput puts
            // in the field.
            if (iiPLZ.Value == 0)
            {
                errorProvider.SetError(iiPLZ, "Die Postleitzahl muss eingegeben werden!");
                isValid = false;
            }
            if (string.IsNullOrWhiteSpace(tbOrt.Text))
            {
                errorProvider.SetError(tbOrt, "Der Ort muss eingegeben werden!");
                isValid = false;
            }
            if (string.IsNullOrWhiteSpace(tbRoadname.Text))
            {
                errorProvider.SetError(tbRoadname, "Der Straßenname muss eingegeben werden!");
                isValid = false;
            }
            // Length, width, road width and remaining width use 0 as "not entered", which matches
            // the values ResetAllInput sets.
            if (diLengthBaufeld.Value == 0)
            {
                errorProvider.SetError(diLengthBaufeld, "Die Länge des Baufeldes muss eingegeben werden!");
                isValid = false;
            }
            if (diWidthBaufeld.Value == 0)
            {
                errorProvider.SetError(diWidthBaufeld, "Die Breite des Baufeldes muss eingegeben werden!");
                isValid = false;
            }
            if (diBreiteStrasse.Value == 0)
            {
                errorProvider.SetError(diBreiteStrasse, "Die Breite der Straße muss eingegeben werden!");
                isValid = false;
            }
            // The remaining lane width may stay 0 when a plan for a branching or joining road, or
            // for a roundabout, is selected.
            if (diBreiteRestfahrbahn.Value == 0 && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Abzweigende_Strasse_links) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Abzweigende_Strasse_rechts) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Abzweigende_Strasse_links_rechts) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einmuendende_Strasse_links) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einmuendende_Strasse_rechts) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Einmuendende_Strasse_links_rechts) && !lstCurrentRegelplans.Contains(SydeLio.Regelplan.Kreisverkehr))
            {
                errorProvider.SetError(diBreiteRestfahrbahn, "Die Breite der Restfahrbahn muss eingegeben werden!");
                isValid = false;
            }
            if (string.IsNullOrWhiteSpace(tbBaufuehrerName.Text))
            {
                errorProvider.SetError(tbBaufuehrerName, "Der Name des Bauführers muss eingegeben werden!");
                isValid = false;
            }
            if (string.IsNullOrWhiteSpace(tbBaufuehrerTelefon.Text))
            {
                errorProvider.SetError(tbBaufuehrerTelefon, "Die Telefonnummer des Bauführers muss eingegeben werden!");
                isValid = false;
            }
            if (string.IsNullOrWhiteSpace(tbBaufuehrerTelefonArbeitsfrei.Text))
            {
                errorProvider.SetError(tbBaufuehrerTelefonArbeitsfrei, "Die Telefonnummer des Bauführers in der arbeitsfreien Zeit muss eingegeben werden!");
                isValid = false;
            }

            // One message covers every field marked above, and the errorProvider icons show which
            // fields they are.
            if (!isValid)
            {
                MessageBoxEx.Show("Die <font color='red'><b>rot</b></font> markierten Felder bei \"Allgemeine Daten\" bzw. \"Örtlichkeit der Baustelle\" müssen ausgefüllt werden!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            // This only runs when all required fields are filled, so it never produces a second
            // message box alongside the summary above.
            if (isValid && dtiEnd.Value < dtiStart.Value)
            {
                MessageBoxEx.Show("Das Fertigstellungsdatum der Baustelle darf nicht vor dem Beginndatum liegen!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                errorProvider.SetError(dtiEnd, "Das Fertigstellungsdatum darf nicht vor dem Beginndatum liegen!");
                isValid = false;
            }

            // ValueObject is null when the field is empty. Any one of a start kilometre, a start
            // house number or a crossing text is enough to locate the start.
            if (isValid && diVonKM.ValueObject == null && iiHausnummerFrom.ValueObject == null && string.IsNullOrWhiteSpace(tbKreuzungFrom.Text))
            {
                MessageBoxEx.Show("Es muss zumindest ein Feld, das die Lage des Anfangs der Baustelle beschreibt (von km, von Hausnummer, von...) ausgefüllt werden!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                isValid = false;
            }

            // Mirrors the start check for the end of the site, and needs one of end kilometre, end
            // house number or end text.
            if (isValid && diBisKM.ValueObject == null && iiHausnummerTo.ValueObject == null && string.IsNullOrWhiteSpace(tbKreuzungTo.Text))
            {
                MessageBoxEx.Show("Es muss zumindest ein Feld, das die Lage des Endes der Baustelle beschreibt (bis km, bis Hausnummer, bis...) ausgefüllt werden!", "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                isValid = false;
            }

            return isValid;
        }

        /// <summary>
        /// Runs the delegate on the form's UI thread. From another thread, Control.Invoke blocks
        /// until the delegate has finished. On the UI thread the delegate is simply called
        /// directly.
        /// </summary>
        private void DoOnUIThread(MethodInvoker d)
        {
            if (InvokeRequired)
                Invoke(d);
            else
                d.Invoke();
        }
        #endregion

        #region File Operations
        /// <summary>
        /// The input is only reset when the user declines saving or when the save succeeds.
        /// Cancelling the prompt, cancelling the save dialog or a failed write all leave the
        /// current input untouched.
        /// </summary>
        private void NewFile()
        {
            if (bChangesMade)
            {
                switch (MessageBoxEx.Show("Möchten Sie die vorgenommenen Änderungen speichern?", "FSV-ABS", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning))
                {
                    case DialogResult.Cancel:
                        return;
                    case DialogResult.Yes:
                        // With no file name yet, SaveFileAs has to ask for one. Otherwise the
                        // existing file is overwritten.
                        if (string.IsNullOrEmpty(saveFileName))
                        {
                            //Need to query user for filename
                            if (SaveFileAs())
                                ResetAllInput();
                        }
                        else
                        {
                            //Save to existing file
                            if (SaveFile())
                                ResetAllInput();
                        }
                        break;
                    case DialogResult.No:
                        ResetAllInput();
                        break;
                    default:
                        return;
                }
            }
            else
                ResetAllInput();
        }

        /// <summary>
        /// Uses the same save prompt as NewFile, but loads instead of resetting. The filename may
        /// be null or empty, and LoadFile then shows the open dialog, after any save has already
        /// happened.
        /// </summary>
        private void OpenFile(string filename)
        {
            if (bChangesMade)
            {
                switch (MessageBoxEx.Show("Möchten Sie die vorgenommenen Änderungen speichern?", "FSV-ABS", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning))
                {
                    case DialogResult.Cancel:
                        return;
                    case DialogResult.Yes:
                        if (string.IsNullOrEmpty(saveFileName))
                        {
                            //Need to query user for filename
                            if (SaveFileAs())
                                LoadFile(filename);
                        }
                        else
                        {
                            //Save to existing file
                            if (SaveFile())
                                LoadFile(filename);
                        }
                        break;
                    case DialogResult.No:
                        LoadFile(filename);
                        break;
                    default:
                        return;
                }
            }
            else
                LoadFile(filename);
        }

        /// <summary>
        /// Returns true only when the user confirms a path and SaveFile succeeds. A cancelled
        /// dialog returns false, and callers use that to stop what they were doing.
        /// </summary>
        private bool SaveFileAs()
        {
            //Set options
            saveFileDialog.Title = "Datei speichern unter:";
            saveFileDialog.Filter = "FSV-ABS Datei (*.abs)|*.abs";
            // The default name is only suggested for an unsaved document. Otherwise the dialog
            // keeps whatever FileName it held before.
            if(string.IsNullOrEmpty(saveFileName))
                saveFileDialog.FileName = "Baustelle1.abs";

            if (saveFileDialog.ShowDialog() == DialogResult.OK)
            {
                // saveFileName has to be set before the call, because SaveFile writes to that
                // field rather than taking a path.
                saveFileName = saveFileDialog.FileName;
                return (SaveFile());
            }
            return false;
        }

        /// <summary>
        /// Only the file part of the path goes into the title. A file saved as Projects\Site.abs
        /// shows "Site.abs - FSV-ABS - …", and a document without a name shows the default
        /// Baustelle1.abs.
        /// </summary>
        private void SetFormTitle()
        {
            if (string.IsNullOrEmpty(saveFileName))
                Text = "Baustelle1.abs - FSV-ABS - Absicherung von Baustellen und Straßen";
            else
            {
                string filename = Path.GetFileName(saveFileName);
                Text = filename + " - FSV-ABS - Absicherung von Baustellen und Straßen";
            }
        }

        /// <summary>
        /// StoreInput runs first so the written object reflects the current controls.
        /// FileMode.Create overwrites an existing file. The title, the change flag and the
        /// recent-file list are only updated after serialization succeeds, and any exception
        /// becomes an error box and a false return.
        /// </summary>
        private bool SaveFile()
        {
            bool ret = true;
            //Store current input
            StoreInput();

            //Serialize binary
            Stream stream = null;
            try
            {
                // Requires saveFileName to be a valid path. Both callers make sure it is set
                // before calling.
                stream = File.Open(saveFileName, FileMode.Create);
                BinaryFormatter bformatter = new BinaryFormatter();
                bformatter.Serialize(stream, baustellenSettings);

                SetFormTitle();
                bChangesMade = false;
                WriteFilenameToRecentFileList();
            }
            catch (Exception ex)
            {
                MessageBoxEx.Show(string.Format("Fehler beim Speichern der Datei \"{0}\"!\r\n{1}", saveFileName, ex.Message), "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                ret = false;
            }
            finally
            {
                if (stream != null)
                {
                    stream.Close();
                    stream.Dispose();
                }
            }

            return (ret);
        }

        /// <summary>
        /// A null or empty filename opens the file dialog, and cancelling it returns without
        /// changing anything. Any exception during opening, deserializing, the cast or SetInput is
        /// reported with the file name, and the load is abandoned.
        /// </summary>
        private void LoadFile(string filename)
        {
            if (string.IsNullOrEmpty(filename))
            {
                //Set options
                openFileDialog.Filter = "FSV-ABS Datei (*.abs)|*.abs";
                openFileDialog.Title = "Datei auswählen:";

                if (openFileDialog.ShowDialog() == DialogResult.OK)
                {
                    filename = openFileDialog.FileName;
                }
                else
                    return;
            }

            //Deserialize binary
            Stream stream = null;
            try
            {
                stream = File.Open(filename, FileMode.Open);
                BinaryFormatter bformatter = new BinaryFormatter();
                // The binder is assigned before Deserialize. The formatter asks it to resolve the
                // type names stored in the file.
                bformatter.Binder = new PlanFileBinder();
                // If the stream holds a different root type, the cast throws, and the catch below
                // reports it like any other load error.
                baustellenSettings = (Utilities.ConstructionSettings)bformatter.Deserialize(stream);

                // SetInput fills the controls from the object just read. It runs before
                // saveFileName changes, so a failure here does not rename the document.
                SetInput();

                saveFileName = filename;
                SetFormTitle();
                // The flag is cleared after SetInput, so changes recorded while the controls were
                // being filled do not mark the freshly loaded file as modified.
                bChangesMade = false;
                ResetAllErrors();
                WriteFilenameToRecentFileList();
            }
            catch (Exception ex)
            {
                MessageBoxEx.Show(string.Format("Fehler beim Laden der Datei \"{0}\"!\r\n{1}", filename, ex.Message), "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            finally
            {
                if (stream != null)
                    stream.Close();
            }
        }

        /// <summary>
        /// The recent files are kept as one semicolon-separated string in
        /// Properties.Settings.Default.RecentFiles. A new name is appended at the end, so
        /// "a.abs;b.abs" plus c.abs becomes "a.abs;b.abs;c.abs". SetupRecentFileList is only called
        /// when the string actually changed.
        /// </summary>
        private void WriteFilenameToRecentFileList()
        {
            // With no list stored yet, the current file becomes the whole list.
            if(Properties.Settings.Default.RecentFiles == null)
            {
                Properties.Settings.Default.RecentFiles = saveFileName;
                SetupRecentFileList();
                return;
            }

            //Check if file is already in list
            bool bFileInList = false;
            // Entries are compared as exact, case-sensitive strings, so the same path written with
            // different casing would be added again.
            string[] lsFiles = Properties.Settings.Default.RecentFiles.Split(';');
            foreach(string file in lsFiles)
            {
                if (file == saveFileName)
                {
                    bFileInList = true;
                    break;
                }
            }

            if(!bFileInList)
            {
                Properties.Settings.Default.RecentFiles += ";" + saveFileName;
                SetupRecentFileList();
            }
        }

        /// <summary>
        /// Keeps the end date at or after the start date, both by moving its value up and by
        /// raising MinDate, so the end picker cannot be set earlier afterwards.
        /// </summary>
        private void dtiStart_ValueChanged(object sender, EventArgs e)
        {
            if (dtiEnd.Value < dtiStart.Value)
                dtiEnd.Value = dtiStart.Value;
            dtiEnd.MinDate = dtiStart.Value;

            TimeSpan ts = (dtiEnd.Value - dtiStart.Value);

            // The day count includes both ends. From the 1st to the 5th is 4 total days, which
            // gives 5. Math.Round absorbs time-of-day differences, so a 4.3-day span also gives 5.
            int days = (int)(Math.Round(ts.TotalDays) + 1);
            // MaxValue is set before Value, so the assignment below never goes beyond the allowed
            // range. The working-day count is reset to the full span each time the start changes.
            iiNumWorkingDays.MaxValue = days;
            iiNumWorkingDays.Value = days;

            bChangesMade = true;
        }

        /// <summary>
        /// A shared event handler that marks the document as modified. NewFile and OpenFile check
        /// this flag before discarding input.
        /// </summary>
        private void SetChangesMade(object sender, EventArgs e)
        {
            bChangesMade = true;
        }
        #endregion

        #region Private Methods
        /// <summary>
        /// Clears all input and sets default values
        /// </summary>
        private void ResetAllInput()
        {
            // Dropping baustellenSettings and saveFileName makes the next save go through
            // SaveFileAs and StoreInput build a fresh settings object.
            lageBaustelle = SydeLio.BaustelleLage.Unbekannt;
            bGueterweg = false;

            baustellenSettings = null;
            saveFileName = null;
            SetFormTitle();

            // bCallEventHandler stays false while the controls below are cleared. It is turned
            // back on before the footnote visibility, road type and plan selection are reset.
            bCallEventHandler = false;
            tbBeschreibung.Clear();
            tbAdditionalInfo.Clear();
            // Start is set before end, so any start-date handling runs first. Both end up at the
            // current date and time.
            dtiStart.Value = DateTime.Now;
            dtiEnd.Value = DateTime.Now;
            iiPLZ.Value = 0;
            tbOrt.Clear();
            tbRoadname.Clear();
            diVonKM.ValueObject = null;
            diBisKM.ValueObject = null;
            iiHausnummerFrom.ValueObject = null;
            iiHausnummerTo.ValueObject = null;
            tbKreuzungFrom.Clear();
            tbKreuzungTo.Clear();
            diLengthBaufeld.Value = 0;
            diWidthBaufeld.Value = 0;
            diBreiteStrasse.Value = 0;
            diBreiteRestfahrbahn.Value = 0;
            // Only the time of these pickers matters. They are reset to 00:00, with the date part
            // at the earliest DateTime.
            dtiArbeitszeitFrom.Value = new DateTime(1, 1, 1, 0, 0, 0);
            dtiArbeitszeitTo.Value = new DateTime(1, 1, 1, 0, 0, 0);
            cbArbeitszeitSonntag.Checked = false;
            tbBaufuehrerName.Clear();
            tbBaufuehrerTelefon.Clear();
            tbBaufuehrerTelefonArbeitsfrei.Clear();
            cbEinmuendungLinks.Checked = false;
            cbEinmuendungRechts.Checked = false;
            cbKreisverkehr.Checked = false;
            rbEinmuendungLinksAmpel.Enabled = true;
            // Every footnote checkbox is registered in dictFussnotenCheckboxes, so they are all
            // cleared in one loop.
            foreach(CheckBoxX cbFussnote in dictFussnotenCheckboxes.Values)
            {
                cbFussnote.Checked = false;
            }
            comboFussnote14.SelectedIndex = 0;
            comboFussnote100.SelectedIndex = 0;
            tbFahrtrichtungLinks.Clear();
            tbFahrtrichtungRechts.Clear();
            bCallEventHandler = true;

            SetAllFussnotenVisibility(false);
            // Setting -1 first guarantees that the later assignment of 0 is a real change.
            // SelectedIndexChanged therefore fires even when the index was already 0.
            comboRoadType.SelectedIndex = -1;
            ResetRegelplanSelection(true);
            comboRoadType.SelectedIndex = 0;
            comboRoadType.Visible = false;


            //Reset Map -->
            map.HoldInvalidation = true;

            polygonBaufeld.Points.Clear();
            polygonBaufeldRect.ClearPolygon();

            // After their points are removed, both polygons have their screen positions recomputed
            // so the map no longer shows the old outline.
            map.UpdatePolygonLocalPosition(polygonBaufeldRect);
            map.UpdatePolygonLocalPosition(polygonBaufeld);

            baufeldMarkerOverlay.Markers.Clear();
            // Markers are moved to PointLatLng.Empty and hidden instead of being removed.
            // StoreInput reads their positions, so after a reset it saves Empty.
            markerStart.Position = PointLatLng.Empty;
            markerStart.IsVisible = false;
            markerEnd.Position = PointLatLng.Empty;
            markerEnd.IsVisible = false;

            map.SelectedArea = RectLatLng.Empty;
            // <--- Reset map

            bChangesMade = false;
        }

        /// <summary>
        /// Copies every persisted control into baustellenSettings and creates the object if it does
        /// not exist yet. It does not validate anything, and SaveFile calls it right before
        /// serializing.
        /// </summary>
        private void StoreInput()
        {
            if (baustellenSettings == null)
                baustellenSettings = new Utilities.ConstructionSettings();

            //Allgemeine Daten >
            baustellenSettings.BaustellenName = tbBeschreibung.Text;
            baustellenSettings.BaustellenBeschreibung = tbAdditionalInfo.Text;
            baustellenSettings.StartDate = dtiStart.Value;
            baustellenSettings.EndDate = dtiEnd.Value;
            baustellenSettings.NumWorkingDays = iiNumWorkingDays.Value;
            // < Allgemeine Daten

            //Örtlichkeit >
            baustellenSettings.ZIP = iiPLZ.Value;
            baustellenSettings.Ort = tbOrt.Text;
            baustellenSettings.RoadName = tbRoadname.Text;

            // An empty optional number field is stored as -1, because ValueObject is null when the
            // user has entered nothing. The same applies to the end kilometre and to both house
            // numbers.
            if (diVonKM.ValueObject != null)
                baustellenSettings.StartKm = diVonKM.Value;
            else
                baustellenSettings.StartKm = -1;

            if (diBisKM.ValueObject != null)
                baustellenSettings.EndKm = diBisKM.Value;
            else
                baustellenSettings.EndKm = -1;

            if (iiHausnummerFrom.ValueObject != null)
                baustellenSettings.StartNumber = iiHausnummerFrom.Value;
            else
                baustellenSettings.StartNumber = -1;

            if (iiHausnummerTo.ValueObject != null)
                baustellenSettings.EndNumber = iiHausnummerTo.Value;
            else
                baustellenSettings.EndNumber = -1;

            baustellenSettings.StartText = tbKreuzungFrom.Text;
            baustellenSettings.EndText = tbKreuzungTo.Text;
            baustellenSettings.LengthBaufeld = diLengthBaufeld.Value;
            baustellenSettings.WidthBaufeld = diWidthBaufeld.Value;
            baustellenSettings.WidthRoad = diBreiteStrasse.Value;
            baustellenSettings.RestWidthRoad = diBreiteRestfahrbahn.Value;
            // < Örtlichkeit

            //Arbeitszeiten >
            baustellenSettings.StartTimeOfWork = dtiArbeitszeitFrom.Value;
            baustellenSettings.EndTimeOfWork = dtiArbeitszeitTo.Value;
            baustellenSettings.WorkOnWeekends = cbArbeitszeitSonntag.Checked;
            // < Arbeitszeiten

            //Bauführer >
            baustellenSettings.SupervisorName = tbBaufuehrerName.Text;
            baustellenSettings.SupervisorDaytimePhone = tbBaufuehrerTelefon.Text;
            baustellenSettings.SupervisorPrivatePhone = tbBaufuehrerTelefonArbeitsfrei.Text;
            // < Bauführer

            //ComboBox Items >
            baustellenSettings.IndexArtStrasse = comboRoadType.SelectedIndex;
            baustellenSettings.IndexGueterweg = comboGueterweg.SelectedIndex;
            baustellenSettings.IndexArtBaustelle = comboWanderbaustelle.SelectedIndex;
            baustellenSettings.IndexLage = comboLage.SelectedIndex; //"Lage der Baustelle"
            baustellenSettings.IndexDauer = comboDauer.SelectedIndex; //"Dauer der Baustelle"
            baustellenSettings.IndexRestfahrbahn = comboRestfahrbahn.SelectedIndex;
            // < ComboBox Items

            //Checkboxen >
            baustellenSettings.PublicTransport = cbOeffis.Checked;
            baustellenSettings.Behelfsfahrbahn = cbBehelfsfahrbahn.Checked; //"Behelfsfahrbahn"
            baustellenSettings.AbzweigendeStrasse = cbArbeitsstelleInAbzweigenderStrasse.Checked; //"Arbeitsstelle in abzweigender Straße"
            baustellenSettings.EinmuendendeStrasseRechts = cbEinmuendungRechts.Checked;
            baustellenSettings.EinmuendendeStrasseRechtsAmpel = rbEinmuendungRechtsAmpel.Checked;
            baustellenSettings.EinmuendendeStrasseRechtsName = tbRoadnameRight.Text;
            baustellenSettings.EinmuendendeStrasseLinks = cbEinmuendungLinks.Checked;
            baustellenSettings.EinmuendendeStrasseLinksAmpel = rbEinmuendungLinksAmpel.Checked;
            baustellenSettings.EinmuendendeStrasseLinksName = tbRoadnameLeft.Text;
            baustellenSettings.Kreisverkehr = cbKreisverkehr.Checked;
            baustellenSettings.GehUndRadwege = cbGehUndRadweg.Checked;
            baustellenSettings.IndexGehUndRadweg = comboFussRadweg.SelectedIndex;
            baustellenSettings.IndexUmleitung = comboUmleitung.SelectedIndex;
            baustellenSettings.UmleitungVorrangaenderungErforderlich = cbUmleitungVorrangaenderung.Checked;

            baustellenSettings.Fussnote1 = cbFussnote1.Checked;
            baustellenSettings.Fussnote2 = cbFussnote2.Checked;
            baustellenSettings.Fussnote6 = cbFussnote6.Checked;
            baustellenSettings.Fussnote7 = cbFussnote7.Checked;
            baustellenSettings.Fussnote8 = cbFussnote8.Checked;
            baustellenSettings.Fussnote9 = cbFussnote9.Checked;
            baustellenSettings.Fussnote11 = cbFussnote11.Checked;
            baustellenSettings.Fussnote12 = cbFussnote12.Checked;
            baustellenSettings.Fussnote13 = cbFussnote13.Checked;
            baustellenSettings.Fussnote14 = cbFussnote14.Checked;
            baustellenSettings.IndexFussnote14 = comboFussnote14.SelectedIndex;
            baustellenSettings.Fussnote16 = cbFussnote16.Checked;
            baustellenSettings.Fussnote17 = cbFussnote17.Checked;
            baustellenSettings.Fussnote19 = cbFussnote19.Checked;
            baustellenSettings.Fussnote26 = cbFussnote26.Checked;
            baustellenSettings.Fussnote98 = cbFussnote98.Checked;
            baustellenSettings.Fussnote99 = cbFussnote99.Checked;
            baustellenSettings.FahrtrichtungRechteSpur = tbFahrtrichtungRechts.Text;
            baustellenSettings.FahrtrichtungLinkeSpur = tbFahrtrichtungLinks.Text;
            // 0 means the footnote is off. When it is checked, the value selected in
            // comboFussnote100 is stored instead of a flag.
            baustellenSettings.Fussnote100 = 0;
            if (cbFussnote100.Checked)
                baustellenSettings.Fussnote100 = (int)comboFussnote100.SelectedValue;
            // < Checkboxen

            //Map
            baustellenSettings.MapZoom = map.Zoom;
            baustellenSettings.IndexMapProvider = cbMapType.SelectedIndex;
            baustellenSettings.MapPosition = map.Position;
            baustellenSettings.StartMarkerPosition = markerStart.Position;
            baustellenSettings.EndMarkerPosition = markerEnd.Position;

            // The outline colours, hatch and pen come from the application settings rather than
            // from form controls. Each saved file therefore captures the user's preferences at the
            // time of saving.
            baustellenSettings.MapBaufeldUseHatchBrush = Properties.Settings.Default.BaufeldUseHatchBrush;
            baustellenSettings.MapBaufeldBackColor = Properties.Settings.Default.BaufeldBackColor;
            baustellenSettings.MapBaufeldBackColorAlpha = Properties.Settings.Default.BaufeldBackColorAlpha;
            baustellenSettings.MapBaufeldForeColor = Properties.Settings.Default.BaufeldForeColor;
            baustellenSettings.MapBaufeldForeColorAlpha = Properties.Settings.Default.BaufeldForeColorAlpha;
            baustellenSettings.MapBaufeldHatchStyle = Properties.Settings.Default.BaufeldHatchStyle;
            baustellenSettings.MapBaufeldPenColor = Properties.Settings.Default.BaufeldPenColor;
            baustellenSettings.MapBaufeldPenWidth = Properties.Settings.Default.BaufeldPenWidth;

            // In rectangle mode, points and rotation are only stored when the rectangle has
            // actually been drawn. Otherwise null and a rotation of 0 are saved. Free polygon mode
            // always stores its points and a rotation of 0.
            if (rbMapBaufeldRectangle.Checked)
            {
                if (polygonBaufeldRect.IsCreated)
                {
                    baustellenSettings.MapBaufeldPolygonPoints = polygonBaufeldRect.Points;
                    baustellenSettings.MapBaufeldRectangleRotation = polygonBaufeldRect.RotationAngle;
                }
                else
                {
                    baustellenSettings.MapBaufeldPolygonPoints = null;
                    baustellenSettings.MapBaufeldRectangleRotation = 0;
                }
                baustellenSettings.MapBaufeldRectangle = true;
            }
            else
            {
                baustellenSettings.MapBaufeldPolygonPoints = polygonBaufeld.Points;
                baustellenSettings.MapBaufeldRectangle = false;
                baustellenSettings.MapBaufeldRectangleRotation = 0;
            }

            baustellenSettings.MapBaufeldAutoSize = cbBaufeldAutoSize.Checked;
            if (rbQuerformat.Checked)
                baustellenSettings.MapLandscapeOrientation = true;
            else
                baustellenSettings.MapLandscapeOrientation = false;
            if (cbShowMarkerTooltips.Checked)
                baustellenSettings.MapShowTooltips = true;
            else
                baustellenSettings.MapShowTooltips = false;
            // An empty map selection is saved as two PointLatLng.Empty corners. Otherwise both
            // corners of the selected area are stored.
            if (!map.SelectedArea.IsEmpty)
            {
                baustellenSettings.SelectionTopLeftPosition = map.SelectedArea.LocationTopLeft;
                baustellenSettings.SelectionBottomRightPosition = map.SelectedArea.LocationRightBottom;
            }
            else
            {
                baustellenSettings.SelectionTopLeftPosition = PointLatLng.Empty;
                baustellenSettings.SelectionBottomRightPosition = PointLatLng.Empty;
            }
        }
        #endregion
    }
}
