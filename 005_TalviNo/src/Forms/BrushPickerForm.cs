/*
 * Lets the user choose a polygon fill, either solid or one of the GDI+ hatch patterns, with colors
 * and alpha values, plus an outline pen color, width and dash style, and shows the result on a
 * preview panel. The choices live in private fields (mode flag, hatch style, colors) and in the
 * slider and dash combo values, and every change ends in a Refresh so the paint handlers redraw
 * from that state. The PolygonSettings constructor loads these values, and btnOK_Click writes them
 * back into the same object, or into a new one if none was given. The property setters touch
 * controls, so they only work after InitializeComponent has run.
 */
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar.Metro;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using TalviNo.Misc;

namespace TalviNo.Forms
{
    public class BrushPickerForm : DevComponents.DotNetBar.Metro.MetroForm
    {
        // Kontrolle der Anzeige
        private bool bUseSolidOnly = false;
        /// <summary>
        /// Chooses hatch or solid fill for both the preview painting and the values written back on
        /// OK.
        /// </summary>
        private bool bUseHatch = false;
        private bool bShowOutlinePanel = false;
        /// <summary>
        /// When false, the second-color label, swatch and alpha slider stay hidden whatever the
        /// fill mode is.
        /// </summary>
        private bool bShowForeCol = true;

        /// <summary>
        /// Defaults are used until a caller or the color dialog replaces them; the fore color stays
        /// White in solid mode because only hatch settings load it.
        /// </summary>
        private HatchStyle hatchStyle = HatchStyle.BackwardDiagonal;
        private Color colFore = Color.White;
        private Color colBack = Color.Red;
        private Color colPen = Color.Red;

        #region Properties
        /// <summary>
        /// Referenz auf das Übergabeobjekt
        /// </summary>
        public TalviNo.Misc.PolygonSettings PolygonSettings { get; set; }

        /// <summary>
        /// Zeige nur die Solid-Brush Einstellungen an 
        /// </summary>
        public bool UseSolidBrushOnly
        {
            get
            {
                return bUseSolidOnly;
            }

            set
            {
                bUseSolidOnly = value;
                // True hides the hatch grid and all second-color controls and shrinks the form to
                // height 290. False switches to hatch mode and shows the second-color controls
                // without checking ShowForeColor, at height 460.
                if (bUseSolidOnly)
                {
                    bUseHatch = false;
                    flpHatchStyles.Visible = false;
                    this.lblForeColor.Visible = false;
                    pnlForeColor.Visible = false;
                    this.sliderAlphaForecolor.Visible = false;
                    this.Size = new Size(this.Width, 290);
                }
                else
                {
                    bUseHatch = true;
                    this.flpHatchStyles.Visible = true;
                    this.lblForeColor.Visible = this.bUseHatch;
                    this.pnlForeColor.Visible = this.bUseHatch;
                    this.sliderAlphaForecolor.Visible = this.bUseHatch;
                    this.Size = new Size(this.Width, 460);
                }
            }
        }

        /// <summary>
        /// Zeige die Hatch-Brush Einstellungen an
        /// </summary>
        public bool UseHatchBrush
        {
            get
            {
                return bUseHatch;
            }

            set
            {
               bUseHatch = value;
                // The second-color controls follow the fill mode only while ShowForeColor allows
                // them; otherwise they are left as they are.
                if (bShowForeCol)
                {
                    this.lblForeColor.Visible = this.bUseHatch;
                    this.pnlForeColor.Visible = this.bUseHatch;
                    this.sliderAlphaForecolor.Visible = this.bUseHatch;
                }
            }
        }

        public bool ShowForeColor
        {
            get
            {
                return this.bShowForeCol;
            }
            set
            {
                bShowForeCol = value;
                // Turning this back on re-applies visibility from the current fill mode, so the
                // controls only reappear in hatch mode.
                if (bShowForeCol)
                {
                    this.lblForeColor.Visible = this.bUseHatch;
                    this.pnlForeColor.Visible = this.bUseHatch;
                    this.sliderAlphaForecolor.Visible = this.bUseHatch;
                }
                else
                {
                    this.lblForeColor.Visible = false;
                    this.pnlForeColor.Visible = false;
                    this.sliderAlphaForecolor.Visible = false;
                }
            }
        }

