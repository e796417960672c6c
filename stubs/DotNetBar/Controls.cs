// Stands in for DevComponents DotNetBar (not to be had here): the plain controls, each one the
// matching Windows Forms control.
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class ButtonX : Button
    {
        public eButtonColor ColorTable { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public string Symbol { get; set; }
        public Color SymbolColor { get; set; }
        public float SymbolSize { get; set; }

        public eButtonTextAlignment TextAlignment
        {
            get { return TextAlign == ContentAlignment.MiddleLeft ? eButtonTextAlignment.Left : eButtonTextAlignment.Center; }
            set { TextAlign = value == eButtonTextAlignment.Left ? ContentAlignment.MiddleLeft : ContentAlignment.MiddleCenter; }
        }
    }

    public class LabelX : Label
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
    }

    public class PanelEx : Panel
    {
        public Color DisabledBackColor { get; set; }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    public class ComboBoxEx : ComboBox
    {
        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        /// <summary>True when a derived class draws the items itself.</summary>
        public bool DisableInternalDrawing { get; set; }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            // owner drawn without own drawing: draw the item text as a plain combo box does
            if (!DisableInternalDrawing && e.Index >= 0)
            {
                e.DrawBackground();
                TextRenderer.DrawText(e.Graphics, GetItemText(Items[e.Index]), e.Font, e.Bounds, e.ForeColor,
                    TextFormatFlags.Left | TextFormatFlags.VerticalCenter);
                if (FocusCuesEnabled)
                    e.DrawFocusRectangle();
            }
            base.OnDrawItem(e);
        }
    }

    public class DataGridViewX : DataGridView
    {
    }

    /// <summary>A track bar with its caption (Text) on the left.</summary>
    public class Slider : Control
    {
        readonly Label label = new Label { Dock = DockStyle.Left, TextAlign = ContentAlignment.MiddleLeft };
        readonly TrackBar trackBar = new TrackBar { Dock = DockStyle.Fill, AutoSize = false, TickStyle = TickStyle.None };

        public Slider()
        {
            Controls.Add(trackBar);
            Controls.Add(label);
            trackBar.ValueChanged += (s, e) => OnValueChanged(e);
        }

        public event System.EventHandler ValueChanged;
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public int LabelWidth { get { return label.Width; } set { label.Width = value; } }
        public int Minimum { get { return trackBar.Minimum; } set { trackBar.Minimum = value; } }
        public int Maximum { get { return trackBar.Maximum; } set { trackBar.Maximum = value; } }
        public int Step { get { return trackBar.SmallChange; } set { trackBar.SmallChange = value; } }
        public int Value { get { return trackBar.Value; } set { trackBar.Value = value; } }

        protected override void OnTextChanged(System.EventArgs e)
        {
            label.Text = Text;
            base.OnTextChanged(e);
        }

        protected virtual void OnValueChanged(System.EventArgs e)
        {
            ValueChanged?.Invoke(this, e);
        }
    }
}

namespace DevComponents.DotNetBar.SuperGrid
{
    /// <summary>Combo box used as a grid cell editor.</summary>
    public class GridComboBoxExEditControl : Controls.ComboBoxEx
    {
    }
}
