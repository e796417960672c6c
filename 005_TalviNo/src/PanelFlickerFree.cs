using System;
using System.Windows.Forms;

namespace TalviNo
{
    /// <summary>
    /// A panel that does not flicker
    /// </summary>
    public class PanelFlickerFree : Panel
    {
        /// <summary>
        /// Window message that turns redrawing of a window on or off.
        /// </summary>
        private const int WM_SETREDRAW = 0x000B;

        /// <summary>
        /// P/Invoke
        /// </summary>
        /// <param name="hWnd"></param>
        /// <param name="wMsg"></param>
        /// <param name="wParam"></param>
        /// <param name="lParam"></param>
        /// <returns></returns>
        [System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint = "SendMessage")]
        public static extern int SendMessage(IntPtr hWnd, int wMsg, bool wParam, int lParam);

        /// <summary>
        /// Constructor
        /// </summary>
        public PanelFlickerFree()
        {
            // AllPaintingInWmPaint only takes effect together with UserPaint, so the three styles
            // belong together.
            SetStyle(ControlStyles.OptimizedDoubleBuffer, true);//this is supposed to reduce the flicker when we draw the chart
            SetStyle(ControlStyles.AllPaintingInWmPaint, true);//this is supposed to reduce the flicker when we draw the chart
            SetStyle(ControlStyles.UserPaint, true);//this is supposed to reduce the flicker when we draw the chart
        }

        /// <summary>
        /// Suspends drawing while layout is being changed
        /// </summary>
        public void SuspendDrawing()
        {
            // Reading Handle creates the window if it does not exist yet. Every call must be
            // followed by ResumeDrawing, or the panel stays unpainted.
            SendMessage(this.Handle, WM_SETREDRAW, false, 0);
        }

        /// <summary>
        /// Resumes drawing after layout is changed
        /// </summary>
        public void ResumeDrawing()
        {
            SendMessage(this.Handle, WM_SETREDRAW, true, 0);
            // Re-enabling redraw does not repaint by itself; Refresh shows the changes made while
            // suspended.
            this.Refresh();
        }
    }
}
