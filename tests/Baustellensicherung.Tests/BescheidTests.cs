/*
 * Drives the real plan window and the Bescheid form from a WinForms timer, then checks the PDF
 * they produce. Every 200 ms the tick handler looks at the newest open modal dialog and acts on
 * what it finds: it fills the Bescheid form, types the file name into the save dialog, or answers
 * any other message with No. The step counter carries the sequence from tick to tick: plan filled,
 * first OK refused, missing choice made, second OK. Exceptions from inside the message loop are
 * stored in failure and rethrown once Application.Run returns. Strings then pulls the text out of
 * the PDF's content streams for the asserts.
 */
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
using GMap.NET;
using PdfSharp.Pdf;
using PdfSharp.Pdf.Content;
using PdfSharp.Pdf.Content.Objects;
using PdfSharp.Pdf.IO;
using Xunit;

namespace Baustellensicherung.Tests
{
    public class BescheidTests : DataFolder
    {

        /// <summary>
        /// Walks a parsed content stream depth first. A CString yields its value, an operator
        /// yields the strings of its operands, and a sequence yields those of its elements, so
        /// nested arrays are searched too. Numbers, names and anything else yield nothing.
        /// </summary>
        internal static IEnumerable<string> Strings(CObject content)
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
            // The applicant and authority inserted below go into this test's own copies of the
            // databases.
            Copy();
            // A 60×20 red PNG serves as the applicant's logo, so that the first page gets an
            // image, asserted near the end.
            byte[] logo;
            using (Bitmap bitmap = new Bitmap(60, 20))
            using (Graphics g = Graphics.FromImage(bitmap))
            using (MemoryStream stream = new MemoryStream())
            {
                g.Clear(Color.Red);
                bitmap.Save(stream, ImageFormat.Png);
                logo = stream.ToArray();
            }
            var antragsteller = new AntragstellerTableAdapter { Connection = Connect(DatabaseType.Adressen) };
            antragsteller.Insert("Eva", "Prüfer", "Prüfbau GmbH", "Teststraße", "1", 4020, "Linz", logo, 1.5m);
            // Insert returns only a row count, so the new ID is looked up by the company name.
            long antragstellerID = antragsteller.GetData().Single(x => (string)x["Firma"] == "Prüfbau GmbH").ID_antragsteller;
            var behoerde = new AdresseTableAdapter { Connection = Connect(DatabaseType.Adressen) };
            behoerde.Insert("Stadtamt Teststadt", "Karl", "Amtmann", "Hauptplatz", 4600, "Teststadt", "7", "Herr");
            long behoerdeID = behoerde.GetData().Single(x => (string)x["Bezeichnung"] == "Stadtamt Teststadt").ID_adresse;

