/*
 * Offers five preset dash styles in a drop-down list and draws each entry as a sample line instead
 * of text. OnDrawItem reads the pen colour and width fields, whose setters invalidate the control
 * so the samples repaint, and DashStyle maps the selection to and from the enum.
 */
using DevComponents.DotNetBar.Controls;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace TalviNo.Forms
{
    /// <summary>
    /// Auswahl des Linienstils. Jeder Eintrag zeigt eine Musterlinie in DashPenColor und DashPenWidth.
    /// </summary>
    public class DashStyleComboBox : ComboBoxEx
    {
        private Color colDashPen = Color.Black;
        /// <summary>
        /// A width of zero makes GDI+ draw the thinnest line, one pixel wide.
        /// </summary>
        private float fDashPenWidth = 0;

        public DashStyleComboBox()
        {
            DrawMode = DrawMode.OwnerDrawFixed;
            DropDownStyle = ComboBoxStyle.DropDownList;
            DisableInternalDrawing = true;
            // Custom braucht ein eigenes Strichmuster und wird nicht angeboten
            Items.AddRange(new object[] { DashStyle.Solid, DashStyle.Dash, DashStyle.Dot, DashStyle.DashDot, DashStyle.DashDotDot });
            // Solid is selected from the start, so the list shows a chosen style before the user
            // picks one.
            SelectedIndex = 0;
        }

        /// <summary>
        /// Farbe der Musterlinien
        /// </summary>
        public Color DashPenColor
        {
            get { return colDashPen; }
            set { colDashPen = value; Invalidate(); }
        }

        /// <summary>
        /// Breite der Musterlinien
        /// </summary>
        public float DashPenWidth
        {
            get { return fDashPenWidth; }
            set { fDashPenWidth = value; Invalidate(); }
        }

        /// <summary>
        /// Gewählter Linienstil
        /// </summary>
        public DashStyle DashStyle
        {
            get { return SelectedItem == null ? DashStyle.Solid : (DashStyle)SelectedItem; }
            set { SelectedItem = value; }
        }

        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            base.OnDrawItem(e);
            // An index of -1 comes when no item is to be drawn, and Items[-1] would throw.
            if (e.Index < 0)
                return;

            e.DrawBackground();
            using (Pen pen = new Pen(colDashPen, fDashPenWidth))
            {
                pen.DashStyle = (DashStyle)Items[e.Index];
                // The sample sits at mid-height, 4 pixels in from each side; bounds with top 10
                // and height 17 give y = 18.
                int y = e.Bounds.Top + e.Bounds.Height / 2;
                e.Graphics.DrawLine(pen, e.Bounds.Left + 4, y, e.Bounds.Right - 4, y);
            }
        }
    }
}
