/*
 * Drives the main window's file, database, plan, map, info and licence actions. Each test goes
 * through Window, which opens the window, runs a job on it and closes it. A 100 ms timer watches
 * for modal dialogs as they become visible, records each one's text in messages, and hands each to
 * the next step the test supplied, or answers it with No. The job is posted once the window is
 * shown and no dialog is open. The first error goes into failure and is rethrown after the message
 * loop, and Window also checks that every step was used. The constructor prepares each test, and
 * the helpers read saved plans, databases, PDFs and the drawn preview.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;
using Baustellensicherung.Properties;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.Editors;
using PdfSharp.Pdf;
using PdfSharp.Pdf.Content;
using PdfSharp.Pdf.Content.Objects;
using PdfSharp.Pdf.IO;
using SydeLio;
using Xunit;

namespace Baustellensicherung.Tests
{
    /// <summary>
    /// The file, plan and info jobs of the main window, started as Program.Main does after the
    /// licence check and driven through its buttons and inputs as a user would.
    /// </summary>
    public class MainWindowJobTests : DataFolder
    {

        /// <summary>The text of every dialog the window opened.</summary>
        private readonly List<string> messages = new List<string>();

        /// <summary>
        /// xUnit creates a new instance for each test, so every test starts from a fresh Copy, an
        /// empty recent-files list and an empty messages list.
        /// </summary>
        public MainWindowJobTests()
        {
            Copy();
            // Cleared, so the recent-files list holds only the files saved during this test.
            Settings.Default.RecentFiles = "";
            // As after a passed check of a licence valid for another year.
            ValidUntil(DateTime.Now.AddYears(1));
        }

        private static void ValidUntil(DateTime date)
        {
            // LizenzGueltigBis is static, so null is passed as the target; later calls in a test
            // can move the date before the next Window.
            typeof(Utils).GetProperty("LizenzGueltigBis").SetValue(null, date);
        }

        /// <summary>The title of a file dialog, else the message (Mono's MessageBox draws its text itself).</summary>
        private static string Message(Form dialog)
        {
            // msgbox_text is a private field looked up by name on the dialog's own type; on
            // dialogs without it, text is null.
            FieldInfo text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
            // File dialogs, whose form type is nested in CommonDialog, give their title. So does a
            // dialog that has neither the text field nor any label.
            if (dialog.GetType().DeclaringType == typeof(CommonDialog) || text == null && !Descendants(dialog).OfType<Label>().Any())
            {
                return dialog.Text;
            }
            // Otherwise the private text field is used, or, without it, the first label found
            // anywhere in the dialog.
            return text != null ? (string)text.GetValue(dialog) : Descendants(dialog).OfType<Label>().First().Text;
        }


        /// <summary>A click on a ribbon or backstage button.</summary>
        private static void Click(BaseItem button)
        {
            // OnViewClick is a non-public BaseItem method without parameters. Invoking it raises
            // the item's click as a click on the ribbon does.
            typeof(BaseItem).GetMethod("OnViewClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(button, null);
        }

        private static void Click(PlanGenerationForm form, string button)
        {
            // The item is the window's private field of that name.
            Click(Field<BaseItem>(form, button));
        }

        /// <summary>Types the path into an open or save file dialog and confirms it, or cancels it for null.</summary>
        private static Action<Form> Choose(string path)
        {
            return dialog =>
            {
                // The file name box is the one plain ComboBox, not a subclass, with DropDown style
                // among the dialog's direct children. Single fails if there is none or more than
                // one.
                dialog.Controls.OfType<ComboBox>().Single(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown).Text = path;
                (path == null ? dialog.CancelButton : dialog.AcceptButton).PerformClick();
            };
        }

        /// <summary>Acts on the dialog once it is ready (e.g. a wizard that fills itself from a timer).</summary>
        private Action<Form> When(Func<Form, bool> ready, Action<Form> act)
        {
            return dialog =>
            {
                // A timer of its own polls every 100 ms, because the dialog may still be filling
                // itself when it is handed over.
                Timer wait = new Timer { Interval = 100 };
                wait.Tick += (s, e) =>
                {
                    try
                    {
                        if (ready(dialog))
                        {
                            // Disposed before act, so that a step which waits in a further dialog
                            // is not run again by a later tick of this timer.
                            wait.Dispose();
                            act(dialog);
                        }
                    }
                    catch (Exception ex)
                    {
                        wait.Dispose();
                        // Recorded like the window's errors. Closing the dialog lets the job run
                        // on to its end, where failure is rethrown.
                        failure = failure ?? ex;
                        dialog.Close();
                    }
                };
                wait.Start();
            };
        }

        private static Control Find(Form dialog, string name)
        {
            // Searches the whole dialog; Single fails on a missing or repeated name.
            return dialog.Controls.Find(name, true).Single();
        }

        private static Action<Form> Press(string button)
        {
            // The cast fails if the named control is not a Button.
            return dialog => ((Button)Find(dialog, button)).PerformClick();
        }

        private static Action<Form> Answer(DialogResult result)
        {
            // Setting DialogResult on a modal dialog closes it with that result.
            return dialog => dialog.DialogResult = result;
        }

        /// <summary>The first error of the job or of a step.</summary>
        private Exception failure;

        /// <summary>
        /// Opens the window (with file as the command line argument), runs job once it is up and
        /// closes it. The dialogs the job opens are handed to the steps in turn, those beyond the
        /// steps and those of start and end are answered with No; the text of each is kept in
        /// messages.
        /// </summary>
        private void Window(string file, Action<PlanGenerationForm> job, params Action<Form>[] steps)
        {
            // Reset because a test can call Window several times and checks each run on its own.
            failure = null;
            // running is true only while the job runs, so dialogs at start and while closing get
            // No instead of taking a step.
            bool shown = false, started = false, running = false;
            // Counts the steps used; at the end it must equal steps.Length.
            int step = 0;
            // Dialogs already handed to a step, so repeated ticks handle each showing only once.
            HashSet<Form> seen = new HashSet<Form>();
            Stopwatch watch = Stopwatch.StartNew();
            using (PlanGenerationForm form = new PlanGenerationForm(file))
            using (Timer timer = new Timer { Interval = 100 })
            {
                // The file dialogs start in the data folder, not in the last folder Mono remembers for the user.
                Field<FileDialog>(form, "saveFileDialog").InitialDirectory = Field<FileDialog>(form, "openFileDialog").InitialDirectory = Path;
                timer.Tick += (s, e) =>
                {
                    // Only visible modal forms other than the window count. The timer keeps
                    // ticking while the job waits in a ShowDialog.
                    List<Form> dialogs = Application.OpenForms.Cast<Form>().Where(f => f != form && f.Modal && f.Visible).ToList();
                    // HashSet.Add returns false for a form already in the set, so only newly shown
                    // dialogs pass this filter.
                    foreach (Form dialog in dialogs.Where(seen.Add))
                    {
                        // A file dialog shows the same form each time.
                        dialog.VisibleChanged += (o, a) => seen.Remove(dialog);
                        // Posted, as a step may open the next dialog.
                        dialog.BeginInvoke((Action)(() =>
                        {
                            try
                            {
                                // Recorded before the step acts, so messages lists every dialog in
                                // the order shown, including those answered with No.
                                messages.Add(Message(dialog));
                                (running && step < steps.Length ? steps[step++] : Answer(DialogResult.No))(dialog);
                            }
                            catch (Exception ex)
                            {
                                failure = failure ?? ex;
                                // A failing step closes its dialog, so the job is not left waiting
                                // in ShowDialog.
                                dialog.Close();
                            }
                        }));
                    }
                    // After 60 seconds the run counts as stuck; the timeout error names the types
                    // of the dialogs that are still open.
                    if (watch.Elapsed.TotalSeconds > 60)
                    {
                        // Stuck: every dialog is closed, so the job returns and the window closes.
                        failure = failure ?? new TimeoutException(string.Join(", ", dialogs.Select(d => d.GetType().Name)));
                        // Reversed, so the dialog listed last closes first and each closing
                        // returns into the dialog listed before it.
                        dialogs.AsEnumerable().Reverse().ToList().ForEach(d => d.Close());
                    }
                    // The job starts once, after the window was shown and no start-up dialog, such
                    // as a licence warning, is open.
                    if (shown && !started && dialogs.Count == 0)
                    {
                        started = running = true;
                        // Posted, so the job runs from the window's message loop and not inside
                        // this tick.
                        form.BeginInvoke((Action)(() =>
                        {
                            try
                            {
                                job(form);
                            }
                            catch (Exception ex)
                            {
                                failure = failure ?? ex;
                            }
                            // Cleared before closing, so any dialog raised while the window closes
                            // gets No instead of a step.
                            running = false;
                            form.Close();
                        }));
                    }
                };
                form.Shown += (s, e) => shown = true;
                timer.Start();
                // Blocks until the window closes; the job and all steps run from ticks and posted
                // calls within this loop.
                Application.Run(form);
            }
            if (failure != null)
            {
                // Errors from reflected calls arrive wrapped in TargetInvocationException, so the
                // inner one is rethrown with its own stack trace.
                ExceptionDispatchInfo.Capture(failure is TargetInvocationException ? failure.InnerException : failure).Throw();
            }
            // Fails a run whose window never became ready, and a run that used fewer steps than
            // given, for example because an expected dialog never opened.
            Assert.True(started);
            Assert.Equal(steps.Length, step);
        }

        private static object Sql(string connectionString, string sql, params object[] values)
        {
            // Opens a connection of its own for each call and closes it through using.
            using (Devart.Data.SQLite.SQLiteConnection connection = new Devart.Data.SQLite.SQLiteConnection(connectionString))
            {
                connection.Open();
                Devart.Data.SQLite.SQLiteCommand command = new Devart.Data.SQLite.SQLiteCommand { Connection = connection, CommandText = sql };
                for (int i = 0; i < values.Length; i++)
                {
                    // Parameters are named p0, p1 and so on in the order of values, which the SQL
                    // text refers to as :p0 and :p1.
                    command.Parameters.Add(new Devart.Data.SQLite.SQLiteParameter { ParameterName = "p" + i, Value = values[i] });
                }
                // Returns the first column of the first row. For an UPDATE the result is simply
                // not used.
                return command.ExecuteScalar();
            }
        }

        /// <summary>Every property of the plan saved in file, as text.</summary>
        private static Dictionary<string, string> Saved(string file)
        {
            using (FileStream stream = File.OpenRead(file))
            {
                // A saved plan is a BinaryFormatter graph, so a file in any other format throws
                // here.
                object settings = new BinaryFormatter().Deserialize(stream);
                // Every public ConstructionSettings property becomes a string, so two files
                // compare as dictionaries. A collection is joined with semicolons, so a list of 1
                // and 2 gives "1;2". Strings are IEnumerable too, but they are kept whole.
                return typeof(ConstructionSettings).GetProperties().ToDictionary(p => p.Name, p =>
                    p.GetValue(settings) is System.Collections.IEnumerable list && !(list is string)
                        ? string.Join(";", list.Cast<object>()) : Convert.ToString(p.GetValue(settings)));
            }
        }

        private static void Select(PlanGenerationForm form, string combo, string item)
        {
            // Selects the item held in the window's private field of that name, or clears the
            // choice when item is null.
            Field<ComboBoxEx>(form, combo).SelectedItem = item == null ? null : Field<ComboItem>(form, item);
        }

        private static Regelplan[] Plans(PlanGenerationForm form)
        {
            // ToArray copies the list, so later changes in the window do not alter what the test
            // holds.
            return Field<List<Regelplan>>(form, "lstCurrentRegelplans").ToArray();
        }

        /// <summary>A short stationary site in the open country, as a user enters it.</summary>
        private static void EnterSite(PlanGenerationForm form)
        {
            // The three combo choices (short, stationary, open country) give the plans K1 and K7,
            // as the preview test checks; the other values fill the fields that saved plans and
            // the PDF are checked on.
            Field<TextBoxX>(form, "tbBeschreibung").Text = "Kanalbau Hauptstraße";
            Field<TextBoxX>(form, "tbAdditionalInfo").Text = "Zwei Schächte";
            Field<IntegerInput>(form, "iiPLZ").Value = 8010;
            Field<TextBoxX>(form, "tbOrt").Text = "Graz";
            Field<TextBoxX>(form, "tbRoadname").Text = "Hauptstraße";
            Field<DoubleInput>(form, "diVonKM").Value = 1.2;
            Field<IntegerInput>(form, "iiHausnummerTo").Value = 17;
            Field<TextBoxX>(form, "tbKreuzungFrom").Text = "Bahnhofstraße";
            Field<DoubleInput>(form, "diLengthBaufeld").Value = 40;
            Field<DoubleInput>(form, "diBreiteStrasse").Value = 7.5;
            Field<DoubleInput>(form, "diWidthBaufeld").Value = 3;
            Field<TextBoxX>(form, "tbBaufuehrerName").Text = "Franz Huber";
            Field<TextBoxX>(form, "tbBaufuehrerTelefon").Text = "0316 123";
            Select(form, "comboDauer", "ciShortDuration");
            Select(form, "comboWanderbaustelle", "ciStationaer");
            Select(form, "comboLage", "ciFreiland");
            Field<CheckBoxX>(form, "cbFussnote1").Checked = true;
        }

        [Fact]
        public void APlanIsSavedAsStartedAnewOpenedByDialogAndSavedAgain()
        {
            // file is saved to and opened again; broken holds text that is not a plan.
            string file = System.IO.Path.Combine(Path, "Baustelle.abs"), broken = System.IO.Path.Combine(Path, "Kaputt.abs");
            Window("", form =>
            {
                EnterSite(form);
                // Opens the save dialog, which the first Choose(file) answers.
                Click(form, "btnBackstageSaveAs");
                Assert.Equal("Kanalbau Hauptstraße", Saved(file)["BaustellenName"]);
                // "bis km" of this first plan was never entered: it starts empty.
                Assert.Equal("-1", Saved(file)["EndKm"]);
                Assert.StartsWith("Baustelle.abs - ", form.Text);

                // A new file clears the inputs and the plans, and the title takes the next default
                // name.
                Click(form, "btnBackstageNewFile");
                Assert.Equal("", Field<TextBoxX>(form, "tbBeschreibung").Text);
                Assert.Empty(Plans(form));
                Assert.StartsWith("Baustelle1.abs - ", form.Text);

                // The second Choose(file) answers this; the saved plan fills the inputs, the plans
                // and the footnote again.
                Click(form, "btnBackstageOpenFile");
                Assert.Equal("Kanalbau Hauptstraße", Field<TextBoxX>(form, "tbBeschreibung").Text);
                Assert.Equal(new[] { Regelplan.RP_K1, Regelplan.RP_K7 }, Plans(form));
                Assert.True(Field<CheckBoxX>(form, "cbFussnote1").Checked);

                // A file that fails to load leaves the plan and its file as they were.
                File.WriteAllText(broken, "kein Plan");
                // The third step, Choose(broken), answers this. The failed load raises an error
                // message, which comes fourth and gets No because no steps are left.
                Click(form, "btnBackstageOpenFile");
                Field<TextBoxX>(form, "tbBeschreibung").Text = "Kanalbau Hauptstraße, 2. Teil";
                // Save raises no dialog and writes to the file that is still held, since the
                // failed load changed nothing.
                Click(form, "btnBackstageSave");
                Assert.Equal("Kanalbau Hauptstraße, 2. Teil", Saved(file)["BaustellenName"]);
                // The broken file is untouched, so Save did not write to it.
                Assert.Equal("kein Plan", File.ReadAllText(broken));
            }, Choose(file), Choose(file), Choose(broken));
            // The first three dialogs are file dialogs, recorded by their titles.
            Assert.Equal(new[] { "Datei speichern unter:", "Datei auswählen:", "Datei auswählen:" }, messages.Take(3));
            Assert.StartsWith("Fehler beim Laden der Datei \"" + broken + "\"!", messages[3]);
        }

        [Fact]
        public void ASavedPlanFillsTheFormTheSameOpenedAsArgumentAndFromTheRecentFiles()
        {
            // A is saved from a fresh window, B from a window started with A as its argument, and
            // C from a window that opens A from the recent files.
            string[] files = new[] { "A.abs", "B.abs", "C.abs" }.Select(f => System.IO.Path.Combine(Path, f)).ToArray();
            // The plans the first window gave; the later windows must give the same list.
            Regelplan[] plans = null;
            Window("", form =>
            {
                EnterSite(form);
                // A long site in town, one lane closed, with a junction and a footpath.
                Select(form, "comboDauer", "ciLongDuration");
                Select(form, "comboLage", "ciOrtsgebiet");
                Select(form, "comboRestfahrbahn", "ciL4");
                Field<CheckBoxX>(form, "cbEinmuendungRechts").Checked = true;
                Field<TextBoxX>(form, "tbRoadnameRight").Text = "Schulgasse";
                Field<CheckBoxX>(form, "cbGehUndRadweg").Checked = true;
                Select(form, "comboFussRadweg", "ciGR3");
                Field<CheckBoxX>(form, "cbFussnote100").Checked = true;
                // 70 is the value chosen for footnote 100; it is checked later in the saved file.
                Field<ComboBoxEx>(form, "comboFussnote100").SelectedValue = 70;
                plans = Plans(form);
                Click(form, "btnBackstageSaveAs");
            }, Choose(files[0]));

            Window(files[0], form =>
            {
                Assert.StartsWith("A.abs - ", form.Text);
                Assert.Equal(plans, Plans(form));
                Click(form, "btnBackstageSaveAs");
            }, Choose(files[1]));

            Window("", form =>
            {
                ItemPanel recent = Field<ItemPanel>(form, "recentDocsItemPane");
                // The recent list holds A and B, in that order, by their Tags; clicking the first
                // item opens A.
                Assert.Equal(files.Take(2), recent.Items.Cast<BaseItem>().Select(i => i.Tag));
                Click(recent.Items[0]);
                Assert.Equal(plans, Plans(form));
                Click(form, "btnBackstageSaveAs");
            }, Choose(files[2]));

            // All three files hold the same properties, so opening A by argument or from the
            // recent files and saving it again lost nothing.
            Assert.Equal(Saved(files[0]), Saved(files[1]));
            Assert.Equal(Saved(files[0]), Saved(files[2]));
            Assert.Equal("70", Saved(files[2])["Fussnote100"]);
            // The in-town, long-duration site with one lane left gives a plan list that includes
            // L_3_VOR.
            Assert.Contains(Regelplan.L_3_VOR, plans);
        }

        [Fact]
        public void TheAbsDatabaseIsBackedUpToAFileAndLoadedBack()
        {
            // The live ABS database in the data folder, named by the setting.
            string live = System.IO.Path.Combine(Path, Settings.Default.ABSDatabaseName);
            string backup = System.IO.Path.Combine(Path, "Sicherung.db");
            Window("", form =>
            {
                // Its steps: Choose(backup) as the target, then OK on the success message. The
                // backup must equal the live file byte for byte.
                Click(form, "btnBackstageSaveDatabase");
                Assert.Equal(File.ReadAllBytes(live), File.ReadAllBytes(backup));

                // The backup is changed directly, so after the load the window's data set must
                // show the changed description.
                Sql("Data Source=\"" + backup + "\"", "UPDATE Regelplan SET Beschreibung = 'Aus der Sicherung' WHERE ID_regelplan = 49");
                // Loaded without another backup first.
                Click(form, "btnBackstageLoadDatabase");
                // Its steps: the backup chosen, No to the dialog that follows, OK to the success
                // message. The live file then equals the backup.
                Assert.Equal(File.ReadAllBytes(backup), File.ReadAllBytes(live));
                Assert.Equal("Aus der Sicherung", Field<BaustellensicherungDataSet>(form, "ds").Regelplan.Single(r => r.ID_regelplan == 49).Beschreibung);

                // With a backup first, which is cancelled: the database stays as it is.
                Execute(DatabaseType.ABS, "UPDATE Regelplan SET Beschreibung = :value WHERE ID_regelplan = 49", "Geändert");
                // Its steps: the backup chosen, Yes to the following dialog, and a cancelled file
                // dialog, so no import happens.
                Click(form, "btnBackstageLoadDatabase");
                Assert.Equal("Geändert", Sql(DatabaseManager.GetDatabaseConnectionString(DatabaseType.ABS), "SELECT Beschreibung FROM Regelplan WHERE ID_regelplan = 49"));
            }, Choose(backup), Answer(DialogResult.OK),
               Choose(backup), Answer(DialogResult.No), Answer(DialogResult.OK),
               Choose(backup), Answer(DialogResult.Yes), Choose(null));
            // messages[0] is the save dialog's title and [1] its success message; [2] to [4]
            // belong to the first load, and [4] is its success message.
            Assert.Equal("Die Datenbank wurde erfolgreich gesichert!", messages[1]);
            Assert.Equal("Die Datenbank wurde erfolgreich importiert!", messages[4]);
        }

        [Fact]
        public void ALogoChosenForAnApplicantIsStoredWithItsHeight()
        {
            string png = System.IO.Path.Combine(Path, "Logo.png");
            // A 30 by 10 pixel image, written to the data folder for the file dialog to pick.
            new System.Drawing.Bitmap(30, 10).Save(png);
            // Steps in order: the address book presses edit, which blocks until the applicant
            // dialog closes, and then closes itself; the applicant dialog gets the picture click
            // and OK; the file dialog opened by that click gets the PNG.
            Window("", form => Click(form, "btnBackstageStammdaten"),
                   stammdaten => { Press("btnEditAntragsteller")(stammdaten); stammdaten.Close(); },
                   edit =>
                   {
                       // A click on the picture.
                       Raise(Find(edit, "pbLogo"), "Click", EventArgs.Empty);
                       Press("btnOK")(edit);
                   }, Choose(png));
            // The single applicant row with a stored logo; its bytes must decode back to an image
            // 30 pixels wide.
            var row = new AdressenDataSetTableAdapters.AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) }.GetData().Single(r => r["Logo"] is byte[]);
            Assert.Equal(30, System.Drawing.Image.FromStream(new MemoryStream((byte[])row["Logo"])).Width);
            // The logo went to the applicant with id 1, and the stored height is 1.5.
            Assert.Equal(new object[] { 1L, 1.5 }, new[] { row["ID_antragsteller"], row["Logo_hoehe"] });
        }

        [Fact]
        public void NoTwoGroupsOfARibbonTabOverlap()
        {
            Window("", form =>
            {
                foreach (RibbonTabItem tab in Field<RibbonControl>(form, "ribbonControl").Items.OfType<RibbonTabItem>())
                {
                    // Clicking a tab shows its panel, so that its groups have laid-out bounds.
                    Click(tab);
                    RibbonBar[] groups = tab.Panel.Controls.OfType<RibbonBar>().ToArray();
                    // For each group, no other group in the same panel intersects its bounds.
                    Assert.All(groups, g => Assert.DoesNotContain(groups, o => o != g && o.Bounds.IntersectsWith(g.Bounds)));
                }
            });
        }

        [Fact]
        public void TheFileBackstageFillsTheWindowAfterAStartWithAPlan()
        {
            string file = System.IO.Path.Combine(Path, "Baustelle.abs");
            // A first window saves an empty plan, so that the second can start with a file as its
            // argument.
            Window("", form => Click(form, "btnBackstageSaveAs"), Choose(file));
            Window(file, form =>
            {
                // The file button opens the backstage, which must be exactly as large as the
                // window's client area.
                Click(form, "btnDatei");
                Control backstage = Field<Control>(form, "superTabControlBackstage");
                Assert.Equal(form.ClientSize, backstage.Size);
                // Its buttons are laid out in its strip, down to the last one.
                Control close = Descendants(backstage).OfType<Button>().Single(b => b.Text == "Schließen");
                // The close button must lie fully inside its parent's client area.
                Assert.True(close.Parent.ClientRectangle.Contains(close.Bounds));
            });
        }

        /// <summary>The number of pixels of the plan preview that are not white.</summary>
        private static int Drawn(PlanGenerationForm form)
        {
            Control plan = Field<Control>(form, "pnlPlan");
            using (System.Drawing.Bitmap bitmap = new System.Drawing.Bitmap(plan.Width, plan.Height))
            {
                plan.DrawToBitmap(bitmap, new System.Drawing.Rectangle(0, 0, plan.Width, plan.Height));
                int drawn = 0;
                // Every second pixel in both directions is sampled, so a 400 by 300 panel gives
                // 200 times 150, that is 30000 samples. The count serves only to compare previews.
                for (int x = 0; x < bitmap.Width; x += 2)
                {
                    for (int y = 0; y < bitmap.Height; y += 2)
                    {
                        // Compared as ARGB integers, because Color equality also compares how the
                        // colour was named.
                        drawn += bitmap.GetPixel(x, y).ToArgb() == System.Drawing.Color.White.ToArgb() ? 0 : 1;
                    }
                }
                return drawn;
            }
        }

        private static void Raise(Control control, string name, EventArgs e)
        {
            // Calls Control's protected On<name> method, so "Click" calls OnClick. The call is
            // virtual, so a control's override and its handlers run as they would for real input.
            typeof(Control).GetMethod("On" + name, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { e });
        }

        [Fact]
        public void TheSiteInputsGiveThePlansWithTheirFootnotesAndTheChosenPlanIsDrawnZoomedAndMoved()
        {
            Window("", form =>
            {
                // Opens the plan tab; the three choices give the plans K1 and K7.
                Click(form, "btnRegelplan");
                Select(form, "comboDauer", "ciShortDuration");
                Select(form, "comboWanderbaustelle", "ciStationaer");
                Select(form, "comboLage", "ciFreiland");
                Assert.Equal(new[] { Regelplan.RP_K1, Regelplan.RP_K7 }, Plans(form));

                // The grid lists the plans, the first is chosen and its footnotes are offered.
                DataGridView grid = Field<DataGridView>(form, "sgRegelplan");
                // The rows are data-bound, and each row's Kuerzel column lists the plans in order.
                Assert.Equal(new[] { "K1", "K7" }, grid.Rows.Cast<DataGridViewRow>().Select(r => ((DataRowView)r.DataBoundItem)["Kuerzel"]));
                Assert.StartsWith("K1 - ", Field<Control>(form, "pnlRegelplanHeader").Text);
                Assert.True(Field<CheckBoxX>(form, "cbFussnote98").Visible);
                Assert.False(Field<CheckBoxX>(form, "cbFussnote11").Visible);
                // Non-white pixel count of the K1 preview, compared below with that of K7.
                int k1 = Drawn(form);

                // Setting CurrentCell picks the second plan, as a click on the row would.
                grid.CurrentCell = grid.Rows[1].Cells[0];
                Assert.StartsWith("K7 - ", Field<Control>(form, "pnlRegelplanHeader").Text);
                Assert.False(Field<CheckBoxX>(form, "cbFussnote98").Visible);
                Assert.NotEqual(k1, Drawn(form));
                Assert.True(Drawn(form) > 0);

                // Zoom with the slider, then move the plan with the mouse.
                Control plan = Field<Control>(form, "pnlPlan");
                Panel background = Field<Panel>(form, "pnlBG");
                int width = plan.Width;
                // 300 triples the preview width, within 2 pixels for rounding.
                Field<Slider>(form, "sliderZoom").Value = 300;
                Assert.InRange(plan.Width, 3 * width - 2, 3 * width + 2);
                // Dragging from (300, 300) to (250, 200) moves the mouse 50 left and 100 up, after
                // which the background's AutoScrollPosition must read (-50, -100).
                Raise(plan, "MouseDown", new MouseEventArgs(MouseButtons.Left, 1, 300, 300, 0));
                Raise(plan, "MouseMove", new MouseEventArgs(MouseButtons.Left, 0, 250, 200, 0));
                Raise(plan, "MouseUp", new MouseEventArgs(MouseButtons.Left, 1, 250, 200, 0));
                Assert.Equal(new System.Drawing.Point(-50, -100), background.AutoScrollPosition);

                // With the Ctrl key held a left click zooms in, a right click out.
                Raise(plan, "KeyDown", new KeyEventArgs(Keys.ControlKey));
                Raise(plan, "MouseDown", new MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0));
                Assert.Equal(340, Field<Slider>(form, "sliderZoom").Value);
                Raise(plan, "MouseDown", new MouseEventArgs(MouseButtons.Right, 1, 100, 100, 0));
                Raise(plan, "KeyUp", new KeyEventArgs(Keys.ControlKey));
                Assert.Equal(300, Field<Slider>(form, "sliderZoom").Value);
            });
        }

        /// <summary>
        /// "4. Bescheidantrag generieren" puts the map section on its PDF page at the size of the page it
        /// was drawn for, 18 x 21.6 cm (21.6 x 18 cm in Querformat), so that the scale set holds on paper.
        /// </summary>
        [Fact]
        public void TheApplicationPdfShowsTheMapSectionAtTheScaleSet()
        {
            // 500 is drawn in portrait and 680 in landscape; each run writes its own PDF, named by
            // the scale.
            foreach (int scale in new[] { 500, 680 })
            {
                string pdf = System.IO.Path.Combine(Path, scale + ".pdf");
                Window("", form =>
                {
                    EnterSite(form);
                    Field<TextBoxX>(form, "tbBaufuehrerTelefonArbeitsfrei").Text = "0316 456";
                    // The map tab and the section panel are shown before the map is dragged and
                    // its scale is set.
                    Field<SuperTabControl>(form, "tabControlMain").SelectedTab = Field<SuperTabItem>(form, "tabItemMap");
                    Field<ExpandablePanel>(form, "exPnlKartenausschnitt").Expanded = true;
                    Field<CheckBoxX>(form, "rbQuerformat").Checked = scale == 680;
                    GMapEnhanced.Map map = Field<GMapEnhanced.Map>(form, "map");
                    // At zoom 17 the map is dragged 200 pixels right and down, then redrawn.
                    map.Zoom = 17;
                    Raise(map, "MouseDown", new MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0));
                    Raise(map, "MouseMove", new MouseEventArgs(MouseButtons.Left, 0, 250, 250, 0));
                    Raise(map, "MouseUp", new MouseEventArgs(MouseButtons.Left, 1, 250, 250, 0));
                    map.Refresh();
                    // The first step answers the scale dialog that opens here; the map must then
                    // hold the scale typed.
                    Field<ButtonX>(form, "btnSetScale").PerformClick();
                    Assert.Equal(scale, map.ScaleFactor);
                    // The next dialogs are the text block choice and the file the PDF is saved to.
                    Click(form, "btnCreateBescheid");
                }, dialog =>
                {
                    ((NumericUpDown)Find(dialog, "mapScaleIntegerInput")).Text = scale.ToString();
                    Press("btnOK")(dialog);
                }, dialog =>
                {
                    // Without text blocks, which would ask for inputs.
                    Field<List<Textbaustein>>(dialog, "lstTextbaustein").ForEach(t => t.CheckBox.Checked = false);
                    Press("btnOK")(dialog);
                }, Choose(pdf));

                // The section is the page's one image, drawn at the width and height (in points) of its cm operator.
                PdfPage page = PdfReader.Open(pdf, PdfDocumentOpenMode.Import).Pages.Cast<PdfPage>().Single(p => BescheidTests.Strings(ContentReader.ReadContent(p)).Contains("Kartenausschnitt"));
                COperator cm = ContentReader.ReadContent(page).OfType<COperator>().Single(o => o.OpCode.Name == "cm");
                // Operands 0 and 3 of cm are the horizontal and vertical size in points, and
                // dividing by 72 and multiplying by 2.54 gives cm. For example, 510.24 pt gives 18
                // cm and 612.28 pt gives 21.6 cm.
                Assert.Equal(scale == 500 ? new[] { 18, 21.6 } : new[] { 21.6, 18 }, new[] { 0, 3 }.Select(i => Math.Round(double.Parse(cm.Operands[i].ToString(), CultureInfo.InvariantCulture) / 72 * 2.54, 2)));
            }
        }

        [Fact]
        public void TheDecisionTreeRebuildsThePlansWhenTheSiteInputsChange()
        {
            Window("", form =>
            {
                // Each selection rebuilds the plan list at once, and the order of the list is part
                // of what is checked.
                Select(form, "comboDauer", "ciShortDuration");
                Select(form, "comboWanderbaustelle", "ciStationaer");
                Select(form, "comboLage", "ciOrtUndFreiland");
                Assert.Equal(new[] { Regelplan.RP_K1, Regelplan.RP_K2, Regelplan.RP_K7 }, Plans(form));
                Select(form, "comboWanderbaustelle", "ciWanderbaustelle");
                Select(form, "comboLage", "ciOrtsgebiet");
                Assert.Equal(new[] { Regelplan.RP_KM2, Regelplan.RP_L7D }, Plans(form));

                Select(form, "comboDauer", "ciLongDuration");
                Select(form, "comboLage", "ciFreiland");
                // A long site in open country gives no plan until the remaining lane width is
                // chosen.
                Assert.Empty(Plans(form));
                Select(form, "comboRestfahrbahn", "ciL1");
                Assert.Equal(new[] { Regelplan.L_1_1_TROTZ, Regelplan.L_2_FUSSNOTEN }, Plans(form));
                Select(form, "comboRestfahrbahn", "ciL4");
                Field<CheckBoxX>(form, "cbEinmuendungLinks").Checked = true;
                Assert.Equal(new[] { Regelplan.L_3_TROTZ, Regelplan.L_2_FUSSNOTEN, Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_AMPEL }, Plans(form));
                // Unchecked again, so that the junction plan stays out of the cases that follow.
                Field<CheckBoxX>(form, "cbEinmuendungLinks").Checked = false;

                Select(form, "comboLage", "ciOrtUndFreiland");
                Select(form, "comboRestfahrbahn", "ciUmleitung");
                Select(form, "comboUmleitung", "ciU4");
                Field<CheckBoxX>(form, "cbUmleitungVorrangaenderung").Checked = true;
                Assert.Equal(new[] { Regelplan.L_1_2_TROTZ, Regelplan.L_1_2_VOR, Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG,
                    Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU }, Plans(form));
                Field<CheckBoxX>(form, "cbGehUndRadweg").Checked = true;
                Select(form, "comboFussRadweg", "ciGR6");
                // The footpath plan appears between the L_1 and L_4 plans, so the list is kept in
                // order, not appended to.
                Assert.Equal(new[] { Regelplan.L_1_2_TROTZ, Regelplan.L_1_2_VOR, Regelplan.L_2_GEH_UND_RADWEG_GR_6,
                    Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG, Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU }, Plans(form));
            });
        }

        /// <summary>Picks the first of the offered postcodes in the PLZSelectionForm.</summary>
        private static Action<Form> Pick(params int[] offered)
        {
            return dialog =>
            {
                // The cast throws if the found control is not a ComboBox.
                ComboBox choice = dialog.Controls.Find("selectionComboBoxEx", true).Cast<ComboBox>().Single();
                // Compared sorted, so the order of the list does not matter; the first postcode
                // given is the one chosen.
                Assert.Equal(offered.OrderBy(p => p), choice.Items.Cast<int>().OrderBy(p => p));
                // The items are boxed ints, so an int is set as SelectedItem.
                choice.SelectedItem = offered[0];
                dialog.Controls.Find("btnOK", true).Cast<Button>().Single().PerformClick();
            };
        }

        [Fact]
        public void ThePostcodeGivesTheTownAndTheTownThePostcode()
        {
            Window("", form =>
            {
                IntegerInput plz = Field<IntegerInput>(form, "iiPLZ");
                TextBoxX ort = Field<TextBoxX>(form, "tbOrt");
                // The search buttons in the inputs (the postcode input has its clear button "x" too).
                Action search = () => Raise(plz.Controls.OfType<Button>().First(b => b.Text != "x"), "Click", EventArgs.Empty);
                // The town input has a single button, its search.
                Action searchTown = () => Raise(ort.Controls.OfType<Button>().Single(), "Click", EventArgs.Empty);

                // 4600 gives Wels. 4999 finds no town, so its message is answered OK by the first
                // step and the town stays Wels.
                plz.Value = 4600;
                search();
                Assert.Equal("Wels", ort.Text);
                plz.Value = 4999;
                search();
                Assert.Equal("Wels", ort.Text);

                // Town names match whatever the case, else in part, else not at all.
                ort.Text = " leonding ";
                // Surrounding spaces and lower case still find 4060.
                searchTown();
                Assert.Equal(4060, plz.Value);
                // Engerwitz offers 4209 and 4210 in the choice, which the second step answers with
                // 4209.
                ort.Text = "Engerwitz";
                searchTown();
                Assert.Equal(4209, plz.Value);
                // Graz offers 8020 and 8010, and the third step picks 8020.
                ort.Text = "Graz";
                searchTown();
                Assert.Equal(8020, plz.Value);
                // No match: a message, answered OK by the last step, and the postcode stays 8020.
                ort.Text = "Atlantis";
                searchTown();
                Assert.Equal(8020, plz.Value);
            }, Answer(DialogResult.OK), Pick(4209, 4210), Pick(8020, 8010), Answer(DialogResult.OK));
            Assert.Equal("Es konnte kein Ort mit der Postleitzahl 4999 gefunden werden!", messages[0]);
            // The message shows the town trimmed and in lower case.
            Assert.Equal("Es konnte keine Postleitzahl für den Ort atlantis gefunden werden!", messages[3]);
        }

        /// <summary>
        /// This Mono hands a link to no desktop opener (its shell execute has no xdg-open fallback):
        /// it runs the program of that name found on PATH. A stand-in of each name, in a folder of
        /// its own on PATH, records what it is handed; the links it got are returned (waiting for as
        /// many as given).
        /// </summary>
        private List<string> Opened(string[] links, Action open)
        {
            // Each script appends $0, the path it was started by, to this file, one line per run.
            string log = System.IO.Path.Combine(Path, "geoeffnet.txt");
            string path = Environment.GetEnvironmentVariable("PATH");
            List<string> folders = new List<string>();
            // One folder per distinct link. The link is used as a relative path inside it, so a
            // link containing slashes creates subfolders, and its last part becomes the script's
            // file name.
            foreach (string link in links.Distinct())
            {
                string folder = System.IO.Path.Combine(Path, "opener" + folders.Count);
                string program = folder + "/" + link;
                Directory.CreateDirectory(System.IO.Path.GetDirectoryName(program));
                File.WriteAllText(program, "#!/bin/sh\necho \"$0\" >> '" + log + "'\n");
                Process.Start("chmod", "+x \"" + program + "\"").WaitForExit();
                folders.Add(folder);
            }
            // The new folders come first on PATH, so a program started by the link's name finds
            // the script.
            Environment.SetEnvironmentVariable("PATH", string.Join(":", folders) + ":" + path);
            try
            {
                open();
            }
            finally
            {
                // Restored in finally, whatever open does.
                Environment.SetEnvironmentVariable("PATH", path);
            }
            Stopwatch watch = Stopwatch.StartNew();
            // Waits up to 10 seconds for as many lines as links were given, repeats included;
            // after that it returns what has arrived.
            while (watch.Elapsed.TotalSeconds < 10 && (!File.Exists(log) || File.ReadAllLines(log).Length < links.Length))
            {
                System.Threading.Thread.Sleep(100);
            }
            // The regex strips everything up to the opener folder from each recorded path, leaving
            // the link as it was handed over. Without a log file, nothing was opened.
            return File.Exists(log) ? File.ReadAllLines(log).Select(l => System.Text.RegularExpressions.Regex.Replace(l, "^.*/opener[0-9]+/", "")).ToList() : new List<string>();
        }

        [Fact]
        public void TheInfoAndPublisherButtonsHandTheirPagesToTheSystem()
        {
            // The links follow the order of the buttons below. The publications link occurs twice,
            // so Opened makes 13 scripts but waits for 14 lines.
            string[] links =
            {
                "http://www.vendor.example", "http://www.vendor.example/default.aspx?loc=kontakt", "mailto:office@publisher.example?subject=ABS-Problemmeldung",
                "http://www.publisher.example/default.aspx?loc=aboservice", "http://www.publisher.example/default.aspx?loc=newsletter",
                "http://www.publisher.example/default.aspx?loc=shop", "http://www.publisher.example/default.aspx?loc=veranstaltungen",
                "http://www.publisher.example/default.aspx?loc=publikationen", "http://www.publisher.example/default.aspx?loc=rve",
                "http://www.publisher.example/default.aspx?loc=rvs", "http://www.publisher.example/default.aspx?loc=woerterbuch",
                "http://www.publisher.example/default.aspx?loc=leistung", "http://www.publisher.example/default.aspx?loc=organisation",
                // The authentic interpretations are among the publications.
                "http://www.publisher.example/default.aspx?loc=publikationen",
            };
            string[] buttons =
            {
                "btnInfoHomepage", "btnInfoKontakt", "btnFSVSendProblem", "btnFSVServicebereichAbo", "btnFSVNewsletter", "btnFSVShop",
                "btnFSVVeranstaltungen", "btnFSVPublikationen", "btnFSVRVE", "btnFSVRVS", "btnFSVWoerterbuch", "btnFSVLeistungsbeschreibung",
                "btnFSVOrganisation", "btnFSVAuthentischeInterpretationen",
            };
            List<string> opened = null;
            // All buttons are clicked inside the job, while PATH is changed around the clicks.
            Window("", form => opened = Opened(links, () => buttons.ToList().ForEach(b => Click(form, b))));

            // Compared sorted, since the scripts can finish in any order.
            Assert.Equal(links.OrderBy(l => l), opened.OrderBy(l => l));
            // No button raised a message.
            Assert.Empty(messages);
        }

        /// <summary>
        /// Both documents are handed to the system by their path. This Mono opens no document (see
        /// Opened), so the window says it could not: the message names the file it handed over.
        /// </summary>
        [Fact]
        public void TheTermsAreWrittenAsPdfAndTheChecklistIsLookedForNextToTheProgram()
        {
            // Deleted first, so the check below sees only a file that this run wrote.
            string agb = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "AGB_20170501.pdf");
            File.Delete(agb);
            Window("", form =>
            {
                Click(form, "btnInfoAGBs");
                // Each click's message is answered OK by one step.
                Click(form, "btnInfoHilfe");
            }, Answer(DialogResult.OK), Answer(DialogResult.OK));

            // The written file must equal the embedded resource byte for byte.
            Assert.Equal(Resources.AGB_20170501, File.ReadAllBytes(agb));
            Assert.StartsWith($"Die Datei {agb} konnte nicht geöffnet werden!", messages[0]);
            // The tests run in a test host, whose folder holds no checklist; the program's folder does.
            Assert.Equal($"Die Datei {Application.StartupPath}/ABS_Checkliste_Baustellen.pdf konnte nicht gefunden werden!", messages[1]);
            // The folder of the program's assembly, taken from its CodeBase URI, must hold a PDF
            // checklist.
            string program = System.IO.Path.GetDirectoryName(new Uri(typeof(PlanGenerationForm).Assembly.CodeBase).LocalPath);
            // A PDF file starts with the %PDF header.
            Assert.StartsWith("%PDF", File.ReadAllText(System.IO.Path.Combine(program, "ABS_Checkliste_Baustellen.pdf")));
        }

        [Fact]
        public void TheLicenceExpiryIsShownAndWarnedOfWhenTheWindowIsShown()
        {
            // With the licence valid for a year, the label shows the date in the short date
            // format, and no warning appears.
            Window("", form => Assert.Equal($"Lizenz gültig bis: {DateTime.Now.AddYears(1):d}", Field<Control>(form, "lblBackstageLizenzInfo").Text));
            Assert.Empty(messages);

            // Twenty days ahead, a single warning appears at start and is answered with No.
            ValidUntil(DateTime.Now.AddDays(20));
            Window("", form => { });
            Assert.Equal($"ACHTUNG! die Lizenz ist nur noch bis zum {DateTime.Now.AddDays(20):d} gültig! Bitte denken Sie rechtzeitig daran, die Lizenz zu verlängern!", messages.Single());

            messages.Clear();
            // Three days ahead, the warning goes on with different text after the date.
            ValidUntil(DateTime.Now.AddDays(3));
            Window("", form => { });
            Assert.StartsWith($"ACHTUNG! die Lizenz ist nur noch bis zum {DateTime.Now.AddDays(3):d} gültig! Um das Programm", messages.Single());
        }

        [Fact]
        public void TheWindowSizeAndStateAreKeptInTheSettings()
        {
            // The saved settings set the window's size before it opens.
            Settings.Default.FormSize = new System.Drawing.Size(1000, 700);
            Settings.Default.FormMaximized = false;
            Window("", form =>
            {
                Assert.Equal(new System.Drawing.Size(1000, 700), form.Size);
                // Resized inside the job; closing the window has to store the new size.
                form.Size = new System.Drawing.Size(1100, 750);
            });
            // Reload reads the saved settings back, so the check sees what was saved, not a value
            // held in memory.
            Settings.Default.Reload();
            Assert.Equal(new System.Drawing.Size(1100, 750), Settings.Default.FormSize);
            Assert.False(Settings.Default.FormMaximized);

            // (Maximized cannot be tried here: under Xvfb with no window manager a window stays Normal.)
        }

        /// <summary>
        /// The licence buttons open their ZalveVan dialogs, which ask the refusing licence server.
        /// The licence folder is as a refused first start leaves it, with a licence row that the
        /// server does not know.
        /// </summary>
        [Fact]
        public void TheLicenceButtonsOpenTheirDialogsAgainstTheLicenceServer()
        {
            // The licence folder under the common application data folder. An existing one is
            // moved aside to saved and put back in finally.
            string folder = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FSVABS");
            string saved = folder + ".vor-hauptfenster";
            // Shared with the other test processes that use the licence folder.
            using (FileStream lockFile = new FileStream(System.IO.Path.Combine(System.IO.Path.GetTempPath(), "FSVABS.lock"), FileMode.OpenOrCreate))
            using (LicenseServer.Server server = LicenseServer.Server.Start(0))
            {
                // Retries every 200 ms until the first byte is locked; the lock is held until the
                // file stream is disposed.
                while (true) try { lockFile.Lock(0, 1); break; } catch (IOException) { System.Threading.Thread.Sleep(200); }
                if (Directory.Exists(folder)) Directory.Move(folder, saved);
                System.Net.IWebProxy proxy = System.Net.WebRequest.DefaultWebProxy;
                // The default proxy points at the local server started on port 0, so the web
                // requests of the licence dialogs reach it. The old proxy is restored in finally.
                System.Net.WebRequest.DefaultWebProxy = new System.Net.WebProxy("http://127.0.0.1:" + server.Port);
                string proxyServer = "127.0.0.1:" + server.Port, online = null, renewal = null, rights = null;
                try
                {
                    Window("", form =>
                    {
                        // Created and disposed before the insert below, which writes a licence row
                        // into the licence database inside the folder.
                        new ZalveVan.clsLizenzStart("FSVABS").Dispose();
                        Sql("Data Source=\"" + folder + "/RENBEDORLic.fgd\"", "INSERT INTO staLizenzen (IDLizenzen, Lizenznummer, Name, Ort, Lizenzkey, Registrierung, Freischaltung) "
                            + "VALUES (:p0, 1, 'Muster Bau GmbH', 'Graz', :p1, :p1, :p2)", Guid.NewGuid().ToString(), "HXRFA-SUKCL-HXRFA-SUKCL-HXRFA-SUKCL", "XHXHH-SUKCL-HXRFA-SUKCL-HXRFA-HHHHH");

                        // Steps are handed out in the order the dialogs appear: the first is
                        // cancelled, then the proxy dialog, the online test, the data folder
                        // message, the renewal, the licence dialog, and last a message answered
                        // OK.
                        Click(form, "btnLizenzProxy");
                        // The proxy dialog's server and user have to reach the map provider as its
                        // proxy and credential.
                        System.Net.WebProxy map = Assert.IsType<System.Net.WebProxy>(GMap.NET.MapProviders.GMapProvider.WebProxy);
                        Assert.Equal(new Uri("http://" + proxyServer + "/"), map.Address);
                        Assert.Equal("planer", ((System.Net.NetworkCredential)GMap.NET.MapProviders.GMapProvider.Credential).UserName);

                        Click(form, "btnLizenzTestOnline");
                        Click(form, "btnLizenzTestDataDirectory");
                        Click(form, "btnLizenzVerlaengern");
                        Click(form, "btnLizenzLizenz");
                        // The window is still open after all the licence dialogs.
                        Assert.False(form.IsDisposed);
                    },
                    Press("butTab1Abbruch"),
                    dialog =>
                    {
                        // The password goes into both password fields.
                        Find(dialog, "txtSYSProxyServer").Text = proxyServer;
                        Find(dialog, "txtSYSProxyUser").Text = "planer";
                        Find(dialog, "txtSYSProxyPassword").Text = "geheim";
                        Find(dialog, "txtSYSProxyPassword2").Text = "geheim";
                        Press("butSchreiben")(dialog);
                    },
                    dialog =>
                    {
                        Press("butTab1Testen")(dialog);
                        // The result text of the online test is kept for the checks after the
                        // window has closed.
                        online = Find(dialog, "txtMeldung").Text;
                        dialog.Close();
                    },
                    dialog =>
                    {
                        // The message's single label holds the data folder.
                        rights = dialog.Controls.OfType<Label>().Single().Text;
                        dialog.Close();
                    },
                    When(dialog => Find(dialog, "butTab1Reaktivieren").Visible, dialog =>
                    {
                        // Runs once the reactivation button shows; the first licence row's message
                        // is read after reactivating.
                        Press("butTab1Reaktivieren")(dialog);
                        renewal = (string)((DataGridView)Find(dialog, "dgLizenzen")).Rows[0].Cells["Meldung"].Value;
                        Press("butTab1Weiter")(dialog);
                    }),
                    When(dialog => Find(dialog, "txtTab1Name").Text == "Muster Bau GmbH", dialog =>
                    {
                        // The refusal is answered by the next step.
                        Press("butTab2Aktivieren")(dialog);
                        Press("butTab2Abbruch")(dialog);
                    }),
                    Answer(DialogResult.OK));
                }
                finally
                {
                    // Restores the proxy, the map settings and the licence folder even when the
                    // run failed.
                    System.Net.WebRequest.DefaultWebProxy = proxy;
                    GMap.NET.MapProviders.GMapProvider.WebProxy = null;
                    GMap.NET.MapProviders.GMapProvider.Credential = null;
                    if (Directory.Exists(folder)) Directory.Delete(folder, true);
                    if (Directory.Exists(saved)) Directory.Move(saved, folder);
                }
                Assert.Contains("Die Verbindung mit dem RENBEDOR-Service konnte NICHT hergestellt werden.", online);
                Assert.Contains(LicenseServer.Server.CheckReaderVersionRefusal, online);
                // The expected text joins the folder with a backslash, whatever the platform's
                // separator.
                Assert.Equal("Datenordner: " + Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\\FSVABS", rights);
                Assert.Equal(LicenseServer.Server.ReAktivateLicenseRefusal, renewal);
                Assert.Contains("Die Lizenz konnte nicht deaktiviert werden!", messages);
            }
        }
    }
}
