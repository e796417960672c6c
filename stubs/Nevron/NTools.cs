// Stand-in for Nevron Chart for .NET's interactivity (the chart control's Controller with its Tools,
// NDragTool and its mouse command): the controller hands the control's mouse presses to its drag tools,
// which track whether a drag is going on. What a drag does to the chart (zoom, scroll) is not rebuilt.
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

namespace Nevron.Chart.Windows
{
    public class NController
    {
        public List<object> Tools { get; } = new List<object>();

        internal void OnMouseDown(MouseEventArgs e)
        {
            foreach (NDragTool tool in Tools.OfType<NDragTool>())
                if (e.Button == tool.EndDragMouseCommand.MouseButton)
                    tool.IsDragging = true;
        }

        internal void OnMouseUp(MouseEventArgs e)
        {
            foreach (NDragTool tool in Tools.OfType<NDragTool>())
                if (e.Button == tool.EndDragMouseCommand.MouseButton)
                    tool.IsDragging = false;
        }
    }

    public class NMouseCommand
    {
        public MouseButtons MouseButton { get; set; } = MouseButtons.Left;
    }

    /// <summary>A tool dragged with a mouse button: pressing the button starts the drag, releasing it ends it.</summary>
    public class NDragTool
    {
        public NMouseCommand EndDragMouseCommand { get; } = new NMouseCommand();

        public bool IsDragging { get; internal set; }
    }
}
