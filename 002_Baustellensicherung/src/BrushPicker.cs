/*
 * Implements a dialog that lets the user define an area's fill, as either one solid color or a
 * hatch pattern, plus its outline color and width. The hatch style and the three colors are fields
 * seeded in the constructor; the two alpha values and the pen width live only in their sliders,
 * and the properties read and write those controls directly. Clicks on the color swatches open one
 * shared ColorDialog, and clicks on the pattern grid switch between solid and hatch mode. Every
 * change ends in a repaint of pnlPreview, which builds a fresh brush and pen from the current
 * state on each Paint. The properties let a caller preset everything before ShowDialog and collect
 * the result afterwards.
 */
namespace Baustellensicherung
{
    public class BrushPicker : DevComponents.DotNetBar.Metro.MetroForm
    {
        #region bools and variables and properties
        /// <summary>
        /// Set to true in the constructor. While false, the second-color controls remain hidden
        /// whatever the fill mode.
        /// </summary>
        private bool bShowForeCol;

        /// <summary>
        /// Current pattern, initially BackwardDiagonal. The preview uses it only while hatch mode
        /// is on.
        /// </summary>
        private System.Drawing.Drawing2D.HatchStyle hatchStyle;
        /// <summary>
        /// Pattern color, initially white. It only takes effect in hatch mode.
        /// </summary>
        private System.Drawing.Color colFore;
        /// <summary>
        /// Main fill color, initially red. It is the hatch background and the whole fill in solid
        /// mode.
        /// </summary>
        private System.Drawing.Color colBack;
        /// <summary>
        /// Outline color, initially red. No alpha slider is applied to it.
        /// </summary>
        private System.Drawing.Color colPen;

        /// <summary>
        /// True hides the pattern grid and the fore-color controls, forces hatch mode off and sets
        /// the form height to 290. False restores the grid, forces hatch mode on, shows the
        /// fore-color controls and sets the height to 460. This setter ignores ShowForeColor, so
        /// false shows the fore-color controls even if ShowForeColor is false.
        /// </summary>
        public bool UseSolidBrushOnly
        {
            get { return bUseSolidOnly; }
            set
            {
                bUseSolidOnly = value;
                if (bUseSolidOnly)
                {
                    bUseHatch = false;
                    this.flpHatchStyles.Visible = false;
                    this.lblForeColor.Visible = false;
                    this.pnlForeColor.Visible = false;
                    this.sliderAlphaForecolor.Visible = false;
                    this.Size = new System.Drawing.Size(this.Width, 290);
                }
                else
                {
                    bUseHatch = true;
                    this.flpHatchStyles.Visible = true;
                    this.lblForeColor.Visible = bUseHatch;
                    this.pnlForeColor.Visible = bUseHatch;
                    this.sliderAlphaForecolor.Visible = bUseHatch;
                    this.Size = new System.Drawing.Size(this.Width, 460);
                }
            }
        }
        /// <summary>
        /// Backing flag for UseSolidBrushOnly, read nowhere else.
        /// </summary>
        private bool bUseSolidOnly;
        /// <summary>
        /// Only touches visibility while ShowForeColor is true. No repaint is triggered, so the
        /// preview changes on its next paint.
        /// </summary>
        public bool UseHatchBrush
        {
            get { return bUseHatch; }
            set
            {
                bUseHatch = value;
                if (bShowForeCol)
                {
                    lblForeColor.Visible = bUseHatch;
                    pnlForeColor.Visible = bUseHatch;
                    sliderAlphaForecolor.Visible = bUseHatch;
                }
            }
        }
        /// <summary>
        /// Chooses which brush pnlPreview_Paint builds. It is written by the property setters and
        /// by the solid and hatch swatch clicks.
        /// </summary>
        private bool bUseHatch;

