/*
 * Callback for a mouse click on one part of an offset bar.
 */
using System.Windows.Forms;

namespace GMapEnhanced {
    public delegate void OffsetBarPartClick(GMapOffsetBar bar, GMapOffsetBarPart part, MouseEventArgs e);
}