        /// <summary>
        /// Hatchstyle
        /// </summary>
        public HatchStyle HatchBrushStyle
        {
            get
            {
                return this.hatchStyle;
            }
            set
            {
                // No repaint is triggered here; the new style shows on the next preview paint.
                this.hatchStyle = value;
            }
        }

        /// <summary>
        /// Vordergrundfarbe
        /// </summary>
        public Color BrushForeColor
        {
            get
            {
                return this.colFore;
            }
            set
            {
                this.colFore = value;
            }
        }

        /// <summary>
        /// Hintergrundfarbe
        /// </summary>
        public Color BrushBackColor
        {
            get
            {
                return this.colBack;
            }
            set
            {
                this.colBack = value;
            }
        }

        /// <summary>
        /// Umrandungsfarbe
        /// </summary>
        public Color PenColor
        {
            get
            {
                return this.colPen;
            }
            set
            {
                this.colPen = value;
                // Keeps the line samples in the dash combo drawn in the outline color.
                this.dashStyleComboBox.DashPenColor = this.colPen;
            }
        }

        /// <summary>
        /// Umrandungsbreite
        /// </summary>
        public int PenWidth
        {
            get
            {
                // The width comes straight from the slider, which the designer limits to 1 through
                // 20.
                return this.sliderPenWidth.Value;
            }
            set
            {
                this.sliderPenWidth.Value = value;
            }
        }

        /// <summary>
        /// Umrandungsstil
        /// </summary>
        public DashStyle PenDashStyle
        {
            get
            {
                return this.dashStyleComboBox.DashStyle;
            }
            set
            {
                this.dashStyleComboBox.DashStyle = value;
            }
        }

        /// <summary>
        /// Transparenzwert Hintergrundfarbe
        /// </summary>
        public int AlphaBackColor
        {
            get
            {
                // The slider value, up to 255, is used directly as the ARGB alpha of the back
                // color when the preview is painted.
                return this.sliderAlphaBackCol.Value;
            }
            set
            {
                this.sliderAlphaBackCol.Value = value;
            }
        }

        /// <summary>
        /// Transparenzwert Vordergrundfarbe
        /// </summary>
        public int AlphaForeColor
        {
            get
            {
                return this.sliderAlphaForecolor.Value;
            }
            set
            {
                this.sliderAlphaForecolor.Value = value;
            }
        }

        /// <summary>
        /// Umrandungsfarbe verwenden
        /// </summary>
        public bool ShowOutlinePanel
        {
            get
            {
                return this.bShowOutlinePanel;
            }
            set
            {
                // Only the panel's visibility changes; the pen values are still written back on
                // OK.
                this.pnlOutline.Visible = value;
                this.bShowOutlinePanel = value;
            }
        }

        /// <summary>
        /// Hintergrundbild für das Vorschaufenster. Wird genutzt um zu sehen, ob Transparenz korrekt funktioniert
        /// </summary>
        public Image PreviewBackgroundImage
        {
            get
            {
                // Transparent parts of the fill let this image show through in the preview.
                return this.pnlPreview.BackgroundImage;
            }
            set
            {
                this.pnlPreview.BackgroundImage = value;
            }
        }
        #endregion

        #region Class Functions

        public BrushPickerForm()
        {
            InitializeComponent();
            // Must follow InitializeComponent, because it adds to flpHatchStyles and registers
            // tooltips on the designer-created toolTip.
            SetupHatchStyles();
        }

