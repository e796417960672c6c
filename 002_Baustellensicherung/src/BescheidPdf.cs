using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using Baustellensicherung.AdressenDataSetTableAdapters;
using Baustellensicherung.Utilities;
using Devart.Data.SQLite;
using GMap.NET;
using GMapEnhanced;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;
using SydeLio;

namespace Baustellensicherung
{
    /// <summary>
    /// Writes the application document (Bescheidantrag) as PDF from what BescheidAntragForm stored
    /// in the settings: the applicant with logo and the authority, the chosen text blocks in their
    /// order with their inputs filled in (and the clearance-time table the form adds to a block),
    /// then one page per plan when the plans go in and a page with the map section when it goes in.
    /// </summary>
    internal class BescheidPdf
    {
        // Page margins in points (2.5 cm left, 2 cm elsewhere).
        private const double MarginLeft = 70.9;
        private const double Margin = 56.7;

        private readonly XFont font = new XFont("Arial", 10);
        private readonly XFont fontBold = new XFont("Arial", 10, XFontStyleEx.Bold);
        private readonly XFont fontTitle = new XFont("Arial", 14, XFontStyleEx.Bold);
        private readonly PdfDocument document = new PdfDocument();
        private PdfPage page;
        private XGraphics gfx;
        private double y;

        static BescheidPdf()
        {
            GlobalFontSettings.FontResolver = new FontResolver();
        }

        private double Width => page.Width.Point - MarginLeft - Margin;

        private double Bottom => page.Height.Point - Margin;

