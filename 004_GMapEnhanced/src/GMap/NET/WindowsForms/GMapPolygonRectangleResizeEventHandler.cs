using System.Windows.Forms;

namespace GMap.NET.WindowsForms {
    //
    // Zusammenfassung:
    //     represents a method that will handle the polygonrect mouse resize event.
    //
    public delegate void GMapPolygonRectangleResizeEventHandler(object sender, GMapPolygonRectangleResizeEventArgs e);
}
