// Stand-in for the Infragistics.Win base types (Appearance, font data, alignment and style enums)
// that the licence forms of 003_ZalveVan set; the controls in this stub apply them to plain
// Windows Forms controls.
using System;
using System.Drawing;

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }
    public enum HAlign { Default, Left, Center, Right }
    public enum VAlign { Default, Middle }
    public enum UIElementButtonStyle { Default, Office2003ToolbarButton, Office2007RibbonButton }

    public class FontData
    {
        public string Name { get; set; }
        public string BoldAsString { get; set; }
        public string ItalicAsString { get; set; }
        public float SizeInPoints { get; set; }
    }

    /// <summary>Look of a control or grid part; Changed tells the owner to apply it again.</summary>
    public class Appearance
    {
        private Color foreColor, backColor;
        private object image;
        private HAlign imageHAlign;
        private VAlign imageVAlign;
        private string textHAlign, textVAlign;

        public event EventHandler Changed;

        public Color ForeColor { get => foreColor; set { foreColor = value; OnChanged(); } }
        public Color BackColor { get => backColor; set { backColor = value; OnChanged(); } }
        public object Image { get => image; set { image = value; OnChanged(); } }
        public HAlign ImageHAlign { get => imageHAlign; set { imageHAlign = value; OnChanged(); } }
        public VAlign ImageVAlign { get => imageVAlign; set { imageVAlign = value; OnChanged(); } }
        public string TextHAlignAsString { get => textHAlign; set { textHAlign = value; OnChanged(); } }
        public string TextVAlignAsString { get => textVAlign; set { textVAlign = value; OnChanged(); } }
        public Color BackColor2 { get; set; }
        public Color BorderColor { get; set; }
        public Color BorderColor2 { get; set; }
        public Color BorderColor3DBase { get; set; }
        public FontData FontData { get; } = new FontData();

        private void OnChanged() => Changed?.Invoke(this, EventArgs.Empty);

        internal ContentAlignment TextAlign => Align(textHAlign, textVAlign);
        internal ContentAlignment ImageAlign => Align(imageHAlign.ToString(), imageVAlign.ToString());

        // Left/Center/Right and Top/Middle/Bottom to ContentAlignment (TopLeft = 1 << 0 ... BottomRight = 1 << 10).
        private static ContentAlignment Align(string h, string v)
        {
            int col = h == "Left" ? 0 : h == "Right" ? 2 : 1;
            int row = v == "Top" ? 0 : v == "Bottom" ? 2 : 1;
            return (ContentAlignment)(1 << (col + 4 * row));
        }
    }
}
