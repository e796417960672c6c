/*
 * Opens each settings or data dialog from its button handler in the running main window and acts
 * on it as a user would, then checks what it stored. Run starts the window's message loop, and a
 * 200 ms timer polls the open modal forms: the first dialog of the wanted type is handed once to
 * the drive delegate and then closed, and every other dialog gets No. Once the window is shown and
 * no dialog is open, the handler is posted to the window through reflection, afterwards runs, and
 * the window closes, which ends Application.Run. The first error is held in a local and rethrown
 * after the loop. Type, Click and AssertRefused act through focus and button clicks, so the
 * dialogs' own validation and binding run.
 */
using System;
using System.Diagnostics;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using Baustellensicherung.AdressenDataSetTableAdapters;
using Baustellensicherung.BaustellensicherungDataSetTableAdapters;
using Baustellensicherung.Utilities;
using GMap.NET.MapProviders;
using Xunit;

namespace Baustellensicherung.Tests
{
    /// <summary>
    /// Each dialog opened from its caller in the running main window and driven as a user would,
    /// from a timer, since the caller waits in ShowDialog.
    /// </summary>
    public class DialogTests : DataFolder
    {

        /// <summary>
        /// Searches the whole control tree below parent. Single throws if the name is missing or
        /// appears twice, so a renamed control fails the test at once.
        /// </summary>
        private static T Find<T>(Control parent, string name) where T : Control
        {
            return (T)parent.Controls.Find(name, true).Single();
        }

        /// <summary>
        /// Types into a field as a user does: the field gets the focus, and the binding takes the
        /// text once the focus moves on. A number input takes the keys in its text box.
        /// </summary>
        private static void Type(Form dialog, string field, string text)
        {
            Control control = Find<Control>(dialog, field);
            control.Focus();
            (control is NumericUpDown ? control.Controls.OfType<TextBox>().Single() : control).Text = text;
        }

        private static void Click(Form dialog, string button)
        {
            Button b = Find<Button>(dialog, button);
            // Focusing the button first takes the focus off the last typed field, so that field's
            // validation and binding run before the click handler reads the data.
            b.Focus();
            b.PerformClick();
        }

        /// <summary>
        /// Clicks OK and checks the dialog stayed open with an error at the empty field.
        /// </summary>
        private static void AssertRefused(Form dialog, string emptyField)
        {
            Click(dialog, "btnOK");
            // A refused OK leaves the modal dialog shown; a dialog that closed here would end
            // ShowDialog in the caller.
            Assert.True(dialog.Visible);
            // The error provider is read from the dialog's private field named errorProvider, and
            // the refusal counts only if it holds a non-empty message for exactly this field.
            Assert.NotEqual("", Field<ErrorProvider>(dialog, "errorProvider").GetError(Find<Control>(dialog, emptyField)));
        }