            // The PDF is written into the test's data folder, which Dispose deletes.
            string pdf = System.IO.Path.Combine(Path, "Antrag.pdf");
            var messages = new List<string>();
            Exception failure = null;
            Textbaustein regelung = null;
            // step values: 0 waits for the main window, 1 waits for the Bescheid form, 2 means the
            // first OK was pressed with an input missing, 3 means its refusal was answered, and 4
            // means OK was pressed again with everything filled in. quiet counts idle ticks while
            // step is 0.
            int step = 0, quiet = 0;
            bool refused = false;
            using (PlanGenerationForm form = new PlanGenerationForm(""))
            using (Timer timer = new Timer { Interval = 200 })
            {
                // Each step that opens a modal window is begun with BeginInvoke, so the timer goes on
                // ticking while the window is open.
                timer.Tick += (s, e) =>
                {
                    // Only modal, visible forms whose DialogResult is still None count, so a
                    // dialog that has already been answered but is still closing is not handled
                    // twice. The last such form is the one opened most recently.
                    Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible && f.DialogResult == DialogResult.None);
                    var controls = dialog == null ? new List<Control>() : Descendants(dialog).ToList();
                    // The save dialog is recognised by an editable ComboBox of exactly that type,
                    // which holds the file name, together with a button reading Save. The mnemonic
                    // ampersand is stripped before the comparison.
                    ComboBox fileName = controls.OfType<ComboBox>().FirstOrDefault(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown);
                    Button save = controls.OfType<Button>().FirstOrDefault(x => x.Text.Replace("&", "") == "Save");
                    if (dialog is BescheidAntragForm bescheid)
                    {
                        try
                        {
                            // step moves on before any work is done, so a later tick cannot fill
                            // the form a second time.
                            if (step == 1)
                            {
                                step = 2;
                                BindingSource a = Field<BindingSource>(bescheid, "antragstellerBindingSource");
                                // Find gives the row index of the inserted applicant, and setting
                                // Position selects it in the form.
                                a.Position = a.Find("ID_antragsteller", antragstellerID);
                                BindingSource b = Field<BindingSource>(bescheid, "adresseBindingSource");
                                b.Position = b.Find("ID_adresse", behoerdeID);
                                var blocks = Field<List<Textbaustein>>(bescheid, "lstTextbaustein");
                                regelung = blocks.Single(x => x.TextbausteinDataRow.Titel == "Verkehrsregelung");
                                Textbaustein haltestelle = blocks.Single(x => x.TextbausteinDataRow.Titel == "Öffentlicher Verkehr");
                                // "Verkehrsregelung" is checked with its combo left on the empty
                                // choice, so the first OK must be refused. The public-transport
                                // block gets its two text inputs, which reappear in the sentence
                                // asserted later.
                                regelung.CheckBox.Checked = true;
                                haltestelle.CheckBox.Checked = true;
                                blocks.Single(x => x.TextbausteinDataRow.Titel == "Räumzeiten").CheckBox.Checked = true;
                                haltestelle.LstTextBoxes[0].Text = "Prüfplatz";
                                haltestelle.LstTextBoxes[1].Text = "12";
                                // The click is queued rather than made here, because it may open a
                                // modal message box. The handler must return first so the timer
                                // can keep ticking and answer that box.
                                bescheid.BeginInvoke((Action)(() => Field<ButtonX>(bescheid, "btnOK").PerformClick()));
                            }
                            else if (step == 3)
                            {
                                // The empty choice of "Art der Regelung" was refused; now it is made.
                                step = 4;
                                // The refusal text was recorded when that message box was answered
                                // with No.
                                refused = messages.Any(m => m.Contains("nicht bei allen Textbausteinen vollständig"));
                                regelung.LstCombos[0].SelectedIndex = 1;
                                bescheid.BeginInvoke((Action)(() => Field<ButtonX>(bescheid, "btnOK").PerformClick()));
                            }
                        }
                        catch (Exception ex)
                        {
                            // The form is closed so the modal call and then Application.Run can
                            // end. The stored exception is rethrown afterwards.
                            failure = ex;
                            bescheid.Close();
                        }
                    }
                    else if (fileName != null && save != null)
                    {
                        // A full path is typed in, so it does not matter which folder the dialog
                        // opened in.
                        fileName.Text = pdf;
                        save.PerformClick();
                    }
                    else if (dialog != null)
                    {
                        // Messages (licence, the refusal, no PDF viewer here, save changes?) are answered with No.
                        messages.Add(string.Join(" ", controls.Select(c => c.Text)));
                        // Only the message that follows the first OK moves step from 2 to 3.
                        // Messages at any other step leave it unchanged.
                        step += step == 2 ? 1 : 0;
                        // Setting DialogResult on a modal form closes it.
                        dialog.DialogResult = DialogResult.No;
                    }
                    else if (step == 0 && form.Visible && ++quiet > 2)
                    {
                        // step is set before the work is queued, so later ticks do not queue the
                        // same work again.
                        step = 1;
                        form.BeginInvoke((Action)(() =>
                        {
                            // The plan: a short stationary site in the open country, RP_K1 and RP_K7.
                            Field<ComboBox>(form, "comboDauer").SelectedItem = Field<object>(form, "ciShortDuration");
                            Field<ComboBox>(form, "comboWanderbaustelle").SelectedItem = Field<object>(form, "ciStationaer");
                            Field<ComboBox>(form, "comboLage").SelectedItem = Field<object>(form, "ciFreiland");
                            Field<Control>(form, "tbBeschreibung").Text = "Kanalsanierung Prüfgasse";
                            Field<DateTimePicker>(form, "dtiStart").Value = new DateTime(2030, 6, 3);
                            Field<DateTimePicker>(form, "dtiEnd").Value = new DateTime(2030, 6, 28);
                            Field<NumericUpDown>(form, "iiPLZ").Value = 4020;
                            Field<Control>(form, "tbOrt").Text = "Linz";
                            Field<Control>(form, "tbRoadname").Text = "Prüfgasse";
                            Field<Control>(form, "tbKreuzungFrom").Text = "Kirchplatz";
                            Field<Control>(form, "tbKreuzungTo").Text = "Bahnhof";
                            // The sizes are typed in, as a user does.
                            Field<Control>(form, "diLengthBaufeld").Text = "40";
                            Field<Control>(form, "diWidthBaufeld").Text = "3";
                            Field<Control>(form, "diBreiteStrasse").Text = "7";
                            Field<Control>(form, "diBreiteRestfahrbahn").Text = "4";
                            Field<Control>(form, "tbBaufuehrerName").Text = "Max Muster";
                            Field<Control>(form, "tbBaufuehrerTelefon").Text = "0664 1234";
                            Field<Control>(form, "tbBaufuehrerTelefonArbeitsfrei").Text = "0664 5678";
                            // The map section for the application, drawn on the map.
                            GMapEnhanced.Map map = Field<GMapEnhanced.Map>(form, "map");
                            // The screen pixels (50,50) and (250,200) of the map are converted to
                            // coordinates. FromLTRB takes the left and right as longitudes and the
                            // top and bottom as latitudes.
                            PointLatLng topLeft = map.FromLocalToLatLng(50, 50), bottomRight = map.FromLocalToLatLng(250, 200);
                            map.SelectedArea = RectLatLng.FromLTRB(topLeft.Lng, topLeft.Lat, bottomRight.Lng, bottomRight.Lat);
                            try
                            {
                                // The ribbon button's click is raised through BaseItem's
                                // non-public OnViewClick, as a click in the view would raise it.
                                // The Bescheid form opens modally inside this call, which returns
                                // only after that form closes.
                                typeof(BaseItem).GetMethod("OnViewClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Field<ButtonItem>(form, "btnCreateBescheid"), null);
                            }
                            catch (Exception ex)
                            {
                                // Reflection wraps exceptions in TargetInvocationException, which
                                // is unwrapped before rethrowing.
                                failure = ex;
                            }
                            // Closing the main window ends Application.Run, so the asserts below
                            // can run.
                            form.Close();
                        }));
                    }
                };
                timer.Start();
                Application.Run(form);
            }
            if (failure != null)
            {
                // Capture keeps the stack trace the exception had inside the message loop.
                ExceptionDispatchInfo.Capture(failure is TargetInvocationException ? failure.InnerException : failure).Throw();
            }
            Assert.True(refused);

