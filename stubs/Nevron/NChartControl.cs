// Stand-in for Nevron Chart for .NET's WinForms chart control (Nevron.Chart.WinForm.NChartControl and its
// NState). The chart engine is a renderer and is not rebuilt: the control paints its own area (its back
// colour and its Text as a title), and its state is those properties. Serializer, ImageExporter and Controller
// do the work TalviNo asks of them; ShowEditor opens a plain property editor window on the control.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Nevron.Chart.Windows;
using Nevron.GraphicsCore;
using Nevron.Serialization;

namespace Nevron.Chart.WinForm
{
    public class NChartControl : Control
    {
        public NChartControl()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            Controller = new NController();
            Serializer = new NSerializer(this);
            ImageExporter = new NImageExporter(this);
        }

        public NController Controller { get; private set; }
        public NSerializer Serializer { get; private set; }
        public NImageExporter ImageExporter { get; private set; }

        /// <summary>The chart's state: what it paints. Setting null keeps the current state.</summary>
        public NState State
        {
            get { return new NState { Text = Text, BackColor = BackColor.ToArgb(), ForeColor = ForeColor.ToArgb() }; }
            set
            {
                if (value == null)
                    return;
                Text = value.Text;
                BackColor = Color.FromArgb(value.BackColor);
                ForeColor = Color.FromArgb(value.ForeColor);
                Invalidate();
            }
        }

        /// <summary>Opens a plain editor window on the chart; closing it repaints the chart.</summary>
        public void ShowEditor()
        {
            using (Form editor = new Form())
            using (PropertyGrid grid = new PropertyGrid())
            {
                editor.Text = "Chart Editor";
                editor.Size = new Size(400, 600);
                editor.StartPosition = FormStartPosition.CenterParent;
                grid.Dock = DockStyle.Fill;
                grid.SelectedObject = this;
                editor.Controls.Add(grid);
                editor.ShowDialog(this);
            }
            Refresh();
        }

        internal void PaintChart(Graphics g, Rectangle bounds)
        {
            g.Clear(BackColor);
            using (Brush brush = new SolidBrush(ForeColor))
            using (StringFormat sf = new StringFormat { Alignment = StringAlignment.Center })
                g.DrawString(Text, Font, brush, bounds, sf);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            PaintChart(e.Graphics, ClientRectangle);
            base.OnPaint(e);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            Invalidate();
            base.OnTextChanged(e);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Controller.OnMouseDown(e);
            base.OnMouseDown(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            Controller.OnMouseUp(e);
            base.OnMouseUp(e);
        }
    }

    /// <summary>What a chart paints, saved and loaded by NSerializer (binary or XML).</summary>
    [Serializable]
    public class NState
    {
        public string Text = "";
        public int BackColor;
        public int ForeColor;

        public NState()
        {
        }

        /// <summary>Reads a state saved as XML, as a control's resources hold it.</summary>
        public NState(Stream stream)
        {
            NState state = NSerializer.ReadXml(stream);
            Text = state.Text;
            BackColor = state.BackColor;
            ForeColor = state.ForeColor;
        }
    }
}