        public BrushPickerForm(TalviNo.Misc.PolygonSettings polySet)
        {
            InitializeComponent();
            SetupHatchStyles();

            // polySet must not be null, since its first member access would throw. In solid mode
            // only the back color and alpha are loaded, so the second color and its slider keep
            // their defaults.
            if (polySet.UseHatchBrush)
            {
                UseHatchBrush = true;
                this.BrushBackColor = polySet.BackColor;
                this.AlphaBackColor = polySet.BackColorAlpha;
                this.BrushForeColor = polySet.ForeColor;
                this.AlphaForeColor = polySet.ForeColorAlpha;
                this.HatchBrushStyle = polySet.Hatchstyle;
            }
            else
            {
                UseHatchBrush = false;
                this.BrushBackColor = polySet.BackColor;
                this.AlphaBackColor = polySet.BackColorAlpha;
            }

            PenColor = polySet.PenColor;
            // The slider holds whole widths, so the cast drops any fraction.
            PenWidth = (int)polySet.PenWidth;
            PenDashStyle = polySet.PenDashStyle;

            // Keeps the caller's object so that OK writes the edited values back into it.
            PolygonSettings = polySet;
        }

        // Erstelle Panels für die einzelnen Hatch-Styles
        private void SetupHatchStyles()
        {
            // Makes one 30x30 swatch for each HatchStyle value from 0 to 52. Each swatch's Tag
            // holds its style, so the shared paint and click handlers know which pattern it stands
            // for. The swatches come after pnlSolid, which the designer already put first in the
            // grid.
            for (int i = 0; i < 53; i++)
            {
                HatchStyle hatch = (HatchStyle)i;
                Panel pnl = new Panel();
                pnl.Size = new Size(30, 30);
                pnl.BorderStyle = BorderStyle.FixedSingle;
                pnl.Tag = hatch;
                pnl.Cursor = Cursors.Hand;
                pnl.Paint += pnlHatchStyle_Paint;
                pnl.MouseClick += pnlHatchStyle_MouseClick;

                // The tooltip shows the numeric value and the enum name, e.g. "0: Horizontal".
                toolTip.SetToolTip(pnl, (int)hatch + ": " + hatch.ToString() ); 

                this.flpHatchStyles.Controls.Add(pnl);
            }
        }
        #endregion

        #region Control Events

        private void pnlHatchStyle_MouseClick(object sender, MouseEventArgs e)
        {
            // Picking any pattern switches to hatch mode; the second-color controls appear only if
            // ShowForeColor permits.
            bUseHatch = true;
            if (bShowForeCol)
            {
                this.lblForeColor.Visible = true;
                this.pnlForeColor.Visible = true;
                this.sliderAlphaForecolor.Visible = true;
            }

            // The style is read back from the Tag set in SetupHatchStyles.
            hatchStyle = (HatchStyle)((Panel)sender).Tag;
            pnlPreview.Refresh();
        }

        private void pnlHatchStyle_Paint(object sender, PaintEventArgs e)
        {
            // Swatches use the plain colors without the alpha sliders, so they always show the
            // pattern opaque; only the invalidated clip area is filled.
            HatchBrush br = new HatchBrush((HatchStyle)((Panel)sender).Tag, colFore, colBack);
            e.Graphics.FillRectangle(br, e.ClipRectangle);
            br.Dispose();
        }

        private void pnlBackground_Paint(object sender, PaintEventArgs e)
        {
            // Shows the back color without its slider alpha.
            e.Graphics.Clear(colBack);
        }

        private void pnlForeColor_Paint(object sender, PaintEventArgs e)
        {
            e.Graphics.Clear(colFore);
        }

        private void pnlPenColor_Paint(object sender, PaintEventArgs e)
        {
            e.Graphics.Clear(colPen);
        }

        private void pnlBackground_MouseClick(object sender, MouseEventArgs e)
        {
            // One ColorDialog serves all three color swatches; Cancel leaves the color unchanged.
            // The hatch grid is repainted too, because its swatches are drawn with the fore and
            // back colors.
            if (colorDialog.ShowDialog(this) == DialogResult.OK)
            {
                colBack = colorDialog.Color;
                pnlBackColor.Refresh();
                pnlPreview.Refresh();
                flpHatchStyles.Refresh();
            }
        }

