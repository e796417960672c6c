/*
 * Corner where the map scale is drawn; Lower_right aliases BottomRight.
 */
namespace GMapEnhanced {
    public enum MapScalePosition {
        BottomLeft,
        BottomRight,
        Lower_right = BottomRight
    }
}
