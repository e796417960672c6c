/*
 * Draws a circle whose diameter is given in kilometres and converted to pixels for the map's
 * current zoom and centre latitude. The constructor stores the map, computes the pixel size and
 * subscribes to the map's zoom-changed event, so the size is recomputed on each zoom. Each
 * recomputation resets Offset to centre the circle and asks the map to reposition the marker.
 * Dispose unsubscribes and frees the pens and brushes.
 */
namespace GMapEnhanced;

using GMap.NET;
using GMap.NET.WindowsForms;
using System;
using System.Drawing;

public class GMapMarkerCircleScaled : GMapMarkerBase
{
    private double diameterInKM = 10;
    private Map map;
    /// <summary>
    /// Pixel diameter used by OnRender; it stays 0 until a conversion runs with a map.
    /// </summary>
    private int diamInPixel;
    private bool disposed = false;

    [NonSerialized]
    public Pen CenterOuterPen = new(Color.Black, 1);
    [NonSerialized]
    public SolidBrush CenterFillBrush = new(Color.Black);
    [NonSerialized]
    public Pen OuterPen = new(Color.Black, 1);
    [NonSerialized]
    public SolidBrush FillBrush = new(Color.White);

    public bool DrawCenter { get; set; }
    public int CenterDiameter { get; set; }

    public double CircleDiameter
    {
        get => diameterInKM;
        set
        {
            diameterInKM = value;
            SetDiameterInKM();
        }
    }

    /// <summary>
    /// Ground resolution is divided by 1000 to get kilometres per pixel; e.g. 10 km at 0.05 km/px
    /// gives 200 px. Zoom is truncated to an int, and the map centre's latitude is used, not the
    /// marker's.
    /// </summary>
    private void SetDiameterInKM()
    {
        if (map == null)
        {
            return;
        }
        double gndres = map.MapProvider.Projection.GetGroundResolution((int)map.Zoom, map.Position.Lat) / 1000;
        this.diamInPixel = (int)(this.diameterInKM / gndres);
        this.Size = new Size(this.diamInPixel, this.diamInPixel);
        this.Offset = new Point(-this.Size.Width / 2, -this.Size.Height / 2);
        this.map.UpdateMarkerLocalPosition(this);
    }

    /// <summary>
    /// Reads and writes the inherited area rectangle's size directly, hiding the base Size. Only
    /// the diameter logic can set it.
    /// </summary>
    public Size Size
    {
        get => area.Size;
        private set
        {
            area.Size = value;
        }
    }

    public GMapMarkerCircleScaled(PointLatLng p, double diameterInKM, Map _map) : base(p)
    {
        this.map = _map;
        // The map is assigned first so that this first conversion actually runs; a null map would
        // throw at the subscription below.
        this.CircleDiameter = diameterInKM;
        this.map.OnMapZoomChanged += new MapZoomChanged(this.map_OnMapZoomChanged);
        this.DrawCenter = false;
        this.CenterDiameter = 5;
    }

    private void map_OnMapZoomChanged()
    {
        this.SetDiameterInKM();
    }

    public override void OnRender(Graphics g)
    {
        g.FillEllipse(FillBrush, new Rectangle(LocalPosition.X, LocalPosition.Y, diamInPixel, diamInPixel));
        g.DrawEllipse(OuterPen, new Rectangle(LocalPosition.X, LocalPosition.Y, diamInPixel, diamInPixel));
        if (DrawCenter)
        {
            // Example: diamInPixel 200 and CenterDiameter 5 place the dot's top-left 98 px in from
            // LocalPosition on both axes.
            Rectangle r = new(LocalPosition.X + (this.diamInPixel / 2) - (CenterDiameter / 2), LocalPosition.Y + (this.diamInPixel / 2) - (CenterDiameter / 2), CenterDiameter, CenterDiameter);
            g.FillEllipse(CenterFillBrush, r);
            g.DrawEllipse(CenterOuterPen, r);
        }
    }

    public override void Dispose()
    {
        if (!this.disposed)
        {
            disposed = true;
            // A new delegate for the same method and target matches the one added in the
            // constructor, so removing it stops the map from calling into a disposed marker.
            this.map.OnMapZoomChanged -= new MapZoomChanged(this.map_OnMapZoomChanged);
            if (OuterPen != null)
            {
                OuterPen.Dispose();
                OuterPen = null;
            }

            if (FillBrush != null)
            {
                FillBrush.Dispose();
                FillBrush = null;
            }

            if (CenterOuterPen != null)
            {
                CenterOuterPen.Dispose();
                CenterOuterPen = null;
            }

            if (CenterFillBrush != null)
            {
                CenterFillBrush.Dispose();
                CenterFillBrush = null;
            }
            base.Dispose();
        }
    }
}
