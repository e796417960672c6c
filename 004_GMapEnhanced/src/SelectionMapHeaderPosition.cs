/*
 * Corner for the selection map header, or None for no header.
 */
namespace GMapEnhanced {
    public enum SelectionMapHeaderPosition {
        TopLeft, TopRight, BottomLeft, BottomRight, None
    }
}