            // Import mode opens the file for reading its pages.
            PdfDocument document = PdfReader.Open(pdf, PdfDocumentOpenMode.Import);
            // The strings of all pages are joined with single spaces. Asserts spanning several
            // pieces of text, such as the address lines, depend on that separator.
            string text = string.Join(" ", document.Pages.Cast<PdfPage>().SelectMany(p => Strings(ContentReader.ReadContent(p))));
            Assert.Contains("Prüfbau GmbH Eva Prüfer Teststraße 1 4020 Linz", text);
            Assert.Contains("Stadtamt Teststadt z. H. Herr Karl Amtmann Hauptplatz 7 4600 Teststadt", text);
            Assert.Contains("Der Verkehr wird im Bereich der Arbeitsstelle durch Verkehrszeichen geregelt.", text);
            Assert.Contains("Die Haltestelle Prüfplatz der Linie 12 wird für die Dauer der Arbeiten verlegt.", text);
            // The clearance-time table for 40 m of site: 90 m, rounded up to 100 m.
            Assert.Contains("Räumzeiten für den Räumweg von 100 m:", text);
            Assert.Contains("Bei 50 km/h: 8 sek", text);

            // The logo on the first page, the plan K1 and the map section drawn on pages of their own.
            Assert.NotNull(document.Pages[0].Resources.Elements.GetDictionary("/XObject"));
            // Single requires exactly one page whose text starts with the plan title.
            PdfPage plan = document.Pages.Cast<PdfPage>().Single(p => Strings(ContentReader.ReadContent(p)).Any(x => x.StartsWith("Regelplan K1 ")));
            PdfDictionary images = plan.Resources.Elements.GetDictionary("/XObject");
            // The plan page must hold exactly one XObject. Its decoded bytes are checked.
            byte[] pixels = images.Elements.GetDictionary(images.Elements.Keys.Single()).Stream.UnfilteredValue;
            // A byte below 200 shows that the image is not all near-white.
            Assert.Contains(pixels, x => x < 200);
            PdfPage section = document.Pages.Cast<PdfPage>().Single(p => Strings(ContentReader.ReadContent(p)).Contains("Kartenausschnitt"));
            Assert.NotNull(section.Resources.Elements.GetDictionary("/XObject"));
        }

    }
}
