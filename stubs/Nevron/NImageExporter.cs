// Stand-in for Nevron Chart for .NET's image export (the chart control's ImageExporter, the raster image
// formats, NSize and NResolution): renders the control's area into a bitmap of the asked size and
// resolution and writes it as PNG, JPEG or bitmap file, or puts it on the clipboard.
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using System.Windows.Forms;
using Nevron.Chart.WinForm;

namespace Nevron.GraphicsCore
{
    public struct NSize
    {
        public NSize(int width, int height)
        {
            Width = width;
            Height = height;
        }

        public int Width;
        public int Height;
    }

    public struct NResolution
    {
        public NResolution(float dpiX, float dpiY)
        {
            DpiX = dpiX;
            DpiY = dpiY;
        }

        public float DpiX;
        public float DpiY;
    }

    public abstract class NRasterImageFormat
    {
        internal abstract void Save(Bitmap bitmap, string fileName);
    }

    public class NPngImageFormat : NRasterImageFormat
    {
        internal override void Save(Bitmap bitmap, string fileName)
        {
            bitmap.Save(fileName, ImageFormat.Png);
        }
    }

    public class NBitmapImageFormat : NRasterImageFormat
    {
        internal override void Save(Bitmap bitmap, string fileName)
        {
            bitmap.Save(fileName, ImageFormat.Bmp);
        }
    }

    public class NJpegImageFormat : NRasterImageFormat
    {
        /// <summary>JPEG quality, 0..100.</summary>
        public int Quality { get; set; } = 75;

        internal override void Save(Bitmap bitmap, string fileName)
        {
            ImageCodecInfo codec = ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid);
            using (EncoderParameters parameters = new EncoderParameters(1))
            {
                parameters.Param[0] = new EncoderParameter(Encoder.Quality, (long)Quality);
                bitmap.Save(fileName, codec, parameters);
            }
        }
    }

    public class NImageExporter
    {
        private readonly NChartControl control;

        internal NImageExporter(NChartControl control)
        {
            this.control = control;
        }

        public void SaveToFile(string fileName, NSize size, NResolution resolution, NRasterImageFormat format)
        {
            using (Bitmap bitmap = Render(size, resolution))
                format.Save(bitmap, fileName);
        }

        /// <summary>Puts the chart on the clipboard as a bitmap.</summary>
        public void CopyToClipboard(NSize size, NResolution resolution, NRasterImageFormat format)
        {
            // Not disposed: the clipboard may keep the bitmap itself and read it when asked.
            Clipboard.SetImage(Render(size, resolution));
        }

        private Bitmap Render(NSize size, NResolution resolution)
        {
            Bitmap bitmap = new Bitmap(size.Width, size.Height);
            bitmap.SetResolution(resolution.DpiX, resolution.DpiY);
            using (Graphics g = Graphics.FromImage(bitmap))
                control.PaintChart(g, new Rectangle(0, 0, size.Width, size.Height));
            return bitmap;
        }
    }
}
