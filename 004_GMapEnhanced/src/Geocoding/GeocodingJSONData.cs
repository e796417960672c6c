/*
 * JSON result container: a list of results plus the status text.
 */
using System.Collections.Generic;

namespace GMapEnhanced.Geocoding {
    /// <summary>
    /// Properties keep lowercase names to line up with the JSON keys.
    /// </summary>
    public class GeocodingJSONData {
        public List<GeocodingJSONResult> results { get; set; }
        public string status { get; set; }
    }
}