        /// <summary>
        /// Starts the main window as Program.Main does after the licence check, calls the button
        /// handler of the caller once the window is up, and hands the dialog of type T to drive.
        /// After the handler returned, afterwards sees the window. Other dialogs (the licence
        /// expiry warning) are answered with No.
        /// </summary>
        private void Run<T>(string handler, Action<T> drive, Action<PlanGenerationForm> afterwards = null, Action<PlanGenerationForm> before = null) where T : Form
        {
            Copy();
            // Holds the first error of drive or, failing that, of the handler, so it can be
            // rethrown after the message loop instead of surfacing inside a tick or a posted call.
            Exception failure = null;
            // shown is set by the Shown event, started lets the handler be posted only once, and
            // driven lets drive run only once; driven is also asserted at the end.
            bool shown = false, started = false, driven = false;
            // Bounds the wait for a second dialog of the wanted type: after 30 seconds, every
            // modal dialog still open is answered with No, the wanted type included.
            Stopwatch watch = Stopwatch.StartNew();
            using (PlanGenerationForm form = new PlanGenerationForm(""))
            using (Timer timer = new Timer { Interval = 200 })
            {
                // ShowDialog runs a nested message loop, so this timer keeps ticking while the
                // handler waits inside it. That is the only place from which the dialog can be
                // reached.
                timer.Tick += (s, e) =>
                {
                    var dialogs = Application.OpenForms.Cast<Form>().Where(f => f != form && f.Modal).ToList();
                    foreach (Form dialog in dialogs)
                    {
                        if (dialog is T own && !driven)
                        {
                            // Set before drive runs, so that a tick raised while drive is busy,
                            // for instance while it waits in a nested dialog, does not hand the
                            // same dialog over again.
                            driven = true;
                            try
                            {
                                drive(own);
                            }
                            catch (Exception ex)
                            {
                                // Kept rather than thrown, so that a failed assertion in drive
                                // fails the test after Application.Run returns instead of escaping
                                // from the timer tick.
                                failure = ex;
                            }
                            // Closing ends the caller's ShowDialog whether drive confirmed the
                            // dialog, cancelled it or failed, so the handler can return.
                            dialog.Close();
                        }
                        else if (!(dialog is T) || watch.Elapsed.TotalSeconds > 30)
                        {
                            // Setting DialogResult on a modal form closes it and makes its
                            // ShowDialog return No.
                            dialog.DialogResult = DialogResult.No;
                        }
                    }
                    // The handler starts only after the window was shown and no start-up dialog is
                    // open, so it never runs under a message that is still modal.
                    if (shown && !started && dialogs.Count == 0)
                    {
                        started = true;
                        // Posted with BeginInvoke, so the handler and the ShowDialog inside it run
                        // from the window's own message loop, not nested inside this tick.
                        form.BeginInvoke((Action)(() =>
                        {
                            try
                            {
                                before?.Invoke(form);
                                // The handler is private, so it is looked up by name and called
                                // with the window as sender. A misspelt name makes GetMethod
                                // return null, and the call on null throws into the catch below.
                                typeof(PlanGenerationForm).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance)
                                                          .Invoke(form, new object[] { form, EventArgs.Empty });
                                afterwards?.Invoke(form);
                            }
                            catch (Exception ex)
                            {
                                // ?? keeps an error that drive raised ahead of a later one, for
                                // example a failed check in afterwards.
                                failure = failure ?? ex;
                            }
                            // Closing the main window ends Application.Run below, so the test
                            // method can go on.
                            form.Close();
                        }));
                    }
                };
                form.Shown += (s, e) => shown = true;
                timer.Start();
                // Blocks in the message loop until the window closes; everything above runs from
                // its timer ticks and posted calls.
                Application.Run(form);
            }
            if (failure != null)
            {
                // The reflected handler call wraps its errors in TargetInvocationException, so the
                // inner error is rethrown instead. ExceptionDispatchInfo keeps the stack trace
                // from where it was raised.
                ExceptionDispatchInfo.Capture(failure is TargetInvocationException ? failure.InnerException : failure).Throw();
            }
            // Fails a test whose dialog never opened. Such a test would otherwise pass, since all
            // its checks are inside drive.
            Assert.True(driven);
        }

        [Fact]
        public void StammdatenFormSavesANewAuthority()
        {
            // In the address book, a new address is first refused without a name, then saved with
            // its name, street, house number and town.
            Run<StammdatenForm>("btnStammdaten_Click", dialog =>
            {
                Click(dialog, "btnNewAdresse");
                AssertRefused(dialog, "bezeichnungTextBoxX");

                Type(dialog, "bezeichnungTextBoxX", "Stadtamt Teststadt");
                Type(dialog, "strasseTextBoxX", "Hauptplatz");
                Type(dialog, "hausnummerTextBoxX", "7");
                Type(dialog, "ortTextBoxX", "Teststadt");
                Click(dialog, "btnOK");
                Assert.Equal(DialogResult.OK, dialog.DialogResult);
            });

            // Read back through a new table adapter on its own connection, so the check sees what
            // reached the Adressen database rather than the dialog's data set.
            var row = new AdresseTableAdapter { Connection = Connect(DatabaseType.Adressen) }.GetData()
                .Single(x => (string)x["Bezeichnung"] == "Stadtamt Teststadt");
            Assert.Equal(new object[] { "Hauptplatz", "7", "Teststadt" }, new[] { row["Strasse"], row["Hausnummer"], row["Ort"] });
        }

