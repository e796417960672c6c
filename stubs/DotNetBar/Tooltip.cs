// Stands in for DevComponents DotNetBar (not to be had here): the tooltip component, shown through a
// Windows Forms ToolTip, and the highlighter that marks controls with a coloured frame.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class SuperTooltipInfo
    {
        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage, eTooltipColor color)
            : this(headerText, footerText, bodyText, bodyImage, footerImage, color, true, false, Size.Empty)
        {
        }

        /// <summary>
        /// bodyImage, footerImage, color and customSize are dropped in this stub, unlike DotNetBar,
        /// whose SuperTooltipInfo keeps them for drawing the tooltip.
        /// </summary>
        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage, eTooltipColor color,
            bool headerVisible, bool footerVisible, Size customSize)
        {
            HeaderText = headerText;
            FooterText = footerText;
            BodyText = bodyText;
            HeaderVisible = headerVisible;
            FooterVisible = footerVisible;
        }

        public string HeaderText { get; }
        public string FooterText { get; }
        public string BodyText { get; }
        public bool HeaderVisible { get; }
        public bool FooterVisible { get; }
    }

    /// <summary>Shows the texts of each control's SuperTooltipInfo as a tooltip of that control.</summary>
    public class SuperTooltip : Component
    {
        readonly ToolTip toolTip = new ToolTip();
        int tooltipDuration;

        public SuperTooltipInfo DefaultTooltipSettings { get; set; }
        public int DelayTooltipHideDuration { get; set; }
        public int HoverDelayMultiplier { get; set; }
        public string LicenseKey { get; set; }
        public bool PositionBelowControl { get; set; }
        public bool ShowTooltipForFocusedControl { get; set; }
        public bool ShowTooltipImmediately { get; set; }
        /// <summary>
        /// Never raised here, because the texts go through a plain ToolTip with the markup
        /// stripped; DotNetBar raises it when a link in a tooltip's markup is clicked.
        /// </summary>
        public event MarkupLinkClickEventHandler MarkupLinkClick;

        /// <summary>Seconds a tooltip stays open.</summary>
        public int TooltipDuration
        {
            get { return tooltipDuration; }
            set { tooltipDuration = value; toolTip.AutoPopDelay = Math.Min(value * 1000, 32000); }
        }

        public void SetSuperTooltip(Control control, SuperTooltipInfo info)
        {
            if (info == null)
            {
                toolTip.SetToolTip(control, null);
                return;
            }
            var parts = new List<string>();
            if (info.HeaderVisible && !string.IsNullOrEmpty(info.HeaderText)) parts.Add(Markup.ToPlainText(info.HeaderText));
            if (!string.IsNullOrEmpty(info.BodyText)) parts.Add(Markup.ToPlainText(info.BodyText));
            if (info.FooterVisible && !string.IsNullOrEmpty(info.FooterText)) parts.Add(Markup.ToPlainText(info.FooterText));
            toolTip.SetToolTip(control, string.Join("\r\n\r\n", parts));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) toolTip.Dispose();
            base.Dispose(disposing);
        }
    }
}

namespace DevComponents.DotNetBar.Validator
{
    public enum eHighlightColor { None, Red }

    /// <summary>Draws a coloured frame around each control given a highlight colour.</summary>
    public class Highlighter : Component
    {
        readonly Dictionary<Control, eHighlightColor> colors = new Dictionary<Control, eHighlightColor>();
        readonly HashSet<Control> paintedParents = new HashSet<Control>();

        public Control ContainerControl { get; set; }
        public string LicenseKey { get; set; }

        public void SetHighlightColor(Control control, eHighlightColor color)
        {
            if (color == eHighlightColor.None) colors.Remove(control);
            else colors[control] = color;
            Control parent = control.Parent;
            if (parent == null) return;
            if (paintedParents.Add(parent)) parent.Paint += PaintFrames;
            parent.Invalidate();
        }

        void PaintFrames(object sender, PaintEventArgs e)
        {
            foreach (var pair in colors)
                if (pair.Key.Parent == sender && pair.Key.Visible)
                    using (var pen = new Pen(Color.Red, 2))
                    {
                        Rectangle r = pair.Key.Bounds;
                        r.Inflate(2, 2);
                        e.Graphics.DrawRectangle(pen, r);
                    }
        }
    }
}
