// Stands in for DevComponents DotNetBar (not to be had here): the tab control with its tab items and
// panels. Its strip may also hold ButtonItems, as the backstage of a ribbon does.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar.Rendering;

namespace DevComponents.DotNetBar
{
    public class SuperTabStripSelectedTabChangedEventArgs : EventArgs
    {
        public SuperTabStripSelectedTabChangedEventArgs(BaseItem newValue)
        {
            NewValue = newValue;
        }

        public BaseItem NewValue { get; }
    }

    /// <summary>Spacing around the tabs; kept as given.</summary>
    public class ItemPadding
    {
        public int Left { get; set; }
        public int Right { get; set; }
        public int Top { get; set; }
        public int Bottom { get; set; }
    }

    /// <summary>The menu and close boxes of a tab strip.</summary>
    public class SuperTabControlBox : BaseItem
    {
        public BaseItem MenuBox { get; } = new BaseItem();
        public BaseItem CloseBox { get; } = new BaseItem();
    }

    /// <summary>A tab; clicking it selects it and shows its AttachedControl.</summary>
    public class SuperTabItem : BaseItem
    {
        Control attachedControl;

        public Control AttachedControl
        {
            get { return attachedControl; }
            set { attachedControl = value; (Owner as SuperTabControl)?.ShowSelectedTab(); }
        }

        public bool GlobalItem { get; set; }

        internal override Control CreateView()
        {
            return new ItemButton(this);
        }

        internal override void UpdateView(Control view)
        {
            var button = (ItemButton)view;
            var tabs = Owner as SuperTabControl;
            bool selected = tabs != null && tabs.SelectedTab == this;
            var colors = GlobalManager.ColorTable.SuperTabItem.Default;
            button.Font = selected ? tabs.SelectedTabFont ?? tabs.Font : tabs?.TabFont ?? button.Font;
            button.CheckedBackColor = colors.Selected.Background.Colors.Length > 0 ? colors.Selected.Background.Colors[0] : SystemColors.Window;
            button.CheckedForeColor = colors.Selected.Text;
            button.NormalForeColor = colors.Normal.Text;
            button.Checked = selected;
            button.FitContent(false, 4, 2);
        }

        internal override void OnViewClick()
        {
            if (Owner is SuperTabControl tabs) tabs.SelectedTab = this;
        }
    }

    public class SuperTabControlPanel : Panel
    {
        SuperTabItem tabItem;

        public SuperTabItem TabItem
        {
            get { return tabItem; }
            set { tabItem = value; (Parent as SuperTabControl)?.ShowSelectedTab(); }
        }

        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public eStyleBackgroundImage BackgroundImagePosition { get; set; }
        public SuperTabPanelColorTable PanelColor { get; set; }
    }

    /// <summary>
    /// A tab control: a strip with the Tabs (on top, or on the left) and, below or beside it, the
    /// panel of the selected tab; the panels are its child controls.
    /// </summary>
    public class SuperTabControl : Control, ISupportInitialize
    {
        readonly FlowLayoutPanel strip = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 30, WrapContents = false };
        eTabStripAlignment tabAlignment;
        SuperTabItem selectedTab;
        int selectedTabIndex;
        ApplicationButton backstage;
        Button backButton;

        public SuperTabControl()
        {
            Tabs = new SubItemsCollection(this);
            Tabs.Changed += OnTabsChanged;
            Controls.Add(strip);
        }

