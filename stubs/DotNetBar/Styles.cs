// Stands in for DevComponents DotNetBar (not to be had here): style enums and the style objects the
// designer code fills in, written from the calls in 002_Baustellensicherung and 005_TalviNo.
using System.Drawing;

namespace DevComponents.DotNetBar
{
    public enum eDotNetBarStyle { StyleManagerControlled, Metro, Office2003, Office2007, Office2010, Office2013 }
    public enum eButtonColor { Flat, BlueWithBackground, OrangeWithBackground, MagentaWithBackground, Orange, Office2007WithBackground }
    public enum eButtonTextAlignment { Center, Left }
    public enum eButtonStyle { Default, ImageAndText }
    public enum eImagePosition { Left, Top }
    public enum eOrientation { Horizontal, Vertical }
    public enum eHorizontalItemsAlignment { Left, Center, Right }
    public enum eVerticalItemsAlignment { Top, Middle }
    public enum eHotTrackingStyle { Default, Image }
    public enum eCornerType { Square, Rectangular }
    public enum eBorderType { None, SingleLine, Etched, RaisedInner }
    public enum eBorderSide { None, Bottom }
    public enum eStyleBorderType { None, Solid, Etched }
    public enum eStyleBackgroundImage { Stretch, BottomRight }
    public enum eBackgroundImagePosition { Stretch, Tile }
    public enum eCheckBoxStyle { CheckBox, RadioButton }
    public enum eWatermarkBehavior { HideOnFocus, HideNonEmpty }
    public enum eShortcut { None, F2, AltDown }
    public enum eTabStripAlignment { Top, Left }
    public enum eSuperTabStyle { Office2007, Office2010BackstageBlue }
    public enum eTooltipColor { System, Yellow, Gray, Office2003 }
    public enum eStyle { Office2016 }

    public enum eColorSchemePart
    {
        None, BarBackground, BarBackground2, BarCaptionInactiveText, BarDockedBorder, ControlText, ItemPressedBackground,
        ItemPressedBackground2, ItemPressedBorder, ItemText, PanelBackground, PanelBackground2, PanelBorder, PanelText
    }

    /// <summary>Background and border description of a control or item.</summary>
    public class ElementStyle
    {
        public eCornerType CornerType { get; set; }
        public string Class { get; set; }
        public Color BackColor { get; set; }
        public eColorSchemePart BackColorSchemePart { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        public int BackColorGradientAngle { get; set; }
        public eStyleBorderType Border { get; set; }
        public int BorderWidth { get; set; }
        public Color BorderColor { get; set; }
        public eColorSchemePart BorderColorSchemePart { get; set; }
        public eStyleBorderType BorderTop { get; set; }
        public eStyleBorderType BorderBottom { get; set; }
        public eStyleBorderType BorderLeft { get; set; }
        public eStyleBorderType BorderRight { get; set; }
        public int BorderTopWidth { get; set; }
        public int BorderBottomWidth { get; set; }
        public int BorderLeftWidth { get; set; }
        public int BorderRightWidth { get; set; }
        public Color BorderBottomColor { get; set; }
        public eColorSchemePart BorderTopColorSchemePart { get; set; }

        /// <summary>Draws the side borders this style sets around the given bounds.</summary>
        internal void DrawBorders(Graphics g, Rectangle r)
        {
            // Each side that is set comes out as one solid line one pixel wide, whatever its
            // border type, width or corner type; DotNetBar's element style draws the type it
            // names, such as etched, at the given width.
            Color c = BorderColor.IsEmpty ? SystemColors.ControlDark : BorderColor;
            using (var pen = new Pen(c))
            {
                if (BorderLeft != eStyleBorderType.None || Border != eStyleBorderType.None) g.DrawLine(pen, r.Left, r.Top, r.Left, r.Bottom - 1);
                if (BorderRight != eStyleBorderType.None || Border != eStyleBorderType.None) g.DrawLine(pen, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1);
                if (BorderTop != eStyleBorderType.None || Border != eStyleBorderType.None) g.DrawLine(pen, r.Left, r.Top, r.Right - 1, r.Top);
            }
            Color cb = BorderBottomColor.IsEmpty ? c : BorderBottomColor;
            using (var pen = new Pen(cb))
                if (BorderBottom != eStyleBorderType.None || Border != eStyleBorderType.None) g.DrawLine(pen, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1);
        }
    }

    /// <summary>A colour given either directly or as a part of the colour scheme.</summary>
    public class ColorEx
    {
        public Color Color { get; set; }
        public eColorSchemePart ColorSchemePart { get; set; }
    }

    /// <summary>Style of a panel or of an expandable panel's title.</summary>
    public class ItemStyle
    {
        public StringAlignment Alignment { get; set; }
        public ColorEx BackColor1 { get; } = new ColorEx();
        public ColorEx BackColor2 { get; } = new ColorEx();
        public ColorEx ForeColor { get; } = new ColorEx();
        public ColorEx BorderColor { get; } = new ColorEx();
        public eBorderType Border { get; set; }
        public int GradientAngle { get; set; }
        public Font Font { get; set; }

        /// <summary>Paints background, border and text the way this style describes.</summary>
        internal void Paint(Graphics g, Rectangle r, string text, Font font, Color foreColor)
        {
            // Only BackColor1 is filled, and the border always uses ControlDark, so BackColor2,
            // GradientAngle, BorderColor and the colour scheme parts have no effect here;
            // DotNetBar paints a gradient from BackColor1 to BackColor2 at GradientAngle.
            if (!BackColor1.Color.IsEmpty)
                using (var b = new SolidBrush(BackColor1.Color)) g.FillRectangle(b, r);
            if (Border != eBorderType.None)
                System.Windows.Forms.ControlPaint.DrawBorder(g, r, SystemColors.ControlDark, System.Windows.Forms.ButtonBorderStyle.Solid);
            if (!string.IsNullOrEmpty(text))
                using (var b = new SolidBrush(ForeColor.Color.IsEmpty ? foreColor : ForeColor.Color))
                using (var sf = new StringFormat { Alignment = Alignment, LineAlignment = StringAlignment.Center })
                    g.DrawString(text, Font ?? font, b, r, sf);
        }
    }
}
