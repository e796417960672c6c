using System; using System.Linq; using System.Reflection; using System.Windows.Forms; using Xunit;
namespace Baustellensicherung.Tests {
public class TmpProbeTests : DataFolder {
  [Fact] public void Probe() {
    Copy();
    string log = "";
    using (var form = new PlanGenerationForm(""))
    using (var timer = new Timer { Interval = 300 }) {
      timer.Tick += (s, e) => {
        foreach (Form d in Application.OpenForms.Cast<Form>().Where(f => f != form).ToList()) { log += "DIALOG: " + d.Text + " / " + string.Join("|", d.Controls.Cast<Control>().Select(c => c.Text)) + "\n"; d.DialogResult = DialogResult.No; d.Close(); }
        form.Close();
      };
      form.Shown += (s, e) => timer.Start();
      Application.Run(form);
      var ds = (BaustellensicherungDataSet)typeof(PlanGenerationForm).GetField("ds", BindingFlags.NonPublic|BindingFlags.Instance).GetValue(form);
      var plz = (PLZDataSet)typeof(PlanGenerationForm).GetField("plzDataSet", BindingFlags.NonPublic|BindingFlags.Instance).GetValue(form);
      log += $"Regelplan {ds.Regelplan.Rows.Count} Textbaustein {ds.Textbaustein.Rows.Count} Fussnote {ds.Fussnote.Rows.Count} FR {ds.Fussnote_Regelplan.Rows.Count} PLZ {plz.PLZ.Rows.Count}\n";
    }
    throw new Exception(log);
  }
}}
