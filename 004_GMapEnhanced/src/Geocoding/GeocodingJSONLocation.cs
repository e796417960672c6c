/*
 * Latitude and longitude pair, as doubles, for a geocoded point.
 */
namespace GMapEnhanced.Geocoding {
    public class GeocodingJSONLocation {
        public double lat { get; set; }
        public double lng { get; set; }
    }
}
