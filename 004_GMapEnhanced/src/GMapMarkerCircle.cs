/*
 * Provides a common marker base and a marker that paints a filled, outlined circle with optional
 * centred text. Setting CircleDiameter keeps the marker's Size and Offset in step, so the circle
 * is centred on its geographic point. OnRender then draws at LocalPosition using the same
 * diameter. The constructors create the drawing objects, which are public fields that callers can
 * replace; Dispose releases and nulls them all.
 */
namespace GMapEnhanced;

using GMap.NET;
using GMap.NET.WindowsForms;
using System;
using System.Drawing;
using System.Windows.Forms;

/// <summary>
/// Common base for these markers: three untyped extra fields, a MarkerType defaulting to None, and
/// a plain selection flag.
/// </summary>
public class GMapMarkerBase : GMapMarker
{
    public object TypeMarker;
    public object Tag2;
    public object Tag3;
    public MarkerType TypeOfMarker = MarkerType.None;

    public GMapMarkerBase(PointLatLng pos) : base(pos)
    {
    }

    public bool IsSelected
    {
        get;
        set;
    }

    public Rectangle MarkerArea
    {
        get { return LocalAreaInControlSpace; }
    }
}

/// <summary>
/// Represents a marker that is a circle - Draws a circle of a certain size with optional centred text
/// </summary>
public class GMapMarkerCircle : GMapMarkerBase
{
    [NonSerialized]
    public Pen OuterPen;

    [NonSerialized]
    public Brush FillBrush;

    [NonSerialized]
    public Brush TextBrush;

    [NonSerialized]
    public Font TextFont;

    private bool disposed = false;

    /// <summary>
    /// Moves the area's top-left corner right by the negated Offset.X, which anchors the tooltip at
    /// the middle of the top edge; e.g. diameter 10 gives Offset.X -5, so the point shifts 5 px
    /// right.
    /// </summary>
    public override Point ToolTipPosition
    {
        get
        {
            Point p = area.Location;
            p.Offset(-this.Offset.X, 0);
            return p;
        }
    }

    /// <summary>
    /// Write-only. It recolours the existing brush in place and does nothing when FillBrush is null
    /// or not a SolidBrush.
    /// </summary>
    public Color FillColor
    {
        set
        {
            if (this.FillBrush != null && this.FillBrush is SolidBrush)
            {
                ((SolidBrush)this.FillBrush).Color = value;
            }
        }
    }

    public string Text = "";

    private int diameter = 10;
    /// <summary>
    /// Example: 15 gives Size 15x15 and, after integer division, Offset (-7,-7), which puts the
    /// geographic point at the circle's centre.
    /// </summary>
    public int CircleDiameter
    {
        get => diameter;
        set
        {
            this.diameter = value;
            this.Size = new Size(diameter, diameter);
            this.Offset = new Point(-this.Size.Width / 2, -this.Size.Height / 2);
        }
    }

    /// <summary>
    /// With setupDrawing false all four drawing fields stay null, and OnRender skips the fill, the
    /// outline and the text until they are assigned.
    /// </summary>
    public GMapMarkerCircle(PointLatLng p, bool setupDrawing) : base(p)
    {
        if (setupDrawing)
        {
            this.OuterPen = new Pen(Color.Black, 1);
            this.FillBrush = new SolidBrush(Color.White);
            this.TextBrush = new SolidBrush(Color.Black);
            this.TextFont = new Font("Arial", 8);
        }
    }

    public GMapMarkerCircle(PointLatLng p) : this(p, true)
    {
        this.Text = "";
    }

    /// <summary>
    /// Font size scales with the diameter; e.g. diameter 20 gives 10-point Arial.
    /// </summary>
    public GMapMarkerCircle(PointLatLng p, int diam, string text) : this(p, true)
    {
        this.CircleDiameter = diam;
        this.Text = text;
        this.TextFont = new Font("Arial", diameter / 2);
        this.TextBrush = new SolidBrush(Color.Black);
        this.Offset = new Point(-this.Size.Width / 2, -this.Size.Height / 2);
    }

    public GMapMarkerCircle(PointLatLng p, int diam, string text, Font textFont) : this(p, diam, text)
    {
        this.TextFont = textFont;
    }

    public override void OnRender(Graphics g)
    {
        if (this.FillBrush != null)
        {
            g.FillEllipse(FillBrush, new Rectangle(LocalPosition.X, LocalPosition.Y, diameter, diameter));
        }
        if (this.OuterPen != null)
        {
            g.DrawEllipse(OuterPen, new Rectangle(LocalPosition.X, LocalPosition.Y, diameter, diameter));
        }

        // Text is centred by subtracting half its measured size from the circle centre; e.g. with
        // LocalPosition (100,100), diameter 20 and text 12x8, it is drawn at (104,106).
        if (!string.IsNullOrEmpty(this.Text) && this.TextFont != null)
        {
            SizeF s = g.MeasureString(this.Text, this.TextFont);
            int x = LocalPosition.X + this.diameter / 2 - (int)(s.Width / 2);
            int y = LocalPosition.Y + this.diameter / 2 - (int)(s.Height / 2);
            g.DrawString(Text, TextFont, TextBrush, x, y);
        }
    }
    public override void Dispose()
    {
        // The flag makes repeated calls do nothing. Nulling each resource, and Text, makes
        // OnRender's null and empty checks skip drawing afterwards.
        if (!this.disposed)
        {
            this.disposed = true;
            if (this.OuterPen != null)
            {
                this.OuterPen.Dispose();
                this.OuterPen = null;
            }
            if (this.FillBrush != null)
            {
                this.FillBrush.Dispose();
                this.FillBrush = null;
            }
            if (this.TextBrush != null)
            {
                this.TextBrush.Dispose();
                this.TextBrush = null;
            }
            if (this.TextFont != null)
            {
                this.TextFont.Dispose();
                this.TextFont = null;
            }
            this.Text = null;
            base.Dispose();
        }
    }
}
