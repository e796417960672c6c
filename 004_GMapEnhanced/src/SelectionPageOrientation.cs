/*
 * Page orientation, Landscape by default; Hochformat is an alias of Portrait.
 */
namespace GMapEnhanced {
    public enum SelectionPageOrientation {
        Landscape, Portrait, Hochformat = Portrait
    }
}
