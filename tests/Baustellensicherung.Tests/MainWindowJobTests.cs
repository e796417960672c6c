using System;
using System.Collections.Generic;
using System.Configuration;
using System.Diagnostics;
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
using SydeLio;
using Xunit;

namespace Baustellensicherung.Tests
{
    /// <summary>
    /// The file, plan and info jobs of the main window, started as Program.Main does after the
    /// licence check and driven through its buttons and inputs as a user would.
    /// </summary>
    public class MainWindowJobTests : DataFolder, IDisposable
    {
        // The window writes its size, the map and the recent files into the settings: they are put back.
        private readonly Dictionary<string, object> savedSettings = Settings.Default.Properties.Cast<SettingsProperty>()
            .ToDictionary(p => p.Name, p => Settings.Default[p.Name]);

        /// <summary>The text of every dialog the test left to the window, answered with No.</summary>
        private readonly List<string> messages = new List<string>();

        public MainWindowJobTests()
        {
            Copy();
            Settings.Default.RecentFiles = "";
            // As after a passed check of a licence valid for another year.
            ValidUntil(DateTime.Now.AddYears(1));
        }

        private static void ValidUntil(DateTime date)
        {
            typeof(Utils).GetProperty("LizenzGueltigBis").SetValue(null, date);
        }

        public new void Dispose()
        {
            foreach (KeyValuePair<string, object> setting in savedSettings)
            {
                Settings.Default[setting.Key] = setting.Value;
            }
            Settings.Default.Save();
            base.Dispose();
        }

        private static T F<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
        }

        private static string AllText(Control control)
        {
            return control.Text + " " + string.Join(" ", control.Controls.Cast<Control>().Select(AllText));
        }

