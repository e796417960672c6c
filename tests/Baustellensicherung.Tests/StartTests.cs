using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Baustellensicherung.Tests
{
    public class StartTests : DataFolder
    {
        private static string AllText(Control control)
        {
            return control.Text + " " + string.Join(" ", control.Controls.Cast<Control>().Select(AllText));
        }

        /// <summary>
        /// What Program.Main does once the licence check has passed and the databases are in the
        /// data folder: the main window, shown and closed again, with no error on the way.
        /// </summary>
        [Fact]
        public void MainWindowOpensAndCloses()
        {
            Copy();
            List<string> dialogs = new List<string>();
            bool shown = false, closing = false;
            using (PlanGenerationForm form = new PlanGenerationForm(""))
            using (Timer timer = new Timer { Interval = 200 })
            {
                timer.Tick += (s, e) =>
                {
                    // Dialogs of the window (here the licence expiry warning, as no check ran) are
                    // answered with No.
                    foreach (Form dialog in Application.OpenForms.Cast<Form>().Where(f => f != form && f.Modal).ToList())
                    {
                        dialogs.Add(AllText(dialog));
                        dialog.DialogResult = DialogResult.No;
                    }
                    if (shown && !closing)
                    {
                        // Closed outside this handler, so the timer can answer a dialog it opens.
                        closing = true;
                        form.BeginInvoke((MethodInvoker)form.Close);
                    }
                };
                form.Shown += (s, e) => shown = true;
                timer.Start();
                Application.Run(form);

                Assert.True(shown);
                Assert.True(form.IsDisposed);
                Assert.DoesNotContain(dialogs, d => d.Contains("Fehler"));
            }
        }
    }
}
