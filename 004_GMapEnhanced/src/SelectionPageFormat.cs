/*
 * Page sizes A4 to A0 are 0–4, None 5, CustomSize 6.
 */
namespace GMapEnhanced {
    /// <summary>
    /// Custom is an alias of CustomSize, so the two compare equal.
    /// </summary>
    public enum SelectionPageFormat {
        A4, A3, A2, A1, A0, None, CustomSize, Custom = CustomSize
    }
}
