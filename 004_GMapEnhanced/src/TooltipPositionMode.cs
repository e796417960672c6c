/*
 * Tooltip placement: the path's center or the point where the mouse entered.
 */
namespace GMapEnhanced {
    public enum TooltipPositionMode {
        CenterPath, MouseEnterPoint
    }
}
