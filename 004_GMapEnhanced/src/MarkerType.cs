/*
 * Kinds of map marker, with implicit values numbered from zero (CenterMarker is 0, None is 26).
 */
namespace GMapEnhanced {
    /// <summary>
    /// Adding a member before None shifts the number of every later member.
    /// </summary>
    public enum MarkerType {
        CenterMarker,
        SectionStart,
        GPSPoint,
        Photo,
        Kunstbauwerk,
        Kilometertafel,
        FixedPointMarker,
        HektometerMarker,
        Grenzstein,
        TrackStart,
        CurrentPos,
        INCAGrid,
        Road,
        RohstoffFestgestein,
        RohstoffKiesSand,
        Bezirk,
        Bezirkstrasse,
        Landesstrasse,
        Bundesstrasse,
        Schnellstrasse,
        Autobahn,
        InventarBreite,
        InventarQuerschnitt,
        InventarOberbau,
        Treppelwegtafel,
        CirclePin,
        /// <summary>
        /// None, the last member, is the case for no marker type.
        /// </summary>
        None

    }
}
