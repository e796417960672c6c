/*
 * Geometry part of a geocoding result, holding only its location.
 */
using GMap.NET;
using Newtonsoft.Json;

namespace GMapEnhanced.Geocoding {
    public class GeocodingJSONGeometry {

        public GeocodingJSONLocation Location { get; set; }
    }
}
