using System.Windows.Forms;

namespace Baustellensicherung.Controls
{
    /// <summary>
    /// A panel that draws double buffered, so the plan and the brush preview do not flicker. It can
    /// take the focus, so the plan panel gets the key events of the zoom mode.
    /// </summary>
    public class DoubleBufferPanel : Panel
    {
        public DoubleBufferPanel()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.Selectable, true);
        }
    }
}
