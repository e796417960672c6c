/*
 * A combo box that draws its own items and, when a ToolTip is attached, shows the highlighted
 * item's text in that tooltip while the list is open, hiding it when the list closes. Mouse wheel
 * input can be turned off. In that case the wheel handler marks wheel events handled while the
 * list is closed, and WndProc points wheel messages at the parent's handle. Setting ItemTooltip or
 * MouseWheelEnabled attaches or detaches the matching event handlers.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar.Controls;

namespace TalviNo
{
    public class ToolTipComboBoxEx : ComboBoxEx
    {
        #region MouseWheel event handling

        const int WM_MOUSEWHEEL = 0x020A;
        const int WM_MOUSEHWHEEL = 0x020E;
        bool bMouseWheelEnabled;

        public ToolTipComboBoxEx()
        {
            // OwnerDrawFixed makes the control raise DrawItem for each item, which the tooltip
            // drawing depends on.
            DrawMode = DrawMode.OwnerDrawFixed;
            // Set through the property rather than the field, so the wheel handler starts
            // detached.
            MouseWheelEnabled = true;
        }

        protected override void WndProc(ref Message m)
        {
            switch (m.Msg)
            {
                case WM_MOUSEWHEEL:
                case WM_MOUSEHWHEEL:
                    // (not) sending mouse wheel messages to parent
                    if (!bMouseWheelEnabled && Parent != null)
                    {
                        // The message's target handle is replaced with the parent's before base
                        // processing, and only when the wheel is disabled.
                        m.HWnd = this.Parent.Handle;
                    }
                    base.WndProc(ref m);
                    break;
                default:
                    base.WndProc(ref m);
                    break;
            }
        }
        #endregion
        #region Tooltip Handling 

        ToolTip toolTip;
        public ToolTip ItemTooltip
        {
            get
            {
                return toolTip;
            }
            set
            {
                toolTip = value;
                // Null detaches both handlers, so the drawing and hiding code only runs while
                // toolTip is non-null.
                if (toolTip != null)
                {
                    this.DrawItem += ToolTipComboBoxEx_DrawItem;
                    this.DropDownClosed += ToolTipComboBoxEx_DropDownClosed;
                }
                else
                {
                    this.DrawItem -= ToolTipComboBoxEx_DrawItem;
                    this.DropDownClosed -= ToolTipComboBoxEx_DropDownClosed;
                }
            }
        }
        public bool MouseWheelEnabled
        {
            get
            {
                return bMouseWheelEnabled;
            }
            set
            {
                bMouseWheelEnabled = value;
                if (bMouseWheelEnabled)
                {
                    this.MouseWheel -= ToolTipComboBoxEx_MouseWheel;
                }
                else
                {
                    this.MouseWheel += ToolTipComboBoxEx_MouseWheel;
                }
            }
        }
        private void ToolTipComboBoxEx_MouseWheel(object sender, MouseEventArgs e)
        {
            // While the list is open the wheel still scrolls it. While closed, marking the event
            // handled keeps the wheel from changing the selection.
            if (!this.DroppedDown)
            {
                ((HandledMouseEventArgs)e).Handled = true;
            }
        }

        private void ToolTipComboBoxEx_DropDownClosed(object sender, EventArgs e)
        {
            toolTip.Hide(this);
        }

        private void ToolTipComboBoxEx_DrawItem(object sender, DrawItemEventArgs e)
        {
            // Index -1 has no item to read, and outside the open list this handler draws nothing.
            if (e.Index >= 0 && this.DroppedDown)
            {
                string text = GetItemText(this.Items[e.Index]);
                // background
                e.DrawBackground();
                // text
                using (SolidBrush sb = new SolidBrush(e.ForeColor))
                    e.Graphics.DrawString(text, e.Font, sb, e.Bounds);
                // The tooltip is placed at the bottom-right corner of the highlighted row, in this
                // control's coordinates.
                if ((e.State & DrawItemState.Selected) == DrawItemState.Selected)
                    toolTip.Show(text, this, e.Bounds.Right, e.Bounds.Bottom);
                if (FocusCuesEnabled)
                    e.DrawFocusRectangle();
            }
        }
        #endregion
    }
}
