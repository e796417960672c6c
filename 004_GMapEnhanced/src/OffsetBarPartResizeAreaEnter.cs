/*
 * Callback raised when the pointer enters a part's resize handle.
 */
namespace GMapEnhanced {
    public delegate void OffsetBarPartResizeAreaEnter(GMapOffsetBar bar, GMapOffsetBarPart part, ResizeHandleAreaType resizeAreaType);
}
