/*
 * One geocoding result; only its geometry is read into this class.
 */
using GMap.NET;
using GMap.NET.WindowsForms;
using Newtonsoft.Json;

namespace GMapEnhanced.Geocoding {
    public class GeocodingJSONResult {
        public GeocodingJSONGeometry geometry { get; set; }  
    }
}
