/*
 * Callback raised when the pointer enters an offset bar part.
 */
using System.Windows.Forms;

namespace GMapEnhanced {
    public delegate void OffsetBarPartEnter(GMapOffsetBar bar, GMapOffsetBarPart part);
}