        private void pnlForeColor_MouseClick(object sender, MouseEventArgs e)
        {
            if (colorDialog.ShowDialog(this) == DialogResult.OK)
            {
                colFore = colorDialog.Color;
                pnlForeColor.Refresh();
                pnlPreview.Refresh();
                flpHatchStyles.Refresh();
            }
        }

        private void pnlPenColor_MouseClick(object sender, MouseEventArgs e)
        {
            if (colorDialog.ShowDialog(this) == DialogResult.OK)
            {
                colPen = colorDialog.Color;
                // The dash combo samples must follow the new pen color as well.
                this.dashStyleComboBox.DashPenColor = this.colPen;
                pnlPenColor.Refresh();
                pnlPreview.Refresh();
            }

        }

        private void pnlPreview_Paint(object sender, PaintEventArgs e)
        {
            // The sample rectangle is inset 50 px left and right and 25 px top and bottom. At the
            // designer size 598x161 it becomes 498x111 at (50,25), which leaves room for a thick
            // outline and the background image around it.
            int iYOffset = 25;
            int iXOffset = 50;

            Rectangle rectTarget = new Rectangle(iXOffset, iYOffset, pnlPreview.Width - 2 * iXOffset, pnlPreview.Height - 2 * iYOffset);

            if (bUseHatch)
            {
                // Alpha is applied only here, e.g. slider 128 with Red gives half-transparent red
                // over PreviewBackgroundImage.
                using (HatchBrush tbr =
                    new HatchBrush(
                        this.hatchStyle,
                        Color.FromArgb(this.sliderAlphaForecolor.Value, colFore),
                        Color.FromArgb(this.sliderAlphaBackCol.Value, colBack)
                    )
                )
                {
                    e.Graphics.FillRectangle(tbr, rectTarget);
                }
            }
            else
            {
                using (SolidBrush tbr =
                    new SolidBrush(
                        Color.FromArgb(this.sliderAlphaBackCol.Value, colBack)
                    )
                    )
                {
                    e.Graphics.FillRectangle(tbr, rectTarget);
                }
            }


            // The outline is drawn after the fill so that it lies on top, using the slider width
            // and the combo's dash style.
            using (Pen oPen = new Pen(colPen, this.sliderPenWidth.Value))
            {
                oPen.DashStyle = this.dashStyleComboBox.DashStyle;
                e.Graphics.DrawRectangle(oPen, rectTarget);
            }

        }

        private void pnlSolid_MouseClick(object sender, MouseEventArgs e)
        {
            // The solid swatch leaves hatch mode and hides the second-color controls regardless of
            // ShowForeColor.
            bUseHatch = false;
            this.lblForeColor.Visible = false;
            this.pnlForeColor.Visible = false;
            this.sliderAlphaForecolor.Visible = false;
            pnlPreview.Refresh();
        }

        private void pnlSolid_Paint(object sender, PaintEventArgs e)
        {
            // The solid swatch shows the plain back color.
            e.Graphics.Clear(colBack);
        }


        private void sliderTransparenzMain_ValueChanged(object sender, EventArgs e)
        {
            // Alpha is read from the sliders at paint time, so a repaint is all a slider change
            // needs.
            pnlBackColor.Refresh();
            pnlPreview.Refresh();
        }

        private void sliderTransparenzForecolor_ValueChanged(object sender, EventArgs e)
        {
            pnlForeColor.Refresh();
            pnlPreview.Refresh();
        }

        private void sliderPenWidth_ValueChanged(object sender, EventArgs e)
        {
            // Keeps the combo's line samples as thick as the chosen outline.
            this.dashStyleComboBox.DashPenWidth = this.sliderPenWidth.Value;
            pnlPreview.Refresh();
        }

        private void dashStyleComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            pnlPreview.Refresh();
        }


