/*
 * Callback raised when the pointer leaves an offset bar part.
 */
namespace GMapEnhanced {
    public delegate void OffsetBarPartLeave(GMapOffsetBar bar, GMapOffsetBarPart part);
}