        public SubItemsCollection Tabs { get; }
        /// <summary>
        /// Nothing in this stub places MenuBox or CloseBox on the strip, so they never show; in
        /// DotNetBar the strip draws them at its end when the control box is visible.
        /// </summary>
        public SuperTabControlBox ControlBox { get; } = new SuperTabControlBox();
        public ItemPadding ItemPadding { get; } = new ItemPadding();
        public event EventHandler<SuperTabStripSelectedTabChangedEventArgs> SelectedTabChanged;
        /// <summary>
        /// These three switches are stored and never read here, so tabs get no close buttons,
        /// cannot be dragged into a new order, and switching tabs does not validate the form;
        /// DotNetBar's SuperTabControl acts on each of them.
        /// </summary>
        public bool CloseButtonOnTabsAlwaysDisplayed { get; set; }
        public bool ReorderTabsEnabled { get; set; }
        public bool ValidateFormOnTabSelection { get; set; }
        public Font TabFont { get; set; }
        public Font SelectedTabFont { get; set; }
        public int TabHorizontalSpacing { get; set; }
        public int TabVerticalSpacing { get; set; }
        public eSuperTabStyle TabStyle { get; set; }

        /// <summary>The application button this tab control is the backstage of, if any.</summary>
        internal ApplicationButton Backstage
        {
            get { return backstage; }
            set { backstage = value; OnTabsChanged(); }
        }

        public eTabStripAlignment TabAlignment
        {
            get { return tabAlignment; }
            set
            {
                tabAlignment = value;
                bool left = value == eTabStripAlignment.Left;
                strip.Dock = left ? DockStyle.Left : DockStyle.Top;
                strip.FlowDirection = left ? FlowDirection.TopDown : FlowDirection.LeftToRight;
                if (left) strip.Width = 220;
            }
        }

        public SuperTabItem SelectedTab
        {
            get { return selectedTab; }
            set
            {
                if (value == selectedTab) return;
                selectedTab = value;
                ShowSelectedTab();
                SelectedTabChanged?.Invoke(this, new SuperTabStripSelectedTabChangedEventArgs(value));
            }
        }

        public int SelectedTabIndex
        {
            get { return selectedTab != null ? Tabs.IndexOf(selectedTab) : selectedTabIndex; }
            set
            {
                selectedTabIndex = value;
                if (value >= 0 && value < Tabs.Count && Tabs[value] is SuperTabItem tab) SelectedTab = tab;
            }
        }

        void OnTabsChanged()
        {
            Tabs.ShowIn(strip);
            if (backstage != null)
            {
                // a backstage is left by its first entry, as by the application button
                if (backButton == null)
                {
                    backButton = new Button { FlatStyle = FlatStyle.Flat, TabStop = false, TextAlign = ContentAlignment.MiddleLeft, Size = new Size(120, 30) };
                    backButton.FlatAppearance.BorderSize = 0;
                    backButton.Click += (s, e) => backstage.Expanded = false;
                }
                backButton.Text = "\u2190  " + Markup.ToPlainText(backstage.Text);
                strip.Controls.Add(backButton);
                strip.Controls.SetChildIndex(backButton, 0);
            }
            if (selectedTab == null || !Tabs.Contains(selectedTab))
            {
                // the tab at SelectedTabIndex, else the first tab
                SuperTabItem first = selectedTabIndex >= 0 && selectedTabIndex < Tabs.Count ? Tabs[selectedTabIndex] as SuperTabItem : null;
                foreach (BaseItem item in Tabs)
                    if (first == null && item is SuperTabItem t) first = t;
                selectedTab = first;
            }
            ShowSelectedTab();
        }

        /// <summary>Shows the panel of the selected tab only and marks its tab.</summary>
        internal void ShowSelectedTab()
        {
            foreach (BaseItem item in Tabs)
                item.UpdateView();
            foreach (Control c in Controls)
                if (c != strip) c.Visible = IsSelectedPanel(c);
            selectedTab?.AttachedControl?.BringToFront();
        }

        bool IsSelectedPanel(Control c)
        {
            return selectedTab != null && (c == selectedTab.AttachedControl || (c as SuperTabControlPanel)?.TabItem == selectedTab);
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control != strip)
            {
                strip.SendToBack();
                e.Control.Visible = IsSelectedPanel(e.Control);
            }
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.KeyCode == Keys.Escape && Backstage != null) Backstage.Expanded = false;
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }
    }

    /// <summary>A plain tab strip; the callers only declare a field of this type.</summary>
    public class TabStrip : Control
    {
    }
}
