// Stands in for DevComponents DotNetBar (not to be had here): the ribbon with its tab strip, panels
// and bars, and the other controls that host items (item panel, bar).
using System;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>Texts of the ribbon's own commands; kept as given.</summary>
    public class RibbonLocalization
    {
        public string MaximizeRibbonText { get; set; }
        public string MinimizeRibbonText { get; set; }
        public string QatAddItemText { get; set; }
        public string QatCustomizeMenuLabel { get; set; }
        public string QatCustomizeText { get; set; }
        public string QatDialogAddButton { get; set; }
        public string QatDialogCancelButton { get; set; }
        public string QatDialogCaption { get; set; }
        public string QatDialogCategoriesLabel { get; set; }
        public string QatDialogOkButton { get; set; }
        public string QatDialogPlacementCheckbox { get; set; }
        public string QatDialogRemoveButton { get; set; }
        public string QatPlaceAboveRibbonText { get; set; }
        public string QatPlaceBelowRibbonText { get; set; }
        public string QatRemoveItemText { get; set; }
    }

    /// <summary>
    /// A ribbon: a strip with the application button and the tabs (Items) on top, below it the panel
    /// of the checked tab (the RibbonPanels are its child controls).
    /// </summary>
    public class RibbonControl : Control
    {
        readonly FlowLayoutPanel strip = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 28, WrapContents = false, BackColor = Color.Transparent };

        public RibbonControl()
        {
            Items = new SubItemsCollection(this);
            Items.Changed += () => Items.ShowIn(strip);
            Controls.Add(strip);
        }

        public SubItemsCollection Items { get; }
        public RibbonLocalization SystemText { get; } = new RibbonLocalization();
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public eBackgroundImagePosition BackgroundImagePosition { get; set; }
        public bool AutoExpand { get; set; }
        public bool AutoKeyboardExpand { get; set; }
        public bool CanCustomize { get; set; }
        public bool CaptionVisible { get; set; }
        public bool EnableQatPlacement { get; set; }
        public bool UseCustomizeDialog { get; set; }
        public Font KeyTipsFont { get; set; }
        public int TabGroupHeight { get; set; }

        public Font RibbonStripFont
        {
            get { return strip.Font; }
            set { strip.Font = value; Items.ShowIn(strip); }
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            // the strip is docked first, so it keeps the top and the panels fill the rest
            if (e.Control != strip) strip.SendToBack();
        }
    }

    public class RibbonPanel : Panel
    {
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();
        public ElementStyle StyleMouseDown { get; } = new ElementStyle();
        public ElementStyle StyleMouseOver { get; } = new ElementStyle();

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            // the groups stand side by side: one that widened to show its items moves those right of it along
            int right = 0;
            foreach (RibbonBar bar in Controls.OfType<RibbonBar>().OrderBy(b => b.Left))
            {
                bar.Left = Math.Max(bar.Left, right);
                right = bar.Right;
            }
        }
    }

    /// <summary>A group of items in a ribbon panel, with its title (Text) at the bottom.</summary>
    public class RibbonBar : Control
    {
        readonly FlowLayoutPanel host = new FlowLayoutPanel { Dock = DockStyle.Fill, WrapContents = false };
        readonly Label title = new Label { Dock = DockStyle.Bottom, Height = 18, TextAlign = ContentAlignment.MiddleCenter, ForeColor = SystemColors.GrayText };

        public RibbonBar()
        {
            Items = new SubItemsCollection(this);
            Items.Changed += () => Items.ShowIn(host);
            Controls.Add(host);
            Controls.Add(title);
            ResizeRedraw = true;
            // the bar widens to show all of its items
            host.Layout += (s, e) => Width = Math.Max(Width, host.GetPreferredSize(Size.Empty).Width + 2);
        }

        public SubItemsCollection Items { get; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle BackgroundMouseOverStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyleMouseOver { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public eVerticalItemsAlignment VerticalItemAlignment { get; set; }
        public int ItemSpacing { get; set; }
        public bool AutoOverflowEnabled { get; set; }
        public bool ContainerControlProcessDialogKey { get; set; }
        public bool DragDropSupport { get; set; }
        public string LicenseKey { get; set; }

        protected override void OnTextChanged(System.EventArgs e)
        {
            base.OnTextChanged(e);
            title.Text = Text;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            e.Graphics.DrawLine(SystemPens.ControlDark, Width - 1, 4, Width - 1, Height - 4);
        }
    }

    /// <summary>A scrolling list of items, such as the recent files.</summary>
    public class ItemPanel : FlowLayoutPanel
    {
        eOrientation layoutOrientation;

        public ItemPanel()
        {
            WrapContents = false;
            Items = new SubItemsCollection(this);
            Items.Changed += () => Items.ShowIn(this);
        }

        public SubItemsCollection Items { get; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public bool ContainerControlProcessDialogKey { get; set; }
        public bool DragDropSupport { get; set; }
        public bool ReserveLeftSpace { get; set; }
        public string LicenseKey { get; set; }

        public eOrientation LayoutOrientation
        {
            get { return layoutOrientation; }
            set
            {
                layoutOrientation = value;
                FlowDirection = value == eOrientation.Vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight;
            }
        }
    }

    /// <summary>A tool or status bar showing its items in a row.</summary>
    public class Bar : FlowLayoutPanel, ISupportInitialize
    {
        public Bar()
        {
            WrapContents = false;
            Items = new SubItemsCollection(this);
            Items.Changed += () => Items.ShowIn(this);
        }

        public SubItemsCollection Items { get; }
        public eDotNetBarStyle Style { get; set; }
        public bool AntiAlias { get; set; }
        public bool IsMaximized { get; set; }
        public bool Stretch { get; set; }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }
}
