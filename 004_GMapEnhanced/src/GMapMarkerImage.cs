/*
 * Draws a bitmap marker centred on its point, optionally rotated about that centre. ImageSize and
 * MarkerImage keep Size and Offset in step with the image. Changing the image asks the owning
 * control to reposition the marker, and changing the angle asks it to repaint. Dispose releases
 * the held image.
 */
namespace GMapEnhanced;

using GMap.NET;
using GMap.NET.WindowsForms;
using System.Drawing;
using System.Drawing.Drawing2D;

public class GMapMarkerImage : GMapMarkerBase
{
    Size imgSize = Size.Empty;

    public Size ImageSize
    {
        get => imgSize;
        // Example: a 32x24 image gives Offset (-16,-12), centring it on the point.
        set
        {
            this.imgSize = value;
            this.Size = new Size(imgSize.Width, imgSize.Height);
            this.Offset = new Point(-this.Size.Width / 2, -this.Size.Height / 2);
        }
    }

    public override Point ToolTipPosition
    {
        get
        {
            Point p = area.Location;
            p.Offset(-this.Offset.X, 0);
            return p;
        }
    }

    private float rot = 0;

    public float RotationAngle
    {
        get => rot;
        set
        {
            rot = value;
            // The repaint is skipped while the marker has no overlay or control, or while the
            // control holds invalidation.
            if (base.Overlay != null && base.Overlay.Control != null && !base.Overlay.Control.HoldInvalidation)
            {
                base.Overlay.Control.Refresh();
            }
        }
    }

    private Image img;

    public Image MarkerImage
    {
        get
        {
            return img;
        }
        set
        {
            // Assigning null clears the image but leaves the previous size and offset in place.
            img = value;
            if (img != null)
            {
                this.ImageSize = img.Size;
                if (base.Overlay != null && base.Overlay.Control != null)
                {
                    base.Overlay.Control.UpdateMarkerLocalPosition(this);
                }
            }
        }
    }

    bool disposed = false;

    public GMapMarkerImage(PointLatLng p, Image image, MarkerType typ) : base(p)
    {
        img = image;
        // image must not be null, because its Size is read immediately.
        this.ImageSize = img.Size;
        this.TypeOfMarker = typ;
        this.rot = 0;
    }

    public GMapMarkerImage(PointLatLng p, Image image, MarkerType typ, float angle) : this(p, image, typ)
    {
        this.rot = angle;
    }

    public override void OnRender(Graphics g)
    {
        // The interpolation mode is saved and restored so the high-quality setting does not carry
        // over to later drawing on the same Graphics.
        InterpolationMode im = g.InterpolationMode;
        g.InterpolationMode = InterpolationMode.HighQualityBicubic;

        if (this.rot != 0)
        {
            GraphicsState state = g.Save();
            g.ResetTransform();

            // The pivot is the area location minus Offset, which is the image centre; e.g. area
            // (100,50) with Offset (-16,-12) rotates about (116,62). Resetting the transform first
            // makes the angle absolute, and Restore brings back the caller's transform.
            Matrix m = new();
            m.RotateAt(rot,
                new PointF(
                    this.LocalAreaInControlSpace.Location.X - this.Offset.X,
                    this.LocalAreaInControlSpace.Location.Y - this.Offset.Y));
            g.Transform = m;
            g.DrawImage(img, this.LocalAreaInControlSpace.Location.X, this.LocalAreaInControlSpace.Location.Y,
                imgSize.Width, imgSize.Height);

            g.Restore(state);
        }
        else
        {
            g.DrawImage(img, LocalPosition.X, LocalPosition.Y, imgSize.Width, imgSize.Height);
        }

        g.InterpolationMode = im;
    }
    public override void Dispose()
    {
        if (!this.disposed)
        {
            this.disposed = true;
            // The marker owns the image; clearing it goes through the MarkerImage setter, which
            // only nulls the field when given null.
            if (this.MarkerImage != null)
            {
                this.MarkerImage.Dispose();
                this.MarkerImage = null;
            }
            base.Dispose();
        }
    }
}
