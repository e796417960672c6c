/*
 * Parameterless callback for a selection change, with no sender passed.
 */
namespace GMapEnhanced {
    public delegate void SelectionChanged();
}
