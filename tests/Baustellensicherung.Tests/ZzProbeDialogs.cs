using System; using System.Data; using System.Linq; using System.Reflection; using System.Windows.Forms; using Xunit;
using Baustellensicherung.AdressenDataSetTableAdapters;
namespace Baustellensicherung.Tests {
public class ZzProbeDialogs : DataFolder {
  static T F<T>(object o, string n) => (T)o.GetType().GetField(n, BindingFlags.NonPublic|BindingFlags.Instance).GetValue(o);
  [Fact] public void ProbeTB() {
    Copy();
    string log = "";
    using (var f = new AddEditAntragstellerForm(-1)) {
      Application.ThreadException += (s2, e2) => log += "TE: " + e2.Exception + "\n";
      f.Show(); Application.DoEvents();
      log += "disposed " + f.IsDisposed + "\n";
      log += "names: " + string.Join(",", f.Controls.Cast<Control>().Select(c => c.Name + "/" + c.GetType().Name)) + "\n";
      try {
      foreach (var n in new[]{"firmaTextBoxX","vornameTextBoxX","nachnameTextBoxX","strasseTextBoxX","hausnummerTextBoxX","ortTextBoxX"})
        f.Controls.Find(n, true)[0].Text = "T" + n;
      ((Button)f.Controls.Find("btnOK", true)[0]).PerformClick(); Application.DoEvents();
      } catch (Exception ex) { log += ex + "\n"; }
      var ds = F<AdressenDataSet>(f, "ds");
      log += $"rows {ds.Antragsteller.Rows.Count} states {string.Join(",", ds.Antragsteller.Rows.Cast<DataRow>().Select(r => r.RowState + ":" + r["ID_antragsteller"]))}\n";
    }
    var t = new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) }.GetData();
    log += "db: " + string.Join(",", t.Rows.Cast<DataRow>().Select(r => r["Firma"])) + "\n";
    throw new Exception(log);
  }
}}
