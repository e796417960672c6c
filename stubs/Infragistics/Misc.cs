// Stand-in for Infragistics.Win.Misc (UltraButton, UltraLabel) on Windows Forms Button and Label.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraButton : Button
    {
        private Appearance appearance;

        public UltraButton() { SetStyle(ControlStyles.SupportsTransparentBackColor, true); }

        public Appearance Appearance
        {
            get => appearance ?? (Appearance = new Appearance());
            set { appearance = value; appearance.Changed += (s, e) => Apply(); Apply(); }
        }

        public Color BackColorInternal { get => BackColor; set => BackColor = value; }
        /// <summary>
        /// ButtonStyle, ImageSize and ShowFocusRect are only stored in this stub and never change
        /// how the button is drawn, unlike Infragistics, which draws by them.
        /// </summary>
        public UIElementButtonStyle ButtonStyle { get; set; }
        public Size ImageSize { get; set; }
        public bool ShowFocusRect { get; set; }

        private void Apply()
        {
            Image = appearance.Image as Image;
            ImageAlign = appearance.ImageAlign;
            TextAlign = appearance.TextAlign;
            if (!appearance.ForeColor.IsEmpty) ForeColor = appearance.ForeColor;
        }
    }

    public class UltraLabel : Label
    {
        private Appearance appearance;

        public UltraLabel() { SetStyle(ControlStyles.SupportsTransparentBackColor, true); }

        public Appearance Appearance
        {
            get => appearance ?? (Appearance = new Appearance());
            set { appearance = value; appearance.Changed += (s, e) => Apply(); Apply(); }
        }

        public Color BackColorInternal { get => BackColor; set => BackColor = value; }

        private void Apply()
        {
            TextAlign = appearance.TextAlign;
            if (!appearance.ForeColor.IsEmpty) ForeColor = appearance.ForeColor;
        }
    }
}
