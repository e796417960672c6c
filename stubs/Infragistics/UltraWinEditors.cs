// Stand-in for Infragistics.Win.UltraWinEditors.UltraTextEditor on a Windows Forms TextBox.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public class UltraTextEditor : TextBox, ISupportInitialize
    {
        private Appearance appearance;

        public Appearance Appearance
        {
            get => appearance ?? (Appearance = new Appearance());
            set { appearance = value; appearance.Changed += (s, e) => Apply(); Apply(); }
        }

        /// <summary>Text shown by the original while the editor is empty; kept, not drawn.</summary>
        public string NullText { get; set; }
        public Appearance NullTextAppearance { get; set; }
        public ScrollBars Scrollbars { get => ScrollBars; set => ScrollBars = value; }

        /// <summary>The edited value: Nothing while the editor is empty.</summary>
        public object Value { get => Text.Length == 0 ? null : Text; set => Text = value?.ToString() ?? ""; }

        public void BeginInit() { }
        public void EndInit() { }

        private void Apply()
        {
            if (!appearance.ForeColor.IsEmpty) ForeColor = appearance.ForeColor;
        }
    }
}
