/*
 * Draws a filled, outlined rectangle of RectWidth by RectHeight pixels with optional centred text,
 * anchored at its centre. Each dimension setter rebuilds Size from both stored fields and
 * recentres Offset, so the two can be set in either order. Both dimensions default to 10. Dispose
 * frees the pen, brushes and font once and nulls them.
 */
namespace GMapEnhanced;

using GMap.NET;
using GMap.NET.WindowsForms;
using System;
using System.Drawing;

public class GMapMarkerRect : GMapMarkerBase
{
    private bool disposed = false;

    [NonSerialized]
    public Pen OuterPen = new(Color.Black, 1);
    [NonSerialized]
    public SolidBrush FillBrush = new(Color.White);
    [NonSerialized]
    public SolidBrush TextBrush = new(Color.Black);
    [NonSerialized]
    public Font TextFont = new("Arial", 8);

    public string Text = "";

    private int width = 10;
    public int RectWidth
    {
        get => width;
        set
        {
            // Example: width 30 with height 10 gives Size 30x10 and Offset (-15,-5).
            width = value;
            Size = new Size(width, height);
            Offset = new Point(-Size.Width / 2, -Size.Height / 2);
        }
    }

    private int height = 10;
    public int RectHeight
    {
        get => height;
        set
        {
            height = value;
            Size = new Size(width, height);
            Offset = new Point(-Size.Width / 2, -Size.Height / 2);
        }
    }

    public GMapMarkerRect(PointLatLng p) : base(p)
    {
        this.Text = "";
    }

    public GMapMarkerRect(PointLatLng p, int w, int h, string text) : base(p)
    {
        this.RectWidth = w;
        this.RectHeight = h;
        this.Text = text;
        // Font size is half the height; e.g. 20 px gives 10-point text.
        this.TextFont = new Font("Arial", h / 2);
        this.TextBrush = new SolidBrush(Color.Black);
        this.Offset = new Point(-Size.Width / 2, -Size.Height / 2);
    }

    public GMapMarkerRect(PointLatLng p, int w, int h, string text, Font textFont) : this(p, w, h, text)
    {
        // The supplied font replaces the height-scaled one created by the chained constructor.
        this.TextFont = textFont;
    }

    public override void OnRender(Graphics g)
    {
        g.FillRectangle(FillBrush, new Rectangle(LocalPosition.X, LocalPosition.Y, width, height));
        g.DrawRectangle(OuterPen, new Rectangle(LocalPosition.X, LocalPosition.Y, width, height));
        if (!string.IsNullOrEmpty(this.Text))
        {
            // Centring example: at LocalPosition (0,0) with a 30x10 box, text measuring 20x8 is
            // drawn at (5,1).
            SizeF s = g.MeasureString(this.Text, this.TextFont);
            int x = LocalPosition.X + width / 2 - (int)(s.Width / 2);
            int y = LocalPosition.Y + height / 2 - (int)(s.Height / 2);
            if (!string.IsNullOrEmpty(this.Text))
            {
                g.DrawString(Text, TextFont, TextBrush, x, y);
            }
        }
    }
    public override void Dispose()
    {
        if (!this.disposed)
        {
            // The flag makes later calls do nothing.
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