        private void btnOK_Click(object sender, EventArgs e)
        {
            // Setting DialogResult closes the modal dialog once this handler returns, so the
            // settings below are written before the caller resumes.
            this.DialogResult = DialogResult.OK;

            // create object if it doesn't exist
            if (this.PolygonSettings == null) this.PolygonSettings = new Misc.PolygonSettings();

            // The pen values are written in both fill modes.
            this.PolygonSettings.PenColor = this.PenColor;
            this.PolygonSettings.PenWidth = this.PenWidth;
            this.PolygonSettings.PenDashStyle = this.PenDashStyle;

            // In solid mode the object's hatch style and foreground values keep whatever they held
            // before.
            if (UseHatchBrush)
            {
                this.PolygonSettings.UseHatchBrush = true;
                this.PolygonSettings.Hatchstyle = this.HatchBrushStyle;
                this.PolygonSettings.ForeColorAlpha = this.AlphaForeColor;
                this.PolygonSettings.ForeColor = this.BrushForeColor;
                this.PolygonSettings.BackColorAlpha = this.AlphaBackColor;
                this.PolygonSettings.BackColor = this.BrushBackColor;
            }
            else
            {
                this.PolygonSettings.UseHatchBrush = false;
                this.PolygonSettings.BackColorAlpha = this.AlphaBackColor;
                this.PolygonSettings.BackColor = this.BrushBackColor;
            }
        }

