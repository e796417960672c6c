// Stands in for DevComponents DotNetBar (not to be had here): the items of ribbons, bars, tab strips
// and item panels. Each visible item is shown by a plain Windows Forms control (a flat button or a
// label) inside the control that hosts it, so a user can click it.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar.Rendering;

namespace DevComponents.DotNetBar
{
    /// <summary>The items of a host; the host lays them out again when the list changes.</summary>
    public class SubItemsCollection : Collection<BaseItem>
    {
        internal SubItemsCollection(object owner)
        {
            Owner = owner;
        }

        internal object Owner { get; }
        internal event Action Changed;

        public void AddRange(BaseItem[] items)
        {
            foreach (BaseItem item in items) Add(item);
        }

        protected override void InsertItem(int index, BaseItem item)
        {
            item.Owner = Owner;
            base.InsertItem(index, item);
            Changed?.Invoke();
        }

        protected override void SetItem(int index, BaseItem item)
        {
            item.Owner = Owner;
            base.SetItem(index, item);
            Changed?.Invoke();
        }

        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            Changed?.Invoke();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            Changed?.Invoke();
        }

        /// <summary>Puts the views of the items into a host control, in order.</summary>
        internal void ShowIn(Control host)
        {
            host.SuspendLayout();
            host.Controls.Clear();
            foreach (BaseItem item in this)
            {
                Control view = item.View;
                if (view == null) continue;
                // A group start shows here only as a wider left gap; DotNetBar draws a separator
                // line before an item whose BeginGroup is set.
                view.Margin = item.BeginGroup ? new Padding(10, 1, 1, 1) : new Padding(1);
                host.Controls.Add(view);
            }
            host.ResumeLayout();
        }
    }

    public class BaseItem : Component
    {
        string text;
        bool visible = true;
        Control view;

        public BaseItem()
        {
            SubItems = new SubItemsCollection(this);
        }

        public string Name { get; set; }
        public object Tag { get; set; }
        public bool BeginGroup { get; set; }
        /// <summary>
        /// Stretch, CanCustomize and KeyTips are only stored in this stub: no view stretches, no
        /// customize menu is offered and no key tips appear, all of which DotNetBar does with these
        /// settings.
        /// </summary>
        public bool Stretch { get; set; }
        public bool CanCustomize { get; set; }
        public string KeyTips { get; set; }
        public SubItemsCollection SubItems { get; }

        /// <summary>The control or item whose list holds this item.</summary>
        internal object Owner { get; set; }

        public string Text
        {
            get { return text; }
            set { text = value; UpdateView(); }
        }

        public bool Visible
        {
            get { return visible; }
            set { visible = value; UpdateView(); }
        }

        /// <summary>The control that shows this item, made on first use; null for items never shown.</summary>
        internal Control View
        {
            get
            {
                if (view == null)
                {
                    view = CreateView();
                    UpdateView();
                }
                return view;
            }
        }

        internal virtual Control CreateView()
        {
            return null;
        }

        /// <summary>Brings the view in line with the item's properties.</summary>
        internal void UpdateView()
        {
            if (view == null) return;
            view.Visible = visible;
            // Text markup such as bold or colour tags is stripped to plain text in this stub,
            // whereas DotNetBar renders it.
            view.Text = Markup.ToPlainText(text);
            UpdateView(view);
        }

        internal virtual void UpdateView(Control view) { }

        /// <summary>Called when the user clicks the item's view.</summary>
        internal virtual void OnViewClick() { }

        protected override void Dispose(bool disposing)
        {
            if (disposing) view?.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>Flat button that shows a ButtonItem, a tab of a ribbon or of a tab strip.</summary>
    internal class ItemButton : Button
    {
        readonly BaseItem item;
        bool isChecked;

        internal ItemButton(BaseItem item)
        {
            this.item = item;
            FlatStyle = FlatStyle.Flat;
            FlatAppearance.BorderSize = 0;
            TabStop = false;
            BackColor = Color.Transparent;
            UseVisualStyleBackColor = false;
        }

        internal Color CheckedBackColor { get; set; } = Color.FromArgb(255, 220, 160);
        internal Color CheckedForeColor { get; set; }
        internal Color NormalForeColor { get; set; }

        internal bool Checked
        {
            get { return isChecked; }
            set { isChecked = value; ApplyColors(); }
        }

        internal void ApplyColors()
        {
            BackColor = isChecked ? CheckedBackColor : Color.Transparent;
            Color fore = isChecked ? CheckedForeColor : NormalForeColor;
            ForeColor = fore.IsEmpty ? SystemColors.ControlText : fore;
        }

        /// <summary>Sizes the button to its image and text.</summary>
        internal void FitContent(bool imageOnTop, int padH, int padV)
        {
            Size t = string.IsNullOrEmpty(Text) ? Size.Empty : TextRenderer.MeasureText(Text, Font);
            Size i = Image == null ? Size.Empty : Image.Size;
            TextImageRelation = imageOnTop ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
            TextAlign = imageOnTop ? ContentAlignment.BottomCenter : ContentAlignment.MiddleLeft;
            ImageAlign = imageOnTop ? ContentAlignment.TopCenter : ContentAlignment.MiddleLeft;
            Size = imageOnTop
                ? new Size(Math.Max(t.Width, i.Width) + 12 + 2 * padH, t.Height + i.Height + 12 + 2 * padV)
                : new Size(t.Width + i.Width + 16 + 2 * padH, Math.Max(t.Height, i.Height) + 8 + 2 * padV);
        }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            // the colour tables may have been set up after the view was made
            item.UpdateView();
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            item.OnViewClick();
        }
    }

    public class ButtonItem : BaseItem
    {
        bool isChecked;
        Image image;
        eImagePosition imagePosition;
        Color foreColor;

        public ButtonItem() { }

        public ButtonItem(string name, string text)
        {
            Name = name;
            Text = text;
        }

        public event EventHandler Click;
        /// <summary>
        /// ButtonStyle, HotTrackingStyle, SubItemsExpandWidth and AutoExpandOnClick are stored but
        /// never read here. The view shows the image and the text whenever they are set, and a
        /// click opens the sub items whenever ShowSubItems is true, while DotNetBar uses these
        /// settings to decide what is drawn and whether a click opens the sub items.
        /// </summary>
        public eButtonStyle ButtonStyle { get; set; }
        public eButtonColor ColorTable { get; set; } = eButtonColor.Orange;
        public int ImagePaddingHorizontal { get; set; }
        public int ImagePaddingVertical { get; set; }
        public int SubItemsExpandWidth { get; set; }
        public eHotTrackingStyle HotTrackingStyle { get; set; }
        public Size ImageFixedSize { get; set; }
        public bool AutoExpandOnClick { get; set; }
        /// <summary>When true (the default) a click opens the sub items as a menu.</summary>
        public bool ShowSubItems { get; set; } = true;

        public bool Checked
        {
            get { return isChecked; }
            set { isChecked = value; UpdateView(); OnCheckedChanged(); }
        }

        public Image Image
        {
            get { return image; }
            set { image = value; UpdateView(); }
        }

        public eImagePosition ImagePosition
        {
            get { return imagePosition; }
            set { imagePosition = value; UpdateView(); }
        }

        public Color ForeColor
        {
            get { return foreColor; }
            set { foreColor = value; UpdateView(); }
        }

        internal virtual void OnCheckedChanged() { }

        internal override Control CreateView()
        {
            return new ItemButton(this);
        }

        internal override void UpdateView(Control view)
        {
            var button = (ItemButton)view;
            Image shown = image;
            if (image != null && !ImageFixedSize.IsEmpty) shown = new Bitmap(image, ImageFixedSize);
            button.Image = shown;
            var colors = GlobalManager.ColorTable.ButtonItemColors[ColorTable.ToString()];
            if (!colors.Checked.Background.Start.IsEmpty) button.CheckedBackColor = colors.Checked.Background.Start;
            if (!colors.MouseOver.Background.Start.IsEmpty) button.FlatAppearance.MouseOverBackColor = colors.MouseOver.Background.Start;
            if (!colors.Pressed.Background.Start.IsEmpty) button.FlatAppearance.MouseDownBackColor = colors.Pressed.Background.Start;
            button.NormalForeColor = foreColor.IsEmpty ? colors.Default.Text : foreColor;
            button.Checked = isChecked;
            button.FitContent(imagePosition == eImagePosition.Top, ImagePaddingHorizontal, ImagePaddingVertical);
        }

        internal override void OnViewClick()
        {
            // a button in a backstage strip closes the backstage first
            if (Owner is SuperTabControl tabs && tabs.Backstage != null)
                tabs.Backstage.Expanded = false;
            if (ShowSubItems && SubItems.Count > 0)
                ShowMenu();
            else
                Click?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Opens the sub items as a drop-down menu below the button.</summary>
        void ShowMenu()
        {
            // Sub items open as a standard ContextMenuStrip rather than DotNetBar's styled popup.
            // Items other than buttons and labels are flattened: their own sub items are added in
            // their place.
            var menu = new ContextMenuStrip();
            AddMenuItems(menu.Items, SubItems);
            menu.Closed += (s, e) => menu.BeginInvoke((Action)menu.Dispose);
            menu.Show(View, new Point(0, View.Height));
        }

        static void AddMenuItems(ToolStripItemCollection menu, SubItemsCollection items)
        {
            foreach (BaseItem item in items)
            {
                if (!item.Visible) continue;
                if (item.BeginGroup && menu.Count > 0) menu.Add(new ToolStripSeparator());
                if (item is ButtonItem b)
                    menu.Add(new ToolStripMenuItem(Markup.ToPlainText(b.Text), b.Image, (s, e) => b.OnViewClick()));
                else if (item is LabelItem)
                    menu.Add(new ToolStripLabel(Markup.ToPlainText(item.Text)));
                else
                    AddMenuItems(menu, item.SubItems);
            }
        }
    }

    /// <summary>The application button of a ribbon; it opens and closes the backstage.</summary>
    public class ApplicationButton : ButtonItem
    {
        SuperTabControl backstageTab;
        bool expanded;

        public SuperTabControl BackstageTab
        {
            get { return backstageTab; }
            set
            {
                backstageTab = value;
                backstageTab.Backstage = this;
                backstageTab.Visible = expanded;
            }
        }

        public bool Expanded
        {
            get { return expanded; }
            set
            {
                expanded = value;
                if (backstageTab == null) return;
                backstageTab.Visible = value;
                if (!value) return;
                // Mono's layout passes over hidden controls: the backstage is fitted to the window and laid out as it opens
                backstageTab.Bounds = backstageTab.Parent.ClientRectangle;
                backstageTab.PerformLayout();
                backstageTab.BringToFront();
            }
        }

        internal override void OnViewClick()
        {
            if (backstageTab != null) Expanded = !Expanded;
            else base.OnViewClick();
        }
    }

    /// <summary>A tab of a ribbon; checking it shows its panel and hides the panels of the other tabs.</summary>
    public class RibbonTabItem : ButtonItem
    {
        RibbonPanel panel;

        public RibbonPanel Panel
        {
            get { return panel; }
            set { panel = value; ShowSelection(); }
        }

        internal override void OnCheckedChanged()
        {
            ShowSelection();
        }

        void ShowSelection()
        {
            if (!Checked) return;
            if (Owner is RibbonControl ribbon)
                foreach (BaseItem item in ribbon.Items)
                    if (item is RibbonTabItem tab && tab != this)
                    {
                        if (tab.Checked) tab.Checked = false;
                        if (tab.panel != null) tab.panel.Visible = false;
                    }
            if (panel != null) panel.Visible = true;
        }

        internal override void UpdateView(Control view)
        {
            base.UpdateView(view);
            var button = (ItemButton)view;
            var colors = GlobalManager.ColorTable.RibbonTabItemColors["Default"];
            button.CheckedBackColor = SystemColors.Window;
            button.CheckedForeColor = colors.Selected.Text;
            button.NormalForeColor = colors.Default.Text;
            button.ApplyColors();
        }

        internal override void OnViewClick()
        {
            Checked = true;
            base.OnViewClick();
        }
    }

    public class LabelItem : BaseItem
    {
        Image image;
        Font font;
        Color foreColor;

        /// <summary>
        /// BorderSide and BorderType are stored, but this stub draws no border, unlike DotNetBar's
        /// LabelItem, which draws the chosen border.
        /// </summary>
        public eBorderSide BorderSide { get; set; }
        public eBorderType BorderType { get; set; }
        public int ImageTextSpacing { get; set; }
        public int PaddingTop { get; set; }
        public int PaddingBottom { get; set; }

        public Image Image { get { return image; } set { image = value; UpdateView(); } }
        public Font Font { get { return font; } set { font = value; UpdateView(); } }
        public Color ForeColor { get { return foreColor; } set { foreColor = value; UpdateView(); } }

        internal override Control CreateView()
        {
            return new Label { ImageAlign = ContentAlignment.MiddleLeft, TextAlign = ContentAlignment.MiddleLeft };
        }

        internal override void UpdateView(Control view)
        {
            var label = (Label)view;
            if (font != null) label.Font = font;
            if (!foreColor.IsEmpty) label.ForeColor = foreColor;
            label.Image = image;
            int imageWidth = image == null ? 0 : image.Width + ImageTextSpacing + 2;
            label.Padding = new Padding(imageWidth, PaddingTop, 0, PaddingBottom);
            Size t = TextRenderer.MeasureText(label.Text ?? "", label.Font);
            label.Size = new Size(t.Width + imageWidth + 6, Math.Max(t.Height, image?.Height ?? 0) + 4 + PaddingTop + PaddingBottom);
        }
    }

    /// <summary>Lays out its sub items in a row or a column.</summary>
    public class ItemContainer : BaseItem
    {
        eOrientation layoutOrientation;

        public ItemContainer()
        {
            SubItems.Changed += () => { if (View is FlowLayoutPanel host) SubItems.ShowIn(host); };
        }

        /// <summary>
        /// The three element styles, the two alignments and ItemSpacing are only stored. Spacing
        /// comes from the Margin that ShowIn gives each view, and no background or title is drawn,
        /// unlike DotNetBar.
        /// </summary>
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public ElementStyle TitleMouseOverStyle { get; } = new ElementStyle();
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public eVerticalItemsAlignment VerticalItemAlignment { get; set; }
        public int ItemSpacing { get; set; }
        public Size MinimumSize { get; set; }

        public eOrientation LayoutOrientation
        {
            get { return layoutOrientation; }
            set { layoutOrientation = value; UpdateView(); }
        }

        internal override Control CreateView()
        {
            var host = new FlowLayoutPanel { AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, WrapContents = false };
            SubItems.ShowIn(host);
            return host;
        }

        internal override void UpdateView(Control view)
        {
            var host = (FlowLayoutPanel)view;
            host.FlowDirection = layoutOrientation == eOrientation.Vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight;
            host.MinimumSize = MinimumSize;
        }
    }

    public class GalleryContainer : ItemContainer
    {
        /// <summary>
        /// The gallery is laid out like a plain container here: no popup opens, and MultiLine and
        /// PopupUsesStandardScrollbars are ignored.
        /// </summary>
        public bool EnableGalleryPopup { get; set; }
        public bool MultiLine { get; set; }
        public bool PopupUsesStandardScrollbars { get; set; }
    }

    /// <summary>An entry of a combo box, shown by its Text.</summary>
    public class ComboBoxItem : BaseItem
    {
        public ComboBoxItem(string name, string text)
        {
            Name = name;
            Text = text;
        }

        public override string ToString()
        {
            return Text;
        }
    }
}
