using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace Baustellensicherung.Controls
{
    /// <summary>
    /// The scrolling background of the plan. The mouse wheel with the Ctrl key held zooms instead
    /// of scrolling: OnMouseZoom gets the wheel delta and the mouse position in screen coordinates.
    /// </summary>
    public class Panelbackground : PanelEx
    {
        public event MouseEventHandler OnMouseZoom;

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (ModifierKeys == Keys.Control && OnMouseZoom != null)
            {
                Point pos = PointToScreen(e.Location);
                OnMouseZoom(this, new MouseEventArgs(e.Button, e.Clicks, pos.X, pos.Y, e.Delta));
            }
            else
            {
                base.OnMouseWheel(e);
            }
        }
    }
}
