/*
 * Event data holding two doubles that are fixed at construction; WidthInMeter and HeightInMeter
 * have private setters, so handlers can only read them.
 */
namespace GMap.NET.WindowsForms;

using System;
using System.Windows.Forms;

public class GMapPolygonRectangleResizeEventArgs : EventArgs
{
    public GMapPolygonRectangleResizeEventArgs(double width, double height)
    {
        this.WidthInMeter = width;
        this.HeightInMeter = height;
    }

    public double WidthInMeter { get; private set; }

    public double HeightInMeter { get; private set; }
}
