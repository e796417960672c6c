// Stand-in for Nevron Chart for .NET's content axis view (NContentAxisView, NRange1DD): the axis shows the
// data range it is given; zooming is not rebuilt, so a view is never zoomed.
using System;
using Nevron.GraphicsCore;

namespace Nevron.Chart
{
    [Serializable]
    public class NContentAxisView
    {
        /// <summary>Gets the view range for a data range: the data range itself.</summary>
        public virtual NRange1DD GetViewRange(NRange1DD range, ref bool isZoomed)
        {
            isZoomed = false;
            return range;
        }
    }
}

namespace Nevron.GraphicsCore
{
    [Serializable]
    public struct NRange1DD
    {
        public NRange1DD(double begin, double end)
        {
            Begin = begin;
            End = end;
        }

        public double Begin;
        public double End;

        /// <summary>Swaps Begin and End if Begin is the bigger.</summary>
        public void Normalize()
        {
            if (Begin > End)
            {
                double t = Begin;
                Begin = End;
                End = t;
            }
        }
    }
}