        private void BrushPickerForm_Shown(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Replaces the designer's Control-colored grid background with white once the form loads.
        /// </summary>
        private void BrushPickerForm_Load(object sender, EventArgs e)
        {
            // div. Styles erzwingen
            this.flpHatchStyles.BackColor = Color.White;
        }


        #endregion

        #region Designer - Generated code
        // Dispose from Designer
        protected override void Dispose(bool disposing)
        {
            // The container owns the toolTip; the runtime-created hatch panels are child controls
            // and are disposed through base.Dispose with the control tree.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The second-color label, swatch and slider start hidden, the alpha
        /// sliders run up to 255 in steps of 5 starting at 255, and the pen width slider runs from
        /// 1 to 20. AcceptButton and CancelButton map Enter and Esc to OK and Abbrechen.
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
            this.labelX5 = new DevComponents.DotNetBar.LabelX();
            this.pnlOutline = new DevComponents.DotNetBar.PanelEx();
            this.dashStyleComboBox = new TalviNo.Forms.DashStyleComboBox();
            this.pnlPreview = new TalviNo.PanelFlickerFree();
            this.flpHatchStyles.SuspendLayout();
            this.pnlOutline.SuspendLayout();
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
            this.flpHatchStyles.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right));
            this.flpHatchStyles.BackColor = System.Drawing.SystemColors.Control;
            this.flpHatchStyles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.flpHatchStyles.Controls.Add(this.pnlSolid);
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
            this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX1.Location = new System.Drawing.Point(12, 8);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new System.Drawing.Size(52, 15);
            this.labelX1.TabIndex = 26;
            this.labelX1.Text = "Vorschau:";
            // 
            // labelX2
            // 
            this.labelX2.AutoSize = true;
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Location = new System.Drawing.Point(12, 183);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(34, 15);
            this.labelX2.TabIndex = 26;
            this.labelX2.Text = "Farbe:";
            // 
            // lblForeColor
            // 
            this.lblForeColor.AutoSize = true;
            this.lblForeColor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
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
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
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
            this.btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.FocusCuesEnabled = false;
            this.btnOK.Location = new System.Drawing.Point(250, 393);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro;
            this.btnOK.TabIndex = 27;
            this.btnOK.Text = "OK";
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            this.btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.FocusCuesEnabled = false;
            this.btnCancel.Location = new System.Drawing.Point(356, 393);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro;
            this.btnCancel.TabIndex = 27;
            this.btnCancel.Text = "Abbrechen";
            // 
            // sliderAlphaBackCol
            // 
            this.sliderAlphaBackCol.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.sliderAlphaBackCol.FocusCuesEnabled = false;
            this.sliderAlphaBackCol.LabelWidth = 70;
            this.sliderAlphaBackCol.Location = new System.Drawing.Point(106, 179);
            this.sliderAlphaBackCol.Maximum = 255;
            this.sliderAlphaBackCol.Name = "sliderAlphaBackCol";
            this.sliderAlphaBackCol.Size = new System.Drawing.Size(206, 23);
            this.sliderAlphaBackCol.Step = 5;
            this.sliderAlphaBackCol.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro;
            this.sliderAlphaBackCol.TabIndex = 28;
            this.sliderAlphaBackCol.Text = "Transparenz:";
            this.sliderAlphaBackCol.Value = 255;
            this.sliderAlphaBackCol.ValueChanged += new System.EventHandler(this.sliderTransparenzMain_ValueChanged);
            // 
            // sliderAlphaForecolor
            // 
            this.sliderAlphaForecolor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.sliderAlphaForecolor.FocusCuesEnabled = false;
            this.sliderAlphaForecolor.LabelWidth = 70;
            this.sliderAlphaForecolor.Location = new System.Drawing.Point(106, 219);
            this.sliderAlphaForecolor.Maximum = 255;
            this.sliderAlphaForecolor.Name = "sliderAlphaForecolor";
            this.sliderAlphaForecolor.Size = new System.Drawing.Size(206, 23);
            this.sliderAlphaForecolor.Step = 5;
            this.sliderAlphaForecolor.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro;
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
            this.pnlPenColor.Location = new System.Drawing.Point(83, 3);
            this.pnlPenColor.Name = "pnlPenColor";
            this.pnlPenColor.Size = new System.Drawing.Size(30, 30);
            this.pnlPenColor.TabIndex = 0;
            this.pnlPenColor.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlPenColor_Paint);
            this.pnlPenColor.MouseClick += new System.Windows.Forms.MouseEventHandler(this.pnlPenColor_MouseClick);
            // 
            // labelX4
            // 
            this.labelX4.AutoSize = true;
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(3, 11);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(71, 15);
            this.labelX4.TabIndex = 26;
            this.labelX4.Text = "Umriss Farbe:";
            // 
            // sliderPenWidth
            // 
            this.sliderPenWidth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.sliderPenWidth.FocusCuesEnabled = false;
            this.sliderPenWidth.LabelWidth = 75;
            this.sliderPenWidth.Location = new System.Drawing.Point(119, 7);
            this.sliderPenWidth.Maximum = 20;
            this.sliderPenWidth.Minimum = 1;
            this.sliderPenWidth.Name = "sliderPenWidth";
            this.sliderPenWidth.Size = new System.Drawing.Size(213, 23);
            this.sliderPenWidth.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro;
            this.sliderPenWidth.TabIndex = 28;
            this.sliderPenWidth.Text = "Umriss Breite:";
            this.sliderPenWidth.Value = 1;
            this.sliderPenWidth.ValueChanged += new System.EventHandler(this.sliderPenWidth_ValueChanged);
            // 
            // labelX5
            // 
            this.labelX5.AutoSize = true;
            this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX5.Location = new System.Drawing.Point(3, 46);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new System.Drawing.Size(66, 15);
            this.labelX5.TabIndex = 26;
            this.labelX5.Text = "Umriss Linie:";
            // 
            // pnlOutline
            // 
            this.pnlOutline.AutoSize = true;
            this.pnlOutline.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.pnlOutline.Controls.Add(this.labelX4);
            this.pnlOutline.Controls.Add(this.dashStyleComboBox);
            this.pnlOutline.Controls.Add(this.pnlPenColor);
            this.pnlOutline.Controls.Add(this.sliderPenWidth);
            this.pnlOutline.Controls.Add(this.labelX5);
            this.pnlOutline.DisabledBackColor = System.Drawing.Color.Empty;
            this.pnlOutline.Location = new System.Drawing.Point(336, 172);
            this.pnlOutline.Margin = new System.Windows.Forms.Padding(0);
            this.pnlOutline.Name = "pnlOutline";
            this.pnlOutline.Size = new System.Drawing.Size(335, 66);
            this.pnlOutline.TabIndex = 30;
            // 
            // dashStyleComboBox
            // 
            this.dashStyleComboBox.DashPenColor = System.Drawing.Color.Black;
            this.dashStyleComboBox.DashPenWidth = 0F;
            this.dashStyleComboBox.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid;
            this.dashStyleComboBox.DisableInternalDrawing = true;
            this.dashStyleComboBox.DisplayMember = "Text";
            this.dashStyleComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.dashStyleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.dashStyleComboBox.ForeColor = System.Drawing.Color.Black;
            this.dashStyleComboBox.FormattingEnabled = true;
            this.dashStyleComboBox.ItemHeight = 14;
            this.dashStyleComboBox.Location = new System.Drawing.Point(83, 43);
            this.dashStyleComboBox.Name = "dashStyleComboBox";
            this.dashStyleComboBox.Size = new System.Drawing.Size(249, 20);
            this.dashStyleComboBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro;
            this.dashStyleComboBox.TabIndex = 29;
            this.dashStyleComboBox.SelectedIndexChanged += new System.EventHandler(this.dashStyleComboBox_SelectedIndexChanged);
            // 
            // pnlPreview
            // 
            this.pnlPreview.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.pnlPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlPreview.Location = new System.Drawing.Point(70, 8);
            this.pnlPreview.Margin = new System.Windows.Forms.Padding(3, 3, 10, 3);
            this.pnlPreview.Name = "pnlPreview";
            this.pnlPreview.Size = new System.Drawing.Size(598, 161);
            this.pnlPreview.TabIndex = 0;
            this.pnlPreview.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlPreview_Paint);
            // 
            // BrushPickerForm
            // 
            this.AcceptButton = this.btnOK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(680, 428);
            this.Controls.Add(this.pnlOutline);
            this.Controls.Add(this.sliderAlphaForecolor);
            this.Controls.Add(this.sliderAlphaBackCol);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.lblForeColor);
            this.Controls.Add(this.labelX3);
            this.Controls.Add(this.labelX2);
            this.Controls.Add(this.labelX1);
            this.Controls.Add(this.flpHatchStyles);
            this.Controls.Add(this.pnlForeColor);
            this.Controls.Add(this.pnlBackColor);
            this.Controls.Add(this.pnlPreview);
            this.DoubleBuffered = true;
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "BrushPickerForm";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Load += new System.EventHandler(this.BrushPickerForm_Load);
            this.Shown += new System.EventHandler(this.BrushPickerForm_Shown);
            this.flpHatchStyles.ResumeLayout(false);
            this.pnlOutline.ResumeLayout(false);
            this.pnlOutline.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        #region Controls
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Every state change repaints this panel through pnlPreview_Paint.
        /// </summary>
        private PanelFlickerFree pnlPreview;
        private ColorDialog colorDialog;
        private Panel pnlBackColor;
        private Panel pnlForeColor;
        private FlowLayoutPanel flpHatchStyles;
        private Panel pnlSolid;
        private ToolTip toolTip;
        private LabelX labelX1;
        private LabelX labelX2;
        private LabelX lblForeColor;
        private LabelX labelX3;
        private ButtonX btnOK;
        private ButtonX btnCancel;
        /// <summary>
        /// These two sliders hold the alpha values for the back and fore colors.
        /// </summary>
        private Slider sliderAlphaBackCol;
        private Slider sliderAlphaForecolor;
        private Panel pnlPenColor;
        private LabelX labelX4;
        private Slider sliderPenWidth;
        /// <summary>
        /// Supplies PenDashStyle and draws its line samples with the DashPenColor and DashPenWidth
        /// set by this form.
        /// </summary>
        private DashStyleComboBox dashStyleComboBox;
        private LabelX labelX5;
        /// <summary>
        /// Groups the outline controls so that ShowOutlinePanel can hide them together.
        /// </summary>
        private PanelEx pnlOutline;
        #endregion
    }
}
