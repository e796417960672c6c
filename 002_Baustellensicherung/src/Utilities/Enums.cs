namespace Baustellensicherung.Utilities
{
    /// <summary>
    /// How the map reaches the internet (Settings.OptionsMapProxy).
    /// </summary>
    public enum ProxyOption
    {
        NoProxyServer,
        ProxyServerAutomaticSettings,
        ProxyServerManualSettings
    }

    /// <summary>
    /// The marker dragged from its button onto the map.
    /// </summary>
    public enum MapDragDropMode
    {
        StartMarker,
        EndMarker
    }

    /// <summary>
    /// The kinds of markers of the construction site that can be moved on the map.
    /// </summary>
    public enum BaustellenMarkerType
    {
        StartEndMarker,
        BaufeldPolygonMarker
    }
}
