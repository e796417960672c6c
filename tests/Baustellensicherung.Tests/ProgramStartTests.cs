/*
 * Runs the program's entry point on an STA thread, with the licence folder moved aside and
 * default-proxy web requests routed to a local licence server. A timer on that thread compares the
 * topmost visible form's type name with stepForms and posts the matching step, so steps run one
 * after another and only when the expected form shows. Once the thread ends or the wait times out,
 * the proxy and licence folder are restored, and the assertions then check the refusal text, that
 * every step ran and that no main window appeared.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Baustellensicherung.Tests
{
    public class ProgramStartTests
    {
        private static readonly string LicenceFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "FSVABS");

        private static Control Find(Form form, string name) => form.Controls.Find(name, true).Single();

        /// <summary>
        /// Program.Main with no licence stored: the activation wizard asks for a key, the licence
        /// server refuses it, the wizard is cancelled, and Main ends without the main window.
        /// </summary>
        [Fact]
        public void MainEndsWithoutTheMainWindowWhenTheLicenceServerRefuses()
        {
            // The licence folder is shared with the ZalveVan tests, which may run at the same time
            // in another process: whoever holds the lock file moves it aside and puts it back.
            using (FileStream lockFile = new FileStream(Path.Combine(Path.GetTempPath(), "FSVABS.lock"), FileMode.OpenOrCreate))
            using (LicenseServer.Server server = LicenseServer.Server.Start(0))
            {
                // Retries every 200 ms until the first byte is locked; the lock lasts until the
                // using block disposes the stream.
                while (true) try { lockFile.Lock(0, 1); break; } catch (IOException) { Thread.Sleep(200); }
                string saved = LicenceFolder + ".vor-programmstart";
                // With the folder gone, Main finds no stored licence; it is moved back after the
                // run.
                if (Directory.Exists(LicenceFolder)) Directory.Move(LicenceFolder, saved);
                IWebProxy proxy = WebRequest.DefaultWebProxy;
                // Started on port 0, the server picked a free port; requests that use the default
                // proxy now reach it.
                WebRequest.DefaultWebProxy = new WebProxy("http://127.0.0.1:" + server.Port);
                string refusal = null;
                bool mainWindow = false, returned = false;
                Exception error = null;
                // Indexes both steps and stepForms, so the two arrays must stay the same length;
                // it counts the steps already posted.
                int step = 0;
                Action<Form>[] steps =
                {
                    f => { Find(f, "txtTab1Lizenzkey").Text = "HXRFA-SUKCL-HXRFA-SUKCL-HXRFA-SUKCL"; ((Button)Find(f, "butTab1Weiter")).PerformClick(); },
                    f => { refusal = (string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f); f.Close(); },
                    f => ((Button)Find(f, "butTab1Abbruch")).PerformClick(),
                };
                // Step 0 enters and submits the key in the wizard, step 1 reads the message box
                // text and closes it, and step 2 cancels the wizard.
                string[] stepForms = { "frmLizenzAssistent", "MessageBoxForm", "frmLizenzAssistent" };
                Thread thread = new Thread(() =>
                {
                    using (System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 100 })
                    {
                        timer.Tick += (s, e) =>
                        {
                            // Or-ed, so a main window seen on any tick still fails the test after
                            // it closes.
                            mainWindow |= Application.OpenForms.OfType<PlanGenerationForm>().Any();
                            Form top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                            if (step < steps.Length && top?.GetType().Name == stepForms[step])
                            {
                                // Posted: a dialog opened by the step runs its own loop, and no tick comes while one runs.
                                Action<Form> act = steps[step++];
                                top.BeginInvoke((MethodInvoker)(() => { try { act(top); } catch (Exception ex) { error = ex; } }));
                            }
                        };
                        timer.Start();
                        // The timer belongs to this thread, so its ticks come through the message
                        // loop Main runs; returned is set only when Main comes back without
                        // throwing.
                        try { typeof(PlanGenerationForm).Assembly.EntryPoint.Invoke(null, new object[] { new string[0] }); returned = true; }
                        catch (Exception ex) { error = ex; }
                    }
                });
                // Windows Forms needs STA; as a background thread, a Main that never returns does
                // not keep the process alive once the 90-second join gives up.
                thread.SetApartmentState(ApartmentState.STA);
                thread.IsBackground = true;
                thread.Start();
                bool ended = thread.Join(TimeSpan.FromSeconds(90));
                WebRequest.DefaultWebProxy = proxy;
                // Removes any licence folder the run created before restoring the saved one.
                if (Directory.Exists(LicenceFolder)) Directory.Delete(LicenceFolder, true);
                if (Directory.Exists(saved)) Directory.Move(saved, LicenceFolder);

                Assert.True(ended && returned, error?.ToString() ?? "Program.Main ist nicht zurückgekehrt.");
                Assert.Null(error);
                Assert.Equal(LicenseServer.Server.ShowLicenseRefusal, refusal);
                Assert.Equal(steps.Length, step);
                Assert.False(mainWindow);
            }
        }
    }
}