        /// <summary>A click on a ribbon or backstage button.</summary>
        private static void Click(PlanGenerationForm form, string button)
        {
            typeof(BaseItem).GetMethod("OnViewClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(F<BaseItem>(form, button), null);
        }

        /// <summary>Types the path into an open or save file dialog and confirms it.</summary>
        private static void ChooseFile(Form dialog, string path)
        {
            dialog.Controls.OfType<ComboBox>().Single(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown).Text = path;
            dialog.Controls.OfType<Button>().Single(b => b.Text == "Open" || b.Text == "Save").PerformClick();
        }

        /// <summary>
        /// Opens the window (with file as the command line argument), runs job once it is up and
        /// closes it. Each dialog opened meanwhile is handed to answer, which returns false for a
        /// dialog it leaves to the window: those are answered with No and their text is kept in
        /// messages.
        /// </summary>
        private void Window(Action<PlanGenerationForm> job, Func<Form, bool> answer = null, string file = "")
        {
            Exception failure = null;
            bool shown = false, started = false;
            HashSet<Form> seen = new HashSet<Form>();
            Stopwatch watch = Stopwatch.StartNew();
            using (PlanGenerationForm form = new PlanGenerationForm(file))
            using (Timer timer = new Timer { Interval = 100 })
            {
                timer.Tick += (s, e) =>
                {
                    File.AppendAllText("/tmp/mwj.log", watch.Elapsed + " " + string.Join(",", Application.OpenForms.Cast<Form>().Select(f => f.GetType().Name + "/" + f.Modal + "/" + f.Visible + "/" + f.Text)) + "\n");
                    List<Form> dialogs = Application.OpenForms.Cast<Form>().Where(f => f != form && f.Modal && f.Visible).ToList();
                    foreach (Form dialog in dialogs.Where(seen.Add))
                    {
                        // Posted, as an answer may open the next dialog.
                        dialog.BeginInvoke((Action)(() =>
                        {
                            try
                            {
                                if (!started || answer == null || !answer(dialog))
                                {
                                    messages.Add(AllText(dialog));
                                    dialog.DialogResult = DialogResult.No;
                                }
                            }
                            catch (Exception ex)
                            {
                                failure = failure ?? ex;
                                dialog.Close();
                            }
                        }));
                    }
                    if (watch.Elapsed.TotalSeconds > 60)
                    {
                        dialogs.ForEach(d => d.Close());
                    }
                    if (shown && !started && dialogs.Count == 0)
                    {
                        started = true;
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
                            form.Close();
                        }));
                    }
                };
                form.Shown += (s, e) => shown = true;
                timer.Start();
                Application.Run(form);
            }
            if (failure != null)
            {
                ExceptionDispatchInfo.Capture(failure is TargetInvocationException ? failure.InnerException : failure).Throw();
            }
            Assert.True(started);
        }

        /// <summary>Every property of the plan saved in file, as text.</summary>
        private static Dictionary<string, string> Saved(string file)
        {
            using (FileStream stream = File.OpenRead(file))
            {
                object settings = new BinaryFormatter().Deserialize(stream);
                return typeof(ConstructionSettings).GetProperties().ToDictionary(p => p.Name, p =>
                    p.GetValue(settings) is System.Collections.IEnumerable list && !(list is string)
                        ? string.Join(";", list.Cast<object>()) : Convert.ToString(p.GetValue(settings)));
            }
        }

        /// <summary>A short stationary site in the open country, as a user enters it.</summary>
        private static void EnterSite(PlanGenerationForm form)
        {
            F<TextBoxX>(form, "tbBeschreibung").Text = "Kanalbau Hauptstraße";
            F<TextBoxX>(form, "tbAdditionalInfo").Text = "Zwei Schächte";
            F<IntegerInput>(form, "iiPLZ").Value = 8010;
            F<TextBoxX>(form, "tbOrt").Text = "Graz";
            F<TextBoxX>(form, "tbRoadname").Text = "Hauptstraße";
            F<DoubleInput>(form, "diVonKM").Value = 1.2;
            F<IntegerInput>(form, "iiHausnummerTo").Value = 17;
            F<TextBoxX>(form, "tbKreuzungFrom").Text = "Bahnhofstraße";
            F<DoubleInput>(form, "diLengthBaufeld").Value = 40;
            F<DoubleInput>(form, "diBreiteStrasse").Value = 7.5;
            F<DoubleInput>(form, "diWidthBaufeld").Value = 3;
            F<TextBoxX>(form, "tbBaufuehrerName").Text = "Franz Huber";
            F<TextBoxX>(form, "tbBaufuehrerTelefon").Text = "0316 123";
            F<ComboBoxEx>(form, "comboDauer").SelectedItem = F<ComboItem>(form, "ciShortDuration");
            F<ComboBoxEx>(form, "comboWanderbaustelle").SelectedItem = F<ComboItem>(form, "ciStationaer");
            F<ComboBoxEx>(form, "comboLage").SelectedItem = F<ComboItem>(form, "ciFreiland");
            F<CheckBoxX>(form, "cbFussnote1").Checked = true;
        }

        [Fact]
        public void APlanIsSavedAsStartedAnewOpenedByDialogAndSavedAgain()
        {
            string file = System.IO.Path.Combine(Path, "Baustelle.abs");
            Window(form =>
            {
                EnterSite(form);
                Click(form, "btnSaveAs");
                Assert.Equal("Kanalbau Hauptstraße", Saved(file)["BaustellenName"]);
                Assert.StartsWith("Baustelle.abs - ", form.Text);

                Click(form, "btnNewBaustelle");
                Assert.Equal("", F<TextBoxX>(form, "tbBeschreibung").Text);
                Assert.Empty(F<List<Regelplan>>(form, "lstCurrentRegelplans"));
                Assert.StartsWith("Baustelle1.abs - ", form.Text);

                Click(form, "btnOpen");
                Assert.Equal("Kanalbau Hauptstraße", F<TextBoxX>(form, "tbBeschreibung").Text);
                Assert.Equal(new[] { Regelplan.RP_K1, Regelplan.RP_K7 }, F<List<Regelplan>>(form, "lstCurrentRegelplans"));
                Assert.True(F<CheckBoxX>(form, "cbFussnote1").Checked);

                F<TextBoxX>(form, "tbBeschreibung").Text = "Kanalbau Hauptstraße, 2. Teil";
                Click(form, "btnSave");
                Assert.Equal("Kanalbau Hauptstraße, 2. Teil", Saved(file)["BaustellenName"]);
            }, dialog =>
            {
                ChooseFile(dialog, file);
                return true;
            });
            Assert.Empty(messages);
        }
    }
}
