using System.Collections.Generic;
using GMap.NET;
using GMap.NET.WindowsForms;

namespace GMapEnhanced
{
    public class GMapPolygonEnhanced : GMapPolygon
    {
        public GMapPolygonEnhanced(List<PointLatLng> points, string name)
            : base(points, name)
        {

        }

        #region Variables and Properties

        // Used for shapes that consist of more than one polygon array type
        // i.e. the shape of Michigan
        public int NumberOfPolygons { get; set; }
        // Each polygon in the shape assigned a number to indicate the offset it was
        // added to the points array during construction.
        public int[] PolygonOffsetArray { get; set; }

        #endregion
    }
}