        public static void Write(string filename, ConstructionSettings settings, List<Regelplan> lstRegelplan, ABSSettings absSettings, BaustellensicherungDataSet ds, Map map)
        {
            // The form accepts OK only with an applicant and an authority chosen.
            string connectionString = DatabaseManager.GetDatabaseConnectionString(DatabaseType.Adressen);
            AdressenDataSet adressDS = new AdressenDataSet();
            new AntragstellerTableAdapter { Connection = new SQLiteConnection(connectionString) }.Fill(adressDS.Antragsteller);
            new AdresseTableAdapter { Connection = new SQLiteConnection(connectionString) }.Fill(adressDS.Adresse);
            AdressenDataSet.AntragstellerRow antragsteller = adressDS.Antragsteller.First(x => x.ID_antragsteller == settings.PDFIDAntragsteller);
            AdressenDataSet.AdresseRow behoerde = adressDS.Adresse.First(x => x.ID_adresse == settings.PDFIDBehoerde);

            BescheidPdf pdf = new BescheidPdf();
            pdf.NewPage(PageOrientation.Portrait);

            if (antragsteller["Logo"] is byte[] logoBytes)
            {
                using (Image logo = Image.FromStream(new MemoryStream(logoBytes)))
                {
                    // The logo is printed at the height given with it in the address book.
                    double height = XUnit.FromCentimeter(antragsteller["Logo_hoehe"] is double h ? h : 1.5).Point;
                    double width = height * logo.Width / logo.Height;
                    pdf.gfx.DrawImage(ToXImage(logo), pdf.page.Width.Point - Margin - width, pdf.y, width, height);
                }
            }
            pdf.WriteText(antragsteller["Firma"].ToString(), pdf.fontBold);
            pdf.WriteText(string.Format("{0} {1}\n{2} {3}\n{4:0000} {5}\n\n", antragsteller["Vorname"], antragsteller["Nachname"], antragsteller["Strasse"], antragsteller["Hausnummer"], antragsteller["Postleitzahl"], antragsteller["Ort"]), pdf.font);

            pdf.WriteText(behoerde["Bezeichnung"].ToString(), pdf.fontBold);
            string ansprechpartner = string.Format("{0} {1} {2}", behoerde["Ansprechpartner_anrede"], behoerde["Ansprechpartner_vorname"], behoerde["Ansprechpartner_nachname"]).Trim();
            if (ansprechpartner != "")
            {
                pdf.WriteText("z. H. " + ansprechpartner, pdf.font);
            }
            pdf.WriteText(string.Format("{0} {1}\n{2:0000} {3}\n\n", behoerde["Strasse"], behoerde["Hausnummer"], behoerde["Postleitzahl"], behoerde["Ort"]), pdf.font);

            string date = string.Format("{0}, am {1:d}", antragsteller["Ort"], DateTime.Today);
            pdf.gfx.DrawString(date, pdf.font, XBrushes.Black, pdf.page.Width.Point - Margin - pdf.gfx.MeasureString(date, pdf.font).Width, pdf.y, XStringFormats.TopLeft);
            pdf.y += 2 * pdf.font.GetHeight();

            pdf.WriteText("Bescheidantrag: " + settings.BaustellenName, pdf.fontTitle);
            pdf.WriteText(string.Format("{0}, {1:0000} {2}", settings.RoadName, settings.ZIP, settings.Ort), pdf.fontBold);
            if (!string.IsNullOrWhiteSpace(settings.BaustellenBeschreibung))
            {
                pdf.WriteText(settings.BaustellenBeschreibung, pdf.font);
            }
            pdf.WriteText("Erforderliche Regelpläne: " + Utils.GetRegelplanString(lstRegelplan, ds) + "\n\n", pdf.font);

            foreach (TextbausteinSave tbs in settings.PDFListTextbausteine.Where(x => x.TextbausteinIsSelected).OrderBy(x => x.TextbausteinPosition))
            {
                BaustellensicherungDataSet.TextbausteinRow tbRow = ds.Textbaustein.FirstOrDefault(x => x.ID_textbescheid == tbs.TextbausteinID);
                if (tbRow != null)
                {
                    pdf.WriteText(tbRow.Titel, pdf.fontBold);
                }
                pdf.WriteText(tbs.TextbausteinText + "\n\n", pdf.font);
            }

            if (settings.PDFIncludeRegelplan)
            {
                foreach (Regelplan rp in lstRegelplan)
                {
                    pdf.NewPage(PageOrientation.Portrait);
                    BaustellensicherungDataSet.RegelplanRow rpRow = ds.Regelplan.FirstOrDefault(x => x.ID_regelplan == (long)rp);
                    pdf.WriteText(rpRow != null ? "Regelplan " + rpRow.Kuerzel + " - " + rpRow.Beschreibung : "Regelplan " + rp, pdf.fontTitle);

                    // Drawn as the plan window draws it, at the window's aspect of 5:6.
                    using (Bitmap plan = new Bitmap(1500, 1800))
                    {
                        using (Graphics g = Graphics.FromImage(plan))
                        {
                            g.Clear(Color.White);
                            SydeLio.SydeLio.SetPlanSize(plan.Width, plan.Height);
                            SydeLio.SydeLio.DrawRegelplan(g, absSettings, rp, 0, 0);
                        }
                        pdf.DrawImage(plan);
                    }
                }
            }

            if (settings.PDFIncludeMap && !settings.SelectionTopLeftPosition.IsEmpty)
            {
                pdf.NewPage(settings.MapLandscapeOrientation ? PageOrientation.Landscape : PageOrientation.Portrait);
                pdf.WriteText("Kartenausschnitt", pdf.fontTitle);
                using (Bitmap section = GetMapSection(map, settings.SelectionTopLeftPosition, settings.SelectionBottomRightPosition))
                {
                    // At the size of the page the section was chosen for (18 x 21.6 cm, turned in
                    // Querformat), centred below the title, so that its scale holds on paper.
                    double width = XUnit.FromCentimeter(map.PDFSelectionSizeInCm.Width).Point;
                    pdf.gfx.DrawImage(ToXImage(section), (pdf.page.Width.Point - width) / 2, pdf.y, width, XUnit.FromCentimeter(map.PDFSelectionSizeInCm.Height).Point);
                }
            }

            pdf.document.Save(filename);
        }

