/*
 * Resize grip: four corners, then four edges, then None last.
 */
namespace GMapEnhanced {
    public enum SelectionSizeMode {
        TopLeft, TopRight, BottomLeft, BottomRight, Top, Right, Bottom, Left, None
    }
}
