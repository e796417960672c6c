/*
 * Callback raised when the pointer leaves a part's resize handle.
 */
namespace GMapEnhanced {
    public delegate void OffsetBarPartResizeAreaLeave(GMapOffsetBar bar, GMapOffsetBarPart part, ResizeHandleAreaType resizeAreaType);
}
