using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Xunit;

// The tests drive windows; Windows Forms wants them one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace TalviNo.Tests
{
    /// <summary>
    /// Answers the modal windows an action opens, from a timer, so no test blocks: a file dialog gets
    /// the next of the given file names typed in and accepted, any other window goes to onForm
    /// (default: closed). Returns the windows answered.
    /// </summary>
    static class Modal
    {
        /// <summary>
        /// Mono's file dialog opens in the last folder it remembers (~/.mono/mwf_config), else on the Desktop,
        /// and stops at an error box when that folder doesn't exist, as the tests' deleted temporary folders don't.
        /// </summary>
        public static void ForgetLastFolder()
        {
            System.IO.File.Delete(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "mwf_config"));
            System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory));
        }

        public static List<Form> Answer(Action action, Action<Form> onForm = null, params string[] fileNames)
        {
            ForgetLastFolder();
            var fileQueue = new Queue<string>(fileNames);
            var answered = new List<Form>();
            using (var timer = new Timer { Interval = 100 })
            {
                timer.Tick += (s, e) =>
                {
                    foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                    {
                        if (!f.Modal || !f.Visible || answered.Contains(f))
                            continue;
                        answered.Add(f);
                        var all = Descendants(f).ToList();
                        var nameBox = all.OfType<ComboBox>().FirstOrDefault(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown);
                        var accept = all.OfType<Button>().FirstOrDefault(b => b.Text.Replace("&", "") == "Save" || b.Text.Replace("&", "") == "Open");
                        if (nameBox != null && accept != null && fileQueue.Count > 0)
                        {
                            nameBox.Text = fileQueue.Dequeue();
                            accept.PerformClick();
                        }
                        else if (onForm != null)
                            onForm(f);
                        else
                            f.Close();
                    }
                };
                timer.Start();
                action();
            }
            return answered;
        }

        public static IEnumerable<Control> Descendants(Control c)
        {
            foreach (Control child in c.Controls)
            {
                yield return child;
                foreach (Control d in Descendants(child))
                    yield return d;
            }
        }
    }
}
