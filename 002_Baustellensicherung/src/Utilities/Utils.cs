using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Baustellensicherung.Controls;
using Baustellensicherung.Properties;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using SydeLio;

namespace Baustellensicherung.Utilities
{
    /// <summary>
    /// Helpers shared by the forms: the licence check, the version, icon and cursors, the colours
    /// of the program and the controls of the text block inputs.
    /// </summary>
    public static class Utils
    {
        #region Farben
        public static readonly Color colRedText = Color.FromArgb(200, 16, 46);
        public static readonly Color colSuperTabItemBackground = Color.White;
        public static readonly Color colRibbonBackground = Color.FromArgb(250, 250, 250);
        public static readonly Color colRibbonBorder = Color.FromArgb(200, 200, 200);
        public static readonly Color colFormBorder = Color.FromArgb(200, 16, 46);
        public static readonly Color colFormCaptionActive = Color.FromArgb(60, 60, 60);
        public static readonly Color colFormCaptionInactive = Color.FromArgb(140, 140, 140);
        public static readonly Color colButtonBorder = Color.FromArgb(200, 200, 200);
        public static readonly Color colButtonHoverBackground = Color.FromArgb(252, 228, 232);
        public static readonly Color colButtonHoverBorderInner = Color.White;
        public static readonly Color colButtonHoverBorderOuter = Color.FromArgb(200, 16, 46);
        public static readonly Color colButtonPressedBackground = Color.FromArgb(245, 190, 200);
        public static readonly Color colButtonPressedBorderInner = Color.White;
        public static readonly Color colButtonPressedBorderOuter = Color.FromArgb(160, 12, 36);
        public static readonly Color colButtonRibbonHoverBackground = Color.FromArgb(252, 228, 232);
        public static readonly Color colButtonRibbonPressedBackground = Color.FromArgb(245, 190, 200);
        public static readonly Color ColorInputBackground = Color.FromArgb(255, 250, 230);
        #endregion

        #region Lizenz
        /// <summary>
        /// Date until which the licence is valid, read by CheckLicense.
        /// </summary>
        public static DateTime LizenzGueltigBis { get; private set; }

        /// <summary>
        /// Runs the licence check of ZalveVan, which shows the activation wizard when no valid
        /// licence is stored. True only when the licence is valid.
        /// </summary>
        public static bool CheckLicense()
        {
            using (ZalveVan.clsLizenzStart lizenz = new ZalveVan.clsLizenzStart("FSVABS"))
            {
                LizenzGueltigBis = lizenz.CurrentLizenzDetail.datGueltigBis ?? DateTime.MinValue;
                return lizenz.CurrentLizenzGueltig && lizenz.CurrentLizenzDetail.bolGueltig;
            }
        }
        #endregion

        /// <summary>
        /// The program version with the given number of parts, e.g. 3 gives "1.2.0".
        /// </summary>
        public static string GetVersion(int fieldCount)
        {
            return Assembly.GetExecutingAssembly().GetName().Version.ToString(fieldCount);
        }

        private static Icon standardFormIcon;
        public static Icon StandardFormIcon
        {
            get
            {
                if (standardFormIcon == null)
                {
                    standardFormIcon = Icon.FromHandle(Resources.ABSIcon32.GetHicon());
                }
                return standardFormIcon;
            }
        }

        #region Cursor
        public static Cursor LoadCustomCursor(byte[] cursorFile)
        {
            return new Cursor(new MemoryStream(cursorFile));
        }

        /// <summary>
        /// Builds a cursor from a bitmap with the hot spot at (xHotSpot, yHotSpot); the map
        /// library already does this for its own cursors.
        /// </summary>
        public static Cursor CreateCursor(Bitmap bmp, int xHotSpot, int yHotSpot)
        {
            return GMapEnhanced.GMapUtils.CreateCursor(bmp, xHotSpot, yHotSpot);
        }
        #endregion

        #region Textbausteine
        public static TextbausteinInputCheckBoxX GetCheckbox()
        {
            return new TextbausteinInputCheckBoxX
            {
                Anchor = AnchorStyles.None,
                AutoSize = true,
                BackColor = Color.Transparent,
                FocusCuesEnabled = false,
                Style = eDotNetBarStyle.StyleManagerControlled,
            };
        }

        public static LabelX GetLabel()
        {
            return new LabelX
            {
                Dock = DockStyle.Fill,
                BackColor = Color.Transparent,
                TextAlignment = StringAlignment.Center,
            };
        }

        public static TextBoxX GetTextbox()
        {
            return new TextBoxX
            {
                Dock = DockStyle.Fill,
                Multiline = true,
                WordWrap = true,
                BorderStyle = BorderStyle.None,
                Height = 60,
            };
        }

        /// <summary>
        /// The abbreviations of the plans from the Regelplan table, e.g. "L 1.1, L 2".
        /// </summary>
        public static string GetRegelplanString(List<Regelplan> lstRegelplan, DataSet ds)
        {
            DataTable table = ds.Tables["Regelplan"];
            return string.Join(", ", lstRegelplan.Select(rp => table.Select("ID_regelplan = " + (long)rp).Select(row => row["Kuerzel"].ToString()).FirstOrDefault() ?? rp.ToString()));
        }
        #endregion
    }
}