        [Fact]
        public void StammdatenFormAddsAndEditsAnApplicant()
        {
            Run<StammdatenForm>("btnStammdaten_Click", dialog =>
            {
                // The applicant dialog is modal over the address book: a timer of its own drives it
                // outside its ticks and answers an error message with No. An error in its Load goes
                // to ThreadException, which would otherwise end the program.
                void Applicant(string button, Action<AddEditAntragstellerForm> drive)
                {
                    Exception failure = null;
                    bool driven = false;
                    // Keeps the first error that reaches Application.ThreadException while the
                    // click below is running.
                    System.Threading.ThreadExceptionEventHandler onError = (s, e) => failure = failure ?? e.Exception;
                    using (Timer timer = new Timer { Interval = 200 })
                    {
                        timer.Tick += (s, e) =>
                        {
                            // Any modal form other than the address book is either the applicant
                            // dialog or a message it raised; a message gets No.
                            foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f != dialog).ToList())
                            {
                                if (!(f is AddEditAntragstellerForm edit))
                                {
                                    f.DialogResult = DialogResult.No;
                                }
                                else if (!driven)
                                {
                                    // Set before posting, so later ticks do not post the same
                                    // dialog again. BeginInvoke lets drive run from the applicant
                                    // dialog's own ShowDialog loop.
                                    driven = true;
                                    edit.BeginInvoke((Action)(() =>
                                    {
                                        try { drive(edit); } catch (Exception ex) { failure = failure ?? ex; }
                                        edit.Close();
                                    }));
                                }
                            }
                        };
                        Application.ThreadException += onError;
                        try
                        {
                            timer.Start();
                            // Blocks until the applicant dialog closes, because the button opens
                            // it with ShowDialog; the timer above keeps ticking inside that
                            // dialog's loop.
                            Click(dialog, button);
                        }
                        finally
                        {
                            // Unhooked in finally, so a failing click does not leave the handler
                            // attached for later dialogs or tests.
                            Application.ThreadException -= onError;
                        }
                    }
                    if (failure != null) ExceptionDispatchInfo.Capture(failure).Throw();
                    Assert.True(driven);
                }

                // First call: a new applicant is filled in, and OK is refused at the town field
                // while the town is still empty.
                Applicant("btnNewAntragsteller", edit =>
                {
                    Type(edit, "firmaTextBoxX", "Prüfbau GmbH");
                    Type(edit, "vornameTextBoxX", "Anna");
                    Type(edit, "nachnameTextBoxX", "Berger");
                    Type(edit, "strasseTextBoxX", "Ringstraße");
                    Type(edit, "hausnummerTextBoxX", "12");
                    // Typed into the empty postcode and left with Tab.
                    Type(edit, "postleitzahlIntegerInput", "5020");
                    // SelectNextControl moves the focus forward as Tab would, so the postcode
                    // input is left and commits 5020.
                    edit.SelectNextControl(edit.ActiveControl, true, true, true, true);
                    AssertRefused(edit, "ortTextBoxX");

                    Type(edit, "ortTextBoxX", "Teststadt");
                    Click(edit, "btnOK");
                    Assert.Equal(DialogResult.OK, edit.DialogResult);
                });
                // Second call: the saved applicant opens with the values of the first call, and
                // then the postcode and town are changed.
                Applicant("btnEditAntragsteller", edit =>
                {
                    Assert.Equal("Prüfbau GmbH", Find<Control>(edit, "firmaTextBoxX").Text);
                    Assert.Equal("5020", Find<Control>(edit, "postleitzahlIntegerInput").Text);
                    // Typed over the filled postcode and left with a click into the town.
                    Type(edit, "postleitzahlIntegerInput", "4020");
                    Type(edit, "ortTextBoxX", "Neustadt");
                    Click(edit, "btnOK");
                });
            });

            var row = new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) }.GetData()
                .Single(x => (string)x["Firma"] == "Prüfbau GmbH");
            // The postcode is compared as the int 4020, so the typed text has to arrive as an
            // integer column value; Vorname and Strasse keep their first-call values.
            Assert.Equal(new object[] { "Anna", "Ringstraße", 4020, "Neustadt" }, new[] { row["Vorname"], row["Strasse"], row["Postleitzahl"], row["Ort"] });
        }

        [Fact]
        public void TextbausteinFormSavesANewTextBlockWithInputAndPlan()
        {
            // Set inside drive to the id behind the checked plan, for comparison with the link
            // that is saved.
            long regelplan = 0;
            Run<TextbausteinForm>("btnTextbausteineVerwaltung_Click", dialog =>
            {
                Click(dialog, "btnNew");
                // OK on the new text block is refused while its title is empty.
                AssertRefused(dialog, "titelTextBoxX");

                Type(dialog, "titelTextBoxX", "Prüfbaustein");
                Type(dialog, "textTextBoxX", "Die Zufahrt {0} bleibt frei.");
                // Adds one input to the block; the saved block must later have exactly one input
                // row.
                Click(dialog, "btnNewEingabe");
                Find<CheckedListBox>(dialog, "lstRegelplaene").SetItemChecked(0, true);
                // The id is taken at index 0 of the dialog's private id list, matching the item
                // checked at index 0 of the list box.
                regelplan = Field<System.Collections.Generic.List<long>>(dialog, "lstRegelplanIDs")[0];
                Click(dialog, "btnOK");
                Assert.Equal(DialogResult.OK, dialog.DialogResult);
            });

            // A typed data set filled by three adapters, so the row's child accessors for inputs
            // and plan links resolve through the data set's relations.
            var ds = new BaustellensicherungDataSet();
            new TextbausteinTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.Textbaustein);
            new TextbausteinEingabeTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.TextbausteinEingabe);
            new Regelplan_TextbausteinTableAdapter { Connection = Connect(DatabaseType.ABS) }.Fill(ds.Regelplan_Textbaustein);
            var row = ds.Textbaustein.Single(x => x.Titel == "Prüfbaustein");
            Assert.Equal("Die Zufahrt {0} bleibt frei.", row.Text);
            Assert.Single(row.GetTextbausteinEingabeRows());
            // Exactly one plan link was saved, and it points to the plan checked in the dialog.
            Assert.Equal(regelplan, row.GetRegelplan_TextbausteinRows().Single().FID_regelplan);
        }

        [Fact]
        public void OptionFormSetsTheMapProxy()
        {
            // The try/finally resets the saved proxy setting and the map provider's static proxy,
            // because both outlive this test.
            try
            {
                Run<OptionForm>("btnOptions_Click", dialog =>
                {
                    // Choosing the manual proxy makes the server name required, so OK with an
                    // empty name is refused.
                    Find<CheckBox>(dialog, "rbProxyServerManualSettings").Checked = true;
                    Type(dialog, "serverNameTextBoxX", "");
                    AssertRefused(dialog, "serverNameTextBoxX");

                    Type(dialog, "serverNameTextBoxX", "127.0.0.1");
                    // Set as a Value rather than typed, so no focus change is needed before OK.
                    Find<NumericUpDown>(dialog, "serverPortIntegerInput").Value = 3128;
                    Click(dialog, "btnOK");
                },
                form => Assert.Equal(new Uri("http://127.0.0.1:3128/"), ((WebProxy)GMapProvider.WebProxy).Address));
                // Checked after Run has returned, so this is the setting that OK stored.
                Assert.Equal(ProxyOption.ProxyServerManualSettings, Properties.Settings.Default.OptionsMapProxy);
            }
            finally
            {
                // Back to no proxy and saved, so later tests and runs start without one.
                Properties.Settings.Default.OptionsMapProxy = ProxyOption.NoProxyServer;
                Properties.Settings.Default.Save();
                GMapProvider.WebProxy = null;
            }
        }

        [Fact]
        public void InfoFormShowsTheVersion()
        {
            Run<InfoForm>("btnInfoInfo_Click", dialog =>
            {
                // The expected label is built from the same Utils.GetVersion(3) call, so the check
                // holds for any version number.
                Assert.Equal("Version " + Utils.GetVersion(3), Find<Control>(dialog, "lblVersion").Text);
                Click(dialog, "btnOK");
            });
        }

        [Fact]
        public void PLZSelectionFormSetsTheChosenTown()
        {
            // Set inside drive and compared in afterwards with the window's town field.
            string ort = null;
            // The postcode input's custom button opens the town choice. before runs first and puts
            // 4210 in that input, so the choice lists that postcode's towns.
            Run<PLZSelectionForm>("iiPLZ_ButtonCustomClick", dialog =>
            {
                // Nothing is selected when the dialog opens, so OK is refused at the combo box.
                AssertRefused(dialog, "selectionComboBoxEx");

                ComboBox towns = Find<ComboBox>(dialog, "selectionComboBoxEx");
                // Index 1 is taken rather than 0, so the check also catches a window that keeps
                // the first town instead of the one chosen.
                Assert.Equal(3, towns.Items.Count);
                towns.SelectedIndex = 1;
                ort = (string)towns.SelectedItem;
                Click(dialog, "btnOK");
            },
            form => Assert.Equal(ort, Field<Control>(form, "tbOrt").Text),
            // 4210 stands for three towns in PLZ.db.
            form => Field<NumericUpDown>(form, "iiPLZ").Value = 4210);
        }

        [Fact]
        public void SetPlanScaleFormSetsTheMapScale()
        {
            Run<SetPlanScaleForm>("btnSetScale_Click", dialog =>
            {
                // The emptied scale input is refused. Then 2500 is typed, and the map's
                // ScaleFactor must show it after the dialog closes.
                Type(dialog, "mapScaleIntegerInput", "");
                AssertRefused(dialog, "mapScaleIntegerInput");

                Type(dialog, "mapScaleIntegerInput", "2500");
                Click(dialog, "btnOK");
            },
            form => Assert.Equal(2500, Field<GMapEnhanced.Map>(form, "map").ScaleFactor));
        }
    }
}