        /// <summary>
        /// On true, the fore-color controls follow the current hatch flag rather than simply
        /// appearing.
        /// </summary>
        public bool ShowForeColor
        {
            get { return bShowForeCol; }
            set
            {
                bShowForeCol = value;
                if (bShowForeCol)
                {
                    lblForeColor.Visible = bUseHatch;
                    pnlForeColor.Visible = bUseHatch;
                    sliderAlphaForecolor.Visible = bUseHatch;
                }
                else
                {
                    lblForeColor.Visible = false;
                    pnlForeColor.Visible = false;
                    sliderAlphaForecolor.Visible = false;
                }
            }
        }
        /// <summary>
        /// Plain accessor; setting it does not repaint, so a change made while the form is open
        /// appears only on the next repaint.
        /// </summary>
        public System.Drawing.Drawing2D.HatchStyle HatchBrushStyle
        {
            get { return hatchStyle; }
            set { hatchStyle = value; }
        }
        public System.Drawing.Color BrushForeColor
        {
            get { return colFore; }
            set { colFore = value; }
        }
        public System.Drawing.Color BrushBackColor
        {
            get { return colBack; }
            set { colBack = value; }
        }
        public System.Drawing.Color PenColor
        {
            get { return colPen; }
            set { colPen = value; }
        }
        /// <summary>
        /// The slider stores an int from 1 to 15. The cast truncates toward zero, so a set value of
        /// 3.9 reads back as 3.0.
        /// </summary>
        public float PenWidth
        {
            get { return (float)sliderPenWidth.Value; }
            set { sliderPenWidth.Value = (int)value; }
        }
        /// <summary>
        /// Used as the alpha argument of Color.FromArgb for the back color; the slider's maximum is
        /// 255.
        /// </summary>
        public int AlphaBackColor
        {
            get { return sliderAlphaBackCol.Value; }
            set { sliderAlphaBackCol.Value = value; }
        }
        public int AlphaForeColor
        {
            get { return sliderAlphaForecolor.Value; }
            set { sliderAlphaForecolor.Value = value; }
        }
        #endregion

