using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Baustellensicherung.Tests
{
    public class StartTests
    {
        /// <summary>
        /// What Program.Main does once the licence check has passed: the data folder with the
        /// databases, then the main window, shown and closed again.
        /// </summary>
        [Fact]
        public void MainWindowOpensAndCloses()
        {
            string error = "";
            if (!DatabaseManager.DatabaseDirectoryExists())
            {
                Assert.True(DatabaseManager.CreateDatabaseDirectory(ref error), error);
            }
            foreach (DatabaseType db in new[] { DatabaseType.ABS, DatabaseType.PLZ, DatabaseType.Adressen })
            {
                Assert.True(DatabaseManager.CopyDatabase(db, ref error), error);
            }

            bool shown = false, closing = false;
            using (PlanGenerationForm form = new PlanGenerationForm(""))
            using (Timer timer = new Timer { Interval = 200 })
            {
                timer.Tick += (s, e) =>
                {
                    // Dialogs the window opens (licence expiry, save changes?) are answered with No.
                    foreach (Form dialog in Application.OpenForms.Cast<Form>().Where(f => f != form && f.Modal).ToList())
                    {
                        dialog.DialogResult = DialogResult.No;
                    }
                    if (shown && !closing)
                    {
                        closing = true;
                        form.Close();
                    }
                };
                form.Shown += (s, e) => shown = true;
                timer.Start();
                Application.Run(form);
                Assert.True(shown);
                Assert.True(form.IsDisposed);
            }
        }
    }
}
