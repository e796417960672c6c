using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;
using Baustellensicherung.AdressenDataSetTableAdapters;
using DevComponents.DotNetBar;
using PdfSharp.Pdf;
using PdfSharp.Pdf.Content;
using PdfSharp.Pdf.Content.Objects;
using PdfSharp.Pdf.IO;
using Xunit;

namespace Baustellensicherung.Tests
{
    public class BescheidTests : DataFolder
    {
        private static T Field<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
        }

        private static IEnumerable<string> Strings(CObject content)
        {
            if (content is CString text)
                return new[] { text.Value };
            if (content is COperator op)
                return op.Operands.SelectMany(Strings);
            return content is CSequence sequence ? sequence.SelectMany(Strings) : Enumerable.Empty<string>();
        }

        /// <summary>
        /// The main window with a plan chosen: "4. Bescheidantrag generieren" opens BescheidAntragForm,
        /// which refuses OK while a chosen text block lacks its input; filled in, OK leads through the
        /// save dialog to a PDF with the applicant (and logo), the authority, the filled texts and the plan.
        /// </summary>
        [Fact]
        public void BescheidantragBecomesAPdf()
        {
            Copy();
            byte[] logo;
            using (Bitmap bitmap = new Bitmap(60, 20))
            using (MemoryStream stream = new MemoryStream())
            {
                Graphics.FromImage(bitmap).Clear(Color.Red);
                bitmap.Save(stream, ImageFormat.Png);
                logo = stream.ToArray();
            }
            var antragsteller = new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) };
            antragsteller.Insert("Eva", "Prüfer", "Prüfbau GmbH", "Teststraße", "1", 4020, "Linz", logo, 1.5m);
            long antragstellerID = antragsteller.GetData().Single(x => (string)x["Firma"] == "Prüfbau GmbH").ID_antragsteller;
            var behoerde = new AdresseTableAdapter { Connection = Connect(DatabaseType.Adressen) };
            behoerde.Insert("Stadtamt Teststadt", "Karl", "Amtmann", "Hauptplatz", 4600, "Teststadt", "7", "Herr");
            long behoerdeID = behoerde.GetData().Single(x => (string)x["Bezeichnung"] == "Stadtamt Teststadt").ID_adresse;

            string pdf = System.IO.Path.Combine(Path, "Antrag.pdf");
            var messages = new List<string>();
            var answered = new List<Form>();
            Exception failure = null;
            bool started = false, refused = false;
            using (PlanGenerationForm form = new PlanGenerationForm(""))
            using (Timer timer = new Timer { Interval = 200 })
            {
                int ticks = 0;
                timer.Tick += (s, e) =>
                {
                    if (++ticks % 10 == 0) File.AppendAllText("/tmp/bt.log", "tick: " + string.Join(", ", Application.OpenForms.Cast<Form>().Select(f => f.GetType().Name + (f.Modal ? "(modal)" : "") + (f.Visible ? "(vis)" : ""))) + "\n");
                    foreach (Form dialog in Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible && !answered.Contains(f)).ToList())
                    {
                        answered.Add(dialog);
                        File.AppendAllText("/tmp/bt.log", DateTime.Now.ToString("HH:mm:ss ") + dialog.GetType().FullName + " " + dialog.Text + " | " + string.Join(" ", Modal(dialog).Select(c => c.Text)) + "\n");
                        var controls = Modal(dialog).ToList();
                        ComboBox fileName = controls.OfType<ComboBox>().FirstOrDefault(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown);
                        Button save = controls.OfType<Button>().FirstOrDefault(x => x.Text.Replace("&", "") == "Save");
                        if (dialog is BescheidAntragForm bescheid)
                        {
                            try
                            {
                                BindingSource a = Field<BindingSource>(bescheid, "antragstellerBindingSource");
                                a.Position = a.Find("ID_antragsteller", antragstellerID);
                                BindingSource b = Field<BindingSource>(bescheid, "adresseBindingSource");
                                b.Position = b.Find("ID_adresse", behoerdeID);
                                var blocks = Field<List<Textbaustein>>(bescheid, "lstTextbaustein");
                                Textbaustein regelung = blocks.Single(x => x.TextbausteinDataRow.Titel == "Verkehrsregelung");
                                Textbaustein haltestelle = blocks.Single(x => x.TextbausteinDataRow.Titel == "Öffentlicher Verkehr");
                                regelung.CheckBox.Checked = true;
                                haltestelle.CheckBox.Checked = true;
                                haltestelle.LstTextBoxes[0].Text = "Prüfplatz";
                                haltestelle.LstTextBoxes[1].Text = "12";

                                Field<ButtonX>(bescheid, "btnOK").PerformClick();
                                refused = bescheid.Visible && messages.Any(m => m.Contains("nicht bei allen Textbausteinen vollständig"));

                                regelung.LstCombos[0].SelectedIndex = 1;
                                Field<ButtonX>(bescheid, "btnOK").PerformClick();
                            }
                            catch (Exception ex)
                            {
                                failure = ex;
                                bescheid.Close();
                            }
                        }
                        else if (fileName != null && save != null)
                        {
                            fileName.Text = pdf;
                            save.PerformClick();
                        }
                        else
                        {
                            // Messages (the refusal, no PDF viewer here, save changes?) are answered with No.
                            messages.Add(string.Join(" ", controls.Select(c => c.Text)));
                            dialog.DialogResult = DialogResult.No;
                        }
                    }
                    if (form.Visible && !started && !Application.OpenForms.Cast<Form>().Any(f => f.Modal))
                    {
                        started = true;
                        form.BeginInvoke((Action)(() =>
                        {
                            // The plan: a short stationary site in the open country, RP_K1 and RP_K7.
                            Field<ComboBox>(form, "comboDauer").SelectedItem = Field<object>(form, "ciShortDuration");
                            File.AppendAllText("/tmp/bt.log", "did: Field<ComboBox>(form, \"comboDauer\").SelectedItem = Field<o w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<ComboBox>(form, "comboWanderbaustelle").SelectedItem = Field<object>(form, "ciStationaer");
                            File.AppendAllText("/tmp/bt.log", "did: Field<ComboBox>(form, \"comboWanderbaustelle\").SelectedItem w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<ComboBox>(form, "comboLage").SelectedItem = Field<object>(form, "ciFreiland");
                            File.AppendAllText("/tmp/bt.log", "did: Field<ComboBox>(form, \"comboLage\").SelectedItem = Field<ob w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbBeschreibung").Text = "Kanalsanierung Prüfgasse";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbBeschreibung\").Text = \"Kanalsanie w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<NumericUpDown>(form, "iiPLZ").Value = 4020;
                            File.AppendAllText("/tmp/bt.log", "did: Field<NumericUpDown>(form, \"iiPLZ\").Value = 4020; w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbOrt").Text = "Linz";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbOrt\").Text = \"Linz\"; w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbRoadname").Text = "Prüfgasse";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbRoadname\").Text = \"Prüfgasse\"; w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbKreuzungFrom").Text = "Kirchplatz";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbKreuzungFrom\").Text = \"Kirchplatz w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbKreuzungTo").Text = "Bahnhof";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbKreuzungTo\").Text = \"Bahnhof\"; w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<NumericUpDown>(form, "diLengthBaufeld").Value = 40;
                            File.AppendAllText("/tmp/bt.log", "did: Field<NumericUpDown>(form, \"diLengthBaufeld\").Value = 40; w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<NumericUpDown>(form, "diWidthBaufeld").Value = 3;
                            File.AppendAllText("/tmp/bt.log", "did: Field<NumericUpDown>(form, \"diWidthBaufeld\").Value = 3; w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<NumericUpDown>(form, "diBreiteStrasse").Value = 7;
                            File.AppendAllText("/tmp/bt.log", "did: Field<NumericUpDown>(form, \"diBreiteStrasse\").Value = 7; w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<NumericUpDown>(form, "diBreiteRestfahrbahn").Value = 4;
                            File.AppendAllText("/tmp/bt.log", "did: Field<NumericUpDown>(form, \"diBreiteRestfahrbahn\").Value = w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbBaufuehrerName").Text = "Max Muster";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbBaufuehrerName\").Text = \"Max Must w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbBaufuehrerTelefon").Text = "0664 1234";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbBaufuehrerTelefon\").Text = \"0664  w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            Field<Control>(form, "tbBaufuehrerTelefonArbeitsfrei").Text = "0664 5678";
                            File.AppendAllText("/tmp/bt.log", "did: Field<Control>(form, \"tbBaufuehrerTelefonArbeitsfrei\").Tex w=" + Field<Control>(form, "diWidthBaufeld").Text + "\n");
                            File.AppendAllText("/tmp/bt.log", "clicking\n");
                            try
                            {
                                typeof(BaseItem).GetMethod("OnViewClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Field<ButtonItem>(form, "btnCreateBescheid"), null);
                            }
                            catch (Exception ex)
                            {
                                failure = failure ?? ex;
                            }
                            File.AppendAllText("/tmp/bt.log", "closing\n");
                            foreach (string n in new[] { "tbBeschreibung", "iiPLZ", "tbOrt", "tbRoadname", "diLengthBaufeld", "diWidthBaufeld", "diBreiteStrasse", "diBreiteRestfahrbahn", "tbBaufuehrerName", "tbBaufuehrerTelefon", "tbBaufuehrerTelefonArbeitsfrei" })
                                File.AppendAllText("/tmp/bt.log", n + "=[" + Field<Control>(form, n).Text + "] err=" + Field<ErrorProvider>(form, "errorProvider").GetError(Field<Control>(form, n)) + "\n");
                            typeof(PlanGenerationForm).GetField("bChangesMade", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(form, false);
                            form.Close();
                            File.AppendAllText("/tmp/bt.log", "closed\n");
                        }));
                    }
                };
                timer.Start();
                File.AppendAllText("/tmp/bt.log", "run start\n");
                try { Application.Run(form); } catch (Exception ex) { File.AppendAllText("/tmp/bt.log", "run threw " + ex + "\n"); throw; }
                File.AppendAllText("/tmp/bt.log", "run returned\n");
            }
            if (failure != null)
            {
                ExceptionDispatchInfo.Capture(failure is TargetInvocationException ? failure.InnerException : failure).Throw();
            }
            File.AppendAllText("/tmp/bt.log", "run ended\n");
            Assert.True(refused);

            PdfDocument document = PdfReader.Open(pdf, PdfDocumentOpenMode.Import);
            string text = string.Join(" ", document.Pages.Cast<PdfPage>().SelectMany(p => Strings(ContentReader.ReadContent(p))));
            Assert.Contains("Prüfbau GmbH Eva Prüfer Teststraße 1 4020 Linz", text);
            Assert.Contains("Stadtamt Teststadt z. H. Herr Karl Amtmann Hauptplatz 7 4600 Teststadt", text);
            Assert.Contains("Der Verkehr wird im Bereich der Arbeitsstelle durch Verkehrszeichen geregelt.", text);
            Assert.Contains("Die Haltestelle Prüfplatz der Linie 12 wird für die Dauer der Arbeiten verlegt.", text);

            // The logo on the first page, the plan K1 drawn on a page of its own.
            Assert.NotNull(document.Pages[0].Resources.Elements.GetDictionary("/XObject"));
            PdfPage plan = document.Pages.Cast<PdfPage>().Single(p => Strings(ContentReader.ReadContent(p)).Any(x => x.StartsWith("Regelplan K1 ")));
            PdfDictionary images = plan.Resources.Elements.GetDictionary("/XObject");
            byte[] pixels = images.Elements.GetDictionary(images.Elements.Keys.Single()).Stream.UnfilteredValue;
            Assert.Contains(pixels, x => x < 200);
        }

        private static IEnumerable<Control> Modal(Control parent)
        {
            return parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(Modal(c)));
        }
    }
}