        /// <summary>
        /// The color and style defaults are assigned first. InitializeComponent must run before
        /// SetupHatchStyles, which adds panels and tooltips to controls created there.
        /// </summary>
        public BrushPicker()
        {
            bShowForeCol = true;
            hatchStyle = System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal;
            colFore = System.Drawing.Color.White;
            colBack = System.Drawing.Color.Red;
            colPen = System.Drawing.Color.Red;
            InitializeComponent();
            this.Icon = Utilities.Utils.StandardFormIcon;
            this.Text = "RENBEDOR-ABS - Füllfarbe und Muster definieren";
            SetupHatchStyles();
        }
        /// <summary>
        /// Adds 53 swatches, one per HatchStyle value from 0 to 52, each a 30x30 panel carrying its
        /// style in Tag. The tooltip text joins the numeric value and the enum name, for example
        /// "0: Horizontal". All swatches share one Paint and one MouseClick handler, which read the
        /// style back from Tag.
        /// </summary>
        private void SetupHatchStyles()
        {
            //setup the hatchstyles flow panel with panels containing pre-defined hatch styles
            for (int i = 0; i < 53; i++)
            {
                System.Drawing.Drawing2D.HatchStyle hs = (System.Drawing.Drawing2D.HatchStyle)i;
                System.Windows.Forms.Panel pnl = new System.Windows.Forms.Panel();
                pnl.Size = new System.Drawing.Size(30, 30);
                pnl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
                pnl.Tag = hs;
                pnl.Cursor = System.Windows.Forms.Cursors.Hand;
                pnl.Paint += pnlHatchStyle_Paint;
                pnl.MouseClick += pnlHatchStyle_MouseClick;
                toolTip.SetToolTip(pnl, ((int)hs) + ": " + hs.ToString());
                //add to flow panel
                flpHatchStyles.Controls.Add(pnl);
            }
        }
        #region event handlers
        /// <summary>
        /// Sender is always one of the swatches from SetupHatchStyles, so its Tag unboxes to a
        /// HatchStyle.
        /// </summary>
        private void pnlHatchStyle_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            bUseHatch = true;
            if (bShowForeCol)
            {
                lblForeColor.Visible = true;
                pnlForeColor.Visible = true;
                sliderAlphaForecolor.Visible = true;
            }
            hatchStyle = (System.Drawing.Drawing2D.HatchStyle)((System.Windows.Forms.Control)sender).Tag;
            pnlPreview.Refresh();
        }
        /// <summary>
        /// Paints over the clip rectangle only, using the stored colors without the alpha sliders.
        /// The brush is disposed after each paint because one is created on every call.
        /// </summary>
        private void pnlHatchStyle_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            System.Drawing.Drawing2D.HatchStyle hs = (System.Drawing.Drawing2D.HatchStyle)((System.Windows.Forms.Control)sender).Tag;
            System.Drawing.Drawing2D.HatchBrush hb = new System.Drawing.Drawing2D.HatchBrush(
                    hs,
                    colFore,
                    colBack
                );
            e.Graphics.FillRectangle(hb, e.ClipRectangle);
            hb.Dispose();
        }
        private void pnlBackground_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            e.Graphics.Clear(colBack);
        }
        private void pnlForeColor_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            e.Graphics.Clear(colFore);
        }
        private void pnlPenColor_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            e.Graphics.Clear(colPen);
        }
        /// <summary>
        /// The shared ColorDialog starts from whatever color it last returned. Only OK applies the
        /// color. The swatch, preview and pattern grid are then repainted, and the grid's Refresh
        /// also repaints its child swatches.
        /// </summary>
        private void pnlBackground_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            var result = colorDialog.ShowDialog(this);
            if (result == System.Windows.Forms.DialogResult.OK)
            {
                colBack = colorDialog.Color;
                pnlBackColor.Refresh();
                pnlPreview.Refresh();
                flpHatchStyles.Refresh();
            }
        }
        /// <summary>
        /// Same flow as the back-color click, but it updates colFore, which the pattern swatches
        /// also use.
        /// </summary>
        private void pnlForeColor_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            var result = colorDialog.ShowDialog(this);
            if (result == System.Windows.Forms.DialogResult.OK)
            {
                colFore = colorDialog.Color;
                pnlForeColor.Refresh();
                pnlPreview.Refresh();
                flpHatchStyles.Refresh();
            }
        }
        /// <summary>
        /// The pattern grid is not refreshed here, since the swatches do not use the pen color.
        /// </summary>
        private void pnlPenColor_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            var result = colorDialog.ShowDialog(this);
            if (result == System.Windows.Forms.DialogResult.OK)
            {
                colPen = colorDialog.Color;
                pnlPenColor.Refresh();
                pnlPreview.Refresh();
            }
        }
        /// <summary>
        /// The polygon coordinates are fixed client pixels of the preview panel. In hatch mode the
        /// fill combines colFore and colBack with their slider alphas. Otherwise a solid brush uses
        /// only colBack and the back alpha; for example, alpha 128 on red gives a half-transparent
        /// red fill. The outline is drawn after the fill so it is never covered.
        /// </summary>
        private void pnlPreview_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            System.Drawing.Point[] pts = new System.Drawing.Point[]
            {
                new System.Drawing.Point(122,94),
                new System.Drawing.Point(292,113),
                new System.Drawing.Point(302,77),
                new System.Drawing.Point(132,56)
            };

            if (bUseHatch)
            {
                System.Drawing.Drawing2D.HatchBrush hb = new System.Drawing.Drawing2D.HatchBrush(
                        hatchStyle,
                        System.Drawing.Color.FromArgb(sliderAlphaForecolor.Value, colFore),
                        System.Drawing.Color.FromArgb(sliderAlphaBackCol.Value, colBack)
                    );
                e.Graphics.FillPolygon(hb, pts);
                hb.Dispose();
            }
            else
            {
                System.Drawing.SolidBrush sb = new System.Drawing.SolidBrush(
                        System.Drawing.Color.FromArgb(sliderAlphaBackCol.Value, colBack)
                    );
                e.Graphics.FillPolygon(sb, pts);
                sb.Dispose();
            }

            System.Drawing.Pen p = new System.Drawing.Pen(colPen, (float)sliderPenWidth.Value);
            e.Graphics.DrawPolygon(p, pts);
            p.Dispose();
        }
        /// <summary>
        /// Leaves hatchStyle untouched, so clicking a pattern later restores hatch mode with
        /// whichever style is clicked.
        /// </summary>
        private void pnlSolid_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            bUseHatch = false;

            lblForeColor.Visible = false;
            pnlForeColor.Visible = false;
            sliderAlphaForecolor.Visible = false;
            pnlPreview.Refresh();
        }
        /// <summary>
        /// Uses colBack because solid fill draws with that color alone.
        /// </summary>
        private void pnlSolid_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            e.Graphics.Clear(colBack);
        }
        /// <summary>
        /// Repainting the preview is what makes the new back alpha visible.
        /// </summary>
        private void sliderTransparenzMain_ValueChanged(object sender, System.EventArgs e)
        {
            pnlBackColor.Refresh();
            pnlPreview.Refresh();
        }
        /// <summary>
        /// Fires for the fore-color alpha, which only affects the preview while hatch mode is on.
        /// </summary>
        private void sliderTransparenzForecolor_ValueChanged(object sender, System.EventArgs e)
        {
            pnlForeColor.Refresh();
            pnlPreview.Refresh();
        }
        /// <summary>
        /// Repaints so the outline is redrawn at the new width.
        /// </summary>
        private void sliderUmrissDicke_ValueChanged(object sender, System.EventArgs e)
        {
            pnlPreview.Refresh();
        }
        #endregion

        #region Vom Windows Form-Designer generierter Code

        /// <summary>
        /// Die Komponente überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            // components holds the toolTip, so disposing it here also releases the tooltip.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Code kann nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.colorDialog = new System.Windows.Forms.ColorDialog();
            this.pnlBackColor = new System.Windows.Forms.Panel();
            this.pnlForeColor = new System.Windows.Forms.Panel();
            this.flpHatchStyles = new System.Windows.Forms.FlowLayoutPanel();
            this.pnlSolid = new System.Windows.Forms.Panel();
            this.toolTip = new System.Windows.Forms.ToolTip(this.components);
            this.labelX1 = new DevComponents.DotNetBar.LabelX();
            this.labelX2 = new DevComponents.DotNetBar.LabelX();
            this.lblForeColor = new DevComponents.DotNetBar.LabelX();
            this.labelX3 = new DevComponents.DotNetBar.LabelX();
            this.btnOK = new DevComponents.DotNetBar.ButtonX();
            this.btnCancel = new DevComponents.DotNetBar.ButtonX();
            this.sliderAlphaBackCol = new DevComponents.DotNetBar.Controls.Slider();
            this.sliderAlphaForecolor = new DevComponents.DotNetBar.Controls.Slider();
            this.pnlPenColor = new System.Windows.Forms.Panel();
            this.labelX4 = new DevComponents.DotNetBar.LabelX();
            this.sliderPenWidth = new DevComponents.DotNetBar.Controls.Slider();
            this.pnlPreview = new Baustellensicherung.Controls.DoubleBufferPanel();
            this.flpHatchStyles.SuspendLayout();
            this.SuspendLayout();
            // 
            // colorDialog
            // 
            this.colorDialog.AnyColor = true;
            // 
            // pnlBackColor
            // 
            this.pnlBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlBackColor.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pnlBackColor.Location = new System.Drawing.Point(70, 175);
            this.pnlBackColor.Name = "pnlBackColor";
            this.pnlBackColor.Size = new System.Drawing.Size(30, 30);
            this.pnlBackColor.TabIndex = 0;
            this.pnlBackColor.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlBackground_Paint);
            this.pnlBackColor.MouseClick += new System.Windows.Forms.MouseEventHandler(this.pnlBackground_MouseClick);
            // 
            // pnlForeColor
            // 
            this.pnlForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlForeColor.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pnlForeColor.Location = new System.Drawing.Point(70, 215);
            this.pnlForeColor.Name = "pnlForeColor";
            this.pnlForeColor.Size = new System.Drawing.Size(30, 30);
            this.pnlForeColor.TabIndex = 0;
            this.pnlForeColor.Visible = false;
            this.pnlForeColor.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlForeColor_Paint);
            this.pnlForeColor.MouseClick += new System.Windows.Forms.MouseEventHandler(this.pnlForeColor_MouseClick);
            // 
            // flpHatchStyles
            // 
            this.flpHatchStyles.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.flpHatchStyles.BackColor = System.Drawing.Color.White;
            this.flpHatchStyles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.flpHatchStyles.Controls.Add(this.pnlSolid);
            this.flpHatchStyles.ForeColor = System.Drawing.Color.Black;
            this.flpHatchStyles.Location = new System.Drawing.Point(12, 276);
            this.flpHatchStyles.Name = "flpHatchStyles";
            this.flpHatchStyles.Size = new System.Drawing.Size(656, 111);
            this.flpHatchStyles.TabIndex = 25;
            // 
            // pnlSolid
            // 
            this.pnlSolid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlSolid.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pnlSolid.Location = new System.Drawing.Point(3, 3);
            this.pnlSolid.Name = "pnlSolid";
            this.pnlSolid.Size = new System.Drawing.Size(30, 30);
            this.pnlSolid.TabIndex = 0;
            this.pnlSolid.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlSolid_Paint);
            this.pnlSolid.MouseClick += new System.Windows.Forms.MouseEventHandler(this.pnlSolid_MouseClick);
            // 
            // labelX1
            // 
            this.labelX1.AutoSize = true;
            this.labelX1.BackColor = System.Drawing.Color.White;
            this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelX1.ForeColor = System.Drawing.Color.Black;
            this.labelX1.Location = new System.Drawing.Point(12, 8);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new System.Drawing.Size(52, 15);
            this.labelX1.TabIndex = 26;
            this.labelX1.Text = "Vorschau:";
            // 
            // labelX2
            // 
            this.labelX2.AutoSize = true;
            this.labelX2.BackColor = System.Drawing.Color.White;
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelX2.ForeColor = System.Drawing.Color.Black;
            this.labelX2.Location = new System.Drawing.Point(12, 183);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(34, 15);
            this.labelX2.TabIndex = 26;
            this.labelX2.Text = "Farbe:";
            // 
            // lblForeColor
            // 
            this.lblForeColor.AutoSize = true;
            this.lblForeColor.BackColor = System.Drawing.Color.White;
            this.lblForeColor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.lblForeColor.ForeColor = System.Drawing.Color.Black;
            this.lblForeColor.Location = new System.Drawing.Point(12, 223);
            this.lblForeColor.Name = "lblForeColor";
            this.lblForeColor.Size = new System.Drawing.Size(43, 15);
            this.lblForeColor.TabIndex = 26;
            this.lblForeColor.Text = "Farbe 2:";
            this.lblForeColor.Visible = false;
            // 
            // labelX3
            // 
            this.labelX3.AutoSize = true;
            this.labelX3.BackColor = System.Drawing.Color.White;
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelX3.ForeColor = System.Drawing.Color.Black;
            this.labelX3.Location = new System.Drawing.Point(12, 255);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(95, 15);
            this.labelX3.TabIndex = 26;
            this.labelX3.Text = "Muster auswählen:";
            // 
            // btnOK
            // 
            this.btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground;
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.FocusCuesEnabled = false;
            this.btnOK.Location = new System.Drawing.Point(250, 393);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnOK.TabIndex = 27;
            this.btnOK.Text = "OK";
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground;
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.FocusCuesEnabled = false;
            this.btnCancel.Location = new System.Drawing.Point(356, 393);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.btnCancel.TabIndex = 27;
            this.btnCancel.Text = "Abbrechen";
            // 
            // sliderAlphaBackCol
            // 
            this.sliderAlphaBackCol.BackColor = System.Drawing.Color.White;
            this.sliderAlphaBackCol.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.sliderAlphaBackCol.FocusCuesEnabled = false;
            this.sliderAlphaBackCol.ForeColor = System.Drawing.Color.Black;
            this.sliderAlphaBackCol.LabelWidth = 70;
            this.sliderAlphaBackCol.Location = new System.Drawing.Point(106, 179);
            this.sliderAlphaBackCol.Maximum = 255;
            this.sliderAlphaBackCol.Name = "sliderAlphaBackCol";
            this.sliderAlphaBackCol.Size = new System.Drawing.Size(206, 23);
            this.sliderAlphaBackCol.Step = 5;
            this.sliderAlphaBackCol.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.sliderAlphaBackCol.TabIndex = 28;
            this.sliderAlphaBackCol.Text = "Transparenz:";
            this.sliderAlphaBackCol.Value = 255;
            this.sliderAlphaBackCol.ValueChanged += new System.EventHandler(this.sliderTransparenzMain_ValueChanged);
            // 
            // sliderAlphaForecolor
            // 
            this.sliderAlphaForecolor.BackColor = System.Drawing.Color.White;
            this.sliderAlphaForecolor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.sliderAlphaForecolor.FocusCuesEnabled = false;
            this.sliderAlphaForecolor.ForeColor = System.Drawing.Color.Black;
            this.sliderAlphaForecolor.LabelWidth = 70;
            this.sliderAlphaForecolor.Location = new System.Drawing.Point(106, 219);
            this.sliderAlphaForecolor.Maximum = 255;
            this.sliderAlphaForecolor.Name = "sliderAlphaForecolor";
            this.sliderAlphaForecolor.Size = new System.Drawing.Size(206, 23);
            this.sliderAlphaForecolor.Step = 5;
            this.sliderAlphaForecolor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.sliderAlphaForecolor.TabIndex = 28;
            this.sliderAlphaForecolor.Text = "Transparenz:";
            this.sliderAlphaForecolor.Value = 255;
            this.sliderAlphaForecolor.Visible = false;
            this.sliderAlphaForecolor.ValueChanged += new System.EventHandler(this.sliderTransparenzForecolor_ValueChanged);
            // 
            // pnlPenColor
            // 
            this.pnlPenColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlPenColor.Cursor = System.Windows.Forms.Cursors.Hand;
            this.pnlPenColor.Location = new System.Drawing.Point(419, 175);
            this.pnlPenColor.Name = "pnlPenColor";
            this.pnlPenColor.Size = new System.Drawing.Size(30, 30);
            this.pnlPenColor.TabIndex = 0;
            this.pnlPenColor.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlPenColor_Paint);
            this.pnlPenColor.MouseClick += new System.Windows.Forms.MouseEventHandler(this.pnlPenColor_MouseClick);
            // 
            // labelX4
            // 
            this.labelX4.AutoSize = true;
            this.labelX4.BackColor = System.Drawing.Color.White;
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.labelX4.ForeColor = System.Drawing.Color.Black;
            this.labelX4.Location = new System.Drawing.Point(339, 183);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(71, 15);
            this.labelX4.TabIndex = 26;
            this.labelX4.Text = "Umriss Farbe:";
            // 
            // sliderPenWidth
            // 
            this.sliderPenWidth.BackColor = System.Drawing.Color.White;
            this.sliderPenWidth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
            this.sliderPenWidth.FocusCuesEnabled = false;
            this.sliderPenWidth.ForeColor = System.Drawing.Color.Black;
            this.sliderPenWidth.LabelWidth = 75;
            this.sliderPenWidth.Location = new System.Drawing.Point(455, 179);
            this.sliderPenWidth.Maximum = 15;
            this.sliderPenWidth.Minimum = 1;
            this.sliderPenWidth.Name = "sliderPenWidth";
            this.sliderPenWidth.Size = new System.Drawing.Size(213, 23);
            this.sliderPenWidth.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.sliderPenWidth.TabIndex = 28;
            this.sliderPenWidth.Text = "Umriss Breite:";
            this.sliderPenWidth.Value = 1;
            this.sliderPenWidth.ValueChanged += new System.EventHandler(this.sliderUmrissDicke_ValueChanged);
            // 
            // pnlPreview
            // 
            this.pnlPreview.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlPreview.BackgroundImage = global::Baustellensicherung.Properties.Resources.Baufeldpreview;
            this.pnlPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pnlPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlPreview.Location = new System.Drawing.Point(70, 8);
            this.pnlPreview.Margin = new System.Windows.Forms.Padding(3, 3, 10, 3);
            this.pnlPreview.Name = "pnlPreview";
            this.pnlPreview.Size = new System.Drawing.Size(598, 161);
            this.pnlPreview.TabIndex = 0;
            this.pnlPreview.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlPreview_Paint);
            // 
            // BrushPicker
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(680, 428);
            this.Controls.Add(this.sliderPenWidth);
            this.Controls.Add(this.sliderAlphaForecolor);
            this.Controls.Add(this.sliderAlphaBackCol);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.lblForeColor);
            this.Controls.Add(this.labelX3);
            this.Controls.Add(this.labelX4);
            this.Controls.Add(this.labelX2);
            this.Controls.Add(this.labelX1);
            this.Controls.Add(this.flpHatchStyles);
            this.Controls.Add(this.pnlPenColor);
            this.Controls.Add(this.pnlForeColor);
            this.Controls.Add(this.pnlBackColor);
            this.Controls.Add(this.pnlPreview);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "BrushPicker";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.flpHatchStyles.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.ColorDialog colorDialog;
        private System.Windows.Forms.Panel pnlBackColor;
        private System.Windows.Forms.Panel pnlForeColor;
        /// <summary>
        /// Preview surface whose Paint handler draws the fill and outline polygon.
        /// </summary>
        private Controls.DoubleBufferPanel pnlPreview;
        private System.Windows.Forms.FlowLayoutPanel flpHatchStyles;
        private System.Windows.Forms.Panel pnlSolid;
        private System.Windows.Forms.ToolTip toolTip;
        private DevComponents.DotNetBar.LabelX labelX1;
        private DevComponents.DotNetBar.LabelX labelX2;
        /// <summary>
        /// lblForeColor, pnlForeColor and sliderAlphaForecolor are always shown or hidden together.
        /// </summary>
        private DevComponents.DotNetBar.LabelX lblForeColor;
        private DevComponents.DotNetBar.LabelX labelX3;
        private DevComponents.DotNetBar.ButtonX btnOK;
        private DevComponents.DotNetBar.ButtonX btnCancel;
        private DevComponents.DotNetBar.Controls.Slider sliderAlphaBackCol;
        private DevComponents.DotNetBar.Controls.Slider sliderAlphaForecolor;
        private System.Windows.Forms.Panel pnlPenColor;
        private DevComponents.DotNetBar.LabelX labelX4;
        private DevComponents.DotNetBar.Controls.Slider sliderPenWidth;
    }
}