        private void NewPage(PageOrientation orientation)
        {
            page = document.AddPage();
            page.Size = PageSize.A4;
            page.Orientation = orientation;
            gfx = XGraphics.FromPdfPage(page);
            y = Margin;
        }

        /// <summary>
        /// Writes the text from the left margin down, wrapped at spaces, and goes on on a new page
        /// at the bottom margin.
        /// </summary>
        private void WriteText(string text, XFont textFont)
        {
            foreach (string paragraph in text.Replace("\r\n", "\n").Split('\n'))
            {
                string line = "";
                foreach (string word in paragraph.Split(' '))
                {
                    string longer = line.Length == 0 ? word : line + " " + word;
                    if (line.Length > 0 && gfx.MeasureString(longer, textFont).Width > Width)
                    {
                        WriteLine(line, textFont);
                        longer = word;
                    }
                    line = longer;
                }
                WriteLine(line, textFont);
            }
        }

        private void WriteLine(string line, XFont textFont)
        {
            if (y + textFont.GetHeight() > Bottom)
            {
                NewPage(page.Orientation);
            }
            gfx.DrawString(line, textFont, XBrushes.Black, MarginLeft, y, XStringFormats.TopLeft);
            y += textFont.GetHeight();
        }

        /// <summary>
        /// Draws the image as large as it fits below the text of the page, keeping its aspect.
        /// </summary>
        private void DrawImage(Image image)
        {
            y += font.GetHeight();
            double scale = Math.Min(Width / image.Width, (Bottom - y) / image.Height);
            gfx.DrawImage(ToXImage(image), MarginLeft, y, image.Width * scale, image.Height * scale);
            y += image.Height * scale;
        }

        private static XImage ToXImage(Image image)
        {
            MemoryStream stream = new MemoryStream();
            image.Save(stream, ImageFormat.Png);
            stream.Position = 0;
            return XImage.FromStream(stream);
        }

        /// <summary>
        /// The selected section as the map shows it: the map is centred on it for the picture and
        /// drawn without the selection frame, then put back as it was.
        /// </summary>
        private static Bitmap GetMapSection(Map map, PointLatLng topLeft, PointLatLng bottomRight)
        {
            PointLatLng position = map.Position;
            bool allowSelection = map.AllowPDFSelection;
            map.AllowPDFSelection = false;
            map.Position = new PointLatLng((topLeft.Lat + bottomRight.Lat) / 2, (topLeft.Lng + bottomRight.Lng) / 2);
            try
            {
                using (Bitmap bitmap = new Bitmap(map.Width, map.Height))
                {
                    map.DrawToBitmap(bitmap, new Rectangle(Point.Empty, map.Size));
                    GPoint from = map.FromLatLngToLocal(topLeft);
                    GPoint to = map.FromLatLngToLocal(bottomRight);
                    Rectangle section = Rectangle.Intersect(Rectangle.FromLTRB((int)from.X, (int)from.Y, (int)to.X, (int)to.Y), new Rectangle(Point.Empty, map.Size));
                    return bitmap.Clone(section, bitmap.PixelFormat);
                }
            }
            finally
            {
                map.Position = position;
                map.AllowPDFSelection = allowSelection;
            }
        }

        /// <summary>
        /// PDFsharp embeds the fonts it writes with; it takes them from the files of this machine:
        /// Arial from the Windows fonts folder, else DejaVu Sans.
        /// </summary>
        private class FontResolver : IFontResolver
        {
            public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic)
            {
                return new FontResolverInfo(isBold ? "bold" : "regular");
            }

            public byte[] GetFont(string faceName)
            {
                bool bold = faceName == "bold";
                string windows = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), bold ? "arialbd.ttf" : "arial.ttf");
                return File.ReadAllBytes(File.Exists(windows) ? windows : bold ? "/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf" : "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf");
            }
        }
    }
}
