/*
 * Which end's resize handle is meant; StartArea is default zero.
 */
namespace GMapEnhanced {
    public enum ResizeHandleAreaType {
        StartArea,
        EndArea
    }
}
