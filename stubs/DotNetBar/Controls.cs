// Stands in for DevComponents DotNetBar (not to be had here): the plain controls, each one the
// matching Windows Forms control with the extra members its callers set.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>
    /// Each control is the Windows Forms control it derives from. Only a few of DotNetBar's looks
    /// are painted: a checked frame, a title bar with a chevron, watermarks and a radio mark.
    /// Properties such as Style, ColorTable or ColorSchemeStyle are only stored. Others, such as
    /// FocusCuesEnabled, take effect only where the code reads them, which here is ComboBoxEx.
    /// </summary>
    public class ButtonX : Button
    {
        bool isChecked;

        public eButtonColor ColorTable { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        /// <summary>
        /// Symbol, SymbolColor and SymbolSize are only stored and no glyph is drawn, whereas
        /// DotNetBar's ButtonX draws the symbol on the button.
        /// </summary>
        public string Symbol { get; set; }
        public Color SymbolColor { get; set; }
        public float SymbolSize { get; set; }
        /// <summary>When true a click toggles Checked.</summary>
        public bool AutoCheckOnClick { get; set; }
        public event EventHandler CheckedChanged;

        public eButtonTextAlignment TextAlignment
        {
            get { return TextAlign == ContentAlignment.MiddleLeft ? eButtonTextAlignment.Left : eButtonTextAlignment.Center; }
            set { TextAlign = value == eButtonTextAlignment.Left ? ContentAlignment.MiddleLeft : ContentAlignment.MiddleCenter; }
        }

        public bool Checked
        {
            get { return isChecked; }
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                Invalidate();
                CheckedChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        protected override void OnClick(EventArgs e)
        {
            if (AutoCheckOnClick) Checked = !Checked;
            base.OnClick(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (isChecked)
                using (var pen = new Pen(SystemColors.Highlight, 2))
                    e.Graphics.DrawRectangle(pen, 1, 1, Width - 3, Height - 3);
        }
    }

    /// <summary>A label; markup in its text is shown as plain text.</summary>
    public class LabelX : Label
    {
        StringAlignment textAlignment = StringAlignment.Near, lineAlignment = StringAlignment.Center;

        public LabelX()
        {
            TextAlign = ContentAlignment.MiddleLeft;
        }

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        /// <summary>
        /// Only stored: the underlying Label wraps by its own rules, whereas DotNetBar's LabelX
        /// wraps only when this is true.
        /// </summary>
        public bool WordWrap { get; set; }

        public StringAlignment TextAlignment
        {
            get { return textAlignment; }
            set { textAlignment = value; TextAlign = ToContentAlignment(textAlignment, lineAlignment); }
        }

        public StringAlignment TextLineAlignment
        {
            get { return lineAlignment; }
            set { lineAlignment = value; TextAlign = ToContentAlignment(textAlignment, lineAlignment); }
        }

        public bool FontBold
        {
            get { return Font.Bold; }
            set { Font = new Font(Font, value ? Font.Style | FontStyle.Bold : Font.Style & ~FontStyle.Bold); }
        }

        public int PaddingLeft { get { return Padding.Left; } set { Padding = new Padding(value, Padding.Top, Padding.Right, Padding.Bottom); } }
        public int PaddingTop { get { return Padding.Top; } set { Padding = new Padding(Padding.Left, value, Padding.Right, Padding.Bottom); } }
        public int PaddingRight { get { return Padding.Right; } set { Padding = new Padding(Padding.Left, Padding.Top, value, Padding.Bottom); } }
        public int PaddingBottom { get { return Padding.Bottom; } set { Padding = new Padding(Padding.Left, Padding.Top, Padding.Right, value); } }

        /// <summary>
        /// When the plain form differs, Text is set to it, and that runs this method again with the
        /// plain text. Text therefore reads back without markup, whereas DotNetBar keeps the markup
        /// in Text and renders it.
        /// </summary>
        protected override void OnTextChanged(EventArgs e)
        {
            string plain = Markup.ToPlainText(Text);
            if (plain != Text)
                Text = plain;
            else
                base.OnTextChanged(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            BackgroundStyle.DrawBorders(e.Graphics, ClientRectangle);
        }

        internal static ContentAlignment ToContentAlignment(StringAlignment h, StringAlignment v)
        {
            int col = h == StringAlignment.Near ? 0 : h == StringAlignment.Center ? 1 : 2;
            int row = v == StringAlignment.Near ? 0 : v == StringAlignment.Center ? 1 : 2;
            return (ContentAlignment)(1 << (row * 4 + col));
        }
    }

    /// <summary>A panel that paints its Style and shows its Text.</summary>
    public class PanelEx : Panel
    {
        public PanelEx()
        {
            ResizeRedraw = true;
        }

        /// <summary>
        /// DisabledBackColor and CanvasColor are only stored; a disabled panel is painted with its
        /// normal BackColor.
        /// </summary>
        public Color DisabledBackColor { get; set; }
        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ItemStyle Style { get; } = new ItemStyle();

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Style.Paint(e.Graphics, ClientRectangle, Text, Font, ForeColor);
        }
    }

    public delegate void ExpandChangeEventHandler(object sender, ExpandedChangeEventArgs e);

    public class ExpandedChangeEventArgs : EventArgs
    {
    }

    /// <summary>A panel with a title bar; a click on the title collapses it to the bar or expands it again.</summary>
    public class ExpandablePanel : PanelEx
    {
        const int TitleHeight = 26;
        bool expanded = true;
        string titleText;

        public ItemStyle TitleStyle { get; } = new ItemStyle();
        public bool ExpandOnTitleClick { get; set; }
        public bool HideControlsWhenCollapsed { get; set; }
        /// <summary>Bounds the panel takes when expanded.</summary>
        public Rectangle ExpandedBounds { get; set; }
        public event ExpandChangeEventHandler ExpandedChanged;

        public string TitleText
        {
            get { return titleText; }
            set { titleText = value; Invalidate(); }
        }

        public bool Expanded
        {
            get { return expanded; }
            set
            {
                if (expanded == value) return;
                if (!value) ExpandedBounds = Bounds;
                expanded = value;
                if (HideControlsWhenCollapsed)
                    foreach (Control c in Controls) c.Visible = value;
                Height = value ? (ExpandedBounds.Height > TitleHeight ? ExpandedBounds.Height : Height) : TitleHeight;
                Invalidate();
                ExpandedChanged?.Invoke(this, new ExpandedChangeEventArgs());
            }
        }

        /// <summary>Collapsed, the panel keeps the expanded area for its children, so Mono's anchoring keeps their places.</summary>
        public override Rectangle DisplayRectangle
        {
            get { return expanded ? base.DisplayRectangle : new Rectangle(0, 0, Width, ExpandedBounds.Height); }
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (ExpandOnTitleClick && e.Y < TitleHeight) Expanded = !Expanded;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var title = new Rectangle(0, 0, Width, TitleHeight);
            using (var b = new SolidBrush(SystemColors.ControlLight)) e.Graphics.FillRectangle(b, title);
            TitleStyle.Paint(e.Graphics, title, titleText, Font, ForeColor);
            // chevron at the right: down when collapsed, up when expanded
            int x = Width - 16, y = TitleHeight / 2;
            int d = expanded ? -3 : 3;
            using (var pen = new Pen(ForeColor, 2))
                e.Graphics.DrawLines(pen, new[] { new Point(x - 4, y - d), new Point(x, y + d), new Point(x + 4, y - d) });
        }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    /// <summary>A check box; with CheckBoxStyle RadioButton it acts as one of a group of radio buttons in its parent.</summary>
    public class CheckBoxX : CheckBox
    {
        eCheckBoxStyle checkBoxStyle;

        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public object CheckValue { get; set; }

        public eCheckBoxStyle CheckBoxStyle
        {
            get { return checkBoxStyle; }
            set { checkBoxStyle = value; AutoCheck = value != eCheckBoxStyle.RadioButton; }
        }

        protected override void OnClick(EventArgs e)
        {
            if (checkBoxStyle == eCheckBoxStyle.RadioButton) Checked = true;
            base.OnClick(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (checkBoxStyle != eCheckBoxStyle.RadioButton) return;
            // a round mark over the square one
            var glyph = new Rectangle(0, (Height - 13) / 2, 13, 13);
            using (var b = new SolidBrush(BackColor)) e.Graphics.FillRectangle(b, glyph);
            ControlPaint.DrawRadioButton(e.Graphics, glyph, Checked ? ButtonState.Checked : ButtonState.Normal);
        }

        protected override void OnCheckedChanged(EventArgs e)
        {
            if (checkBoxStyle == eCheckBoxStyle.RadioButton && Checked && Parent != null)
                foreach (Control c in Parent.Controls)
                    if (c != this && c is CheckBoxX other && other.checkBoxStyle == eCheckBoxStyle.RadioButton)
                        other.Checked = false;
            base.OnCheckedChanged(e);
        }
    }

    /// <summary>Settings of a button inside an input control.</summary>
    public class InputButtonSettings
    {
        bool visible;
        Image image;
        string text;

        internal event Action Changed;
        public eShortcut Shortcut { get; set; }
        public bool Visible { get { return visible; } set { visible = value; Changed?.Invoke(); } }
        public Image Image { get { return image; } set { image = value; Changed?.Invoke(); } }
        public string Text { get { return text; } set { text = value; Changed?.Invoke(); } }

        /// <summary>Shows these settings as a button docked at the right of the owner.</summary>
        internal Button Attach(Control owner, EventHandler click)
        {
            var button = new Button { Dock = DockStyle.Right, Width = 22, Visible = false, Cursor = Cursors.Default, TabStop = false };
            button.Click += click;
            owner.Controls.Add(button);
            Changed += () =>
            {
                button.Image = image;
                button.Text = image == null ? text : null;
                button.Visible = visible;
            };
            return button;
        }
    }

    /// <summary>Watermark text shown in an empty input control.</summary>
    internal static class Watermark
    {
        internal static void Draw(Control c, string text, Font font)
        {
            if (string.IsNullOrEmpty(text) || !c.IsHandleCreated) return;
            using (var g = c.CreateGraphics())
                TextRenderer.DrawText(g, text, font ?? c.Font, new Rectangle(2, 0, c.ClientSize.Width - 4, c.ClientSize.Height),
                    SystemColors.GrayText, TextFormatFlags.Left | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }
    }

    public class TextBoxX : TextBox
    {
        public TextBoxX()
        {
            ButtonCustom.Attach(this, (s, e) => ButtonCustomClick?.Invoke(this, e));
        }

        public ElementStyle Border { get; } = new ElementStyle();
        public InputButtonSettings ButtonCustom { get; } = new InputButtonSettings();
        public event EventHandler ButtonCustomClick;
        public Color DisabledBackColor { get; set; }
        /// <summary>
        /// Only stored: Enter in this single-line box still beeps, which DotNetBar's TextBoxX
        /// suppresses when this is true.
        /// </summary>
        public bool PreventEnterBeep { get; set; }
        public string WatermarkText { get; set; }
        public eWatermarkBehavior WatermarkBehavior { get; set; }

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            const int WM_PAINT = 0x000F;
            if (m.Msg == WM_PAINT && TextLength == 0 && (!Focused || WatermarkBehavior == eWatermarkBehavior.HideNonEmpty))
                Watermark.Draw(this, WatermarkText, null);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Invalidate();
        }
    }

    public class ComboBoxEx : ComboBox
    {
        bool clearing;

        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        /// <summary>True when a derived class draws the items itself.</summary>
        public bool DisableInternalDrawing { get; set; }
        public string WatermarkText { get; set; }
        public Font WatermarkFont { get; set; }
        public eWatermarkBehavior WatermarkBehavior { get; set; }

        /// <summary>-1 selects no item, also in a bound list (Mono's ComboBox would move to the list's first row).</summary>
        public override int SelectedIndex
        {
            get { return base.SelectedIndex; }
            set { clearing = value == -1; base.SelectedIndex = value; clearing = false; }
        }

        protected override bool AllowSelection => !clearing && base.AllowSelection;

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            // owner drawn without own drawing: draw the item text as a plain combo box does
            if (!DisableInternalDrawing && e.Index >= 0)
            {
                e.DrawBackground();
                Rectangle r = e.Bounds;
                Image image = (Items[e.Index] as Editors.ComboItem)?.Image;
                if (image != null)
                {
                    int h = Math.Min(image.Height, r.Height);
                    e.Graphics.DrawImage(image, r.X + 1, r.Y + (r.Height - h) / 2, image.Width * h / image.Height, h);
                    r = new Rectangle(r.X + image.Width * h / image.Height + 4, r.Y, r.Width - image.Width * h / image.Height - 4, r.Height);
                }
                TextRenderer.DrawText(e.Graphics, GetItemText(Items[e.Index]), e.Font, r, e.ForeColor,
                    TextFormatFlags.Left | TextFormatFlags.VerticalCenter);
                if (FocusCuesEnabled)
                    e.DrawFocusRectangle();
            }
            base.OnDrawItem(e);
        }

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            const int WM_PAINT = 0x000F;
            if (m.Msg == WM_PAINT && SelectedIndex < 0 && Text.Length == 0)
                Watermark.Draw(this, WatermarkText, WatermarkFont);
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            Invalidate();
        }
    }

    /// <summary>
    /// An empty body: a plain DataGridView with none of DotNetBar's grid styling.
    /// </summary>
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
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            Controls.Add(trackBar);
            Controls.Add(label);
            trackBar.ValueChanged += (s, e) => ValueChanged?.Invoke(this, e);
        }

        public event EventHandler ValueChanged;
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public int LabelWidth { get { return label.Width; } set { label.Width = value; } }
        public int Minimum { get { return trackBar.Minimum; } set { trackBar.Minimum = value; } }
        public int Maximum { get { return trackBar.Maximum; } set { trackBar.Maximum = value; } }
        public int Step { get { return trackBar.SmallChange; } set { trackBar.SmallChange = value; } }
        public int Value { get { return trackBar.Value; } set { trackBar.Value = value; } }

        protected override void OnTextChanged(EventArgs e)
        {
            label.Text = Text;
            base.OnTextChanged(e);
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
