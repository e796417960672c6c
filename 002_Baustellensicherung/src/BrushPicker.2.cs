/*
 * Provides a modal dialog for choosing how an area is filled and outlined: a solid or hatched
 * fill, a back and a fore color each with its own alpha, an outline color, and an outline width
 * from 1 to 15. The colors and hatch style are kept in private fields, while the alphas and pen
 * width are read straight from the sliders. The public properties expose both, so a caller can
 * preset them before showing the form and read them back after OK. Each color click, swatch click
 * or slider move updates that state and repaints pnlPreview, whose Paint handler rebuilds the
 * brush and pen every time. Three flags (solid-only mode, hatch mode and fore-color visibility)
 * decide whether the second-color label, swatch and slider are shown.
 */
namespace Baustellensicherung {
	public class BrushPicker : DevComponents.DotNetBar.Metro.MetroForm {

		#region bools and variables and properties
		/// <summary>
		/// While false, the second-color controls stay hidden even in hatch mode.
		/// </summary>
		bool bShowForeCol = true;

		bool bUseSolidOnly;
		/// <summary>
		/// True forces solid fill, hides the pattern grid and the fore-color controls, and shrinks
		/// the form to 290 high. False turns hatch mode back on, shows them and grows the form to
		/// 460. Width is kept either way.
		/// </summary>
		public bool UseSolidBrushOnly {
			get => bUseSolidOnly;
			set {
				bUseSolidOnly = value;
				if (bUseSolidOnly) {
					bUseHatch = false;
					flpHatchStyles.Visible = false;
					lblForeColor.Visible = false;
					pnlForeColor.Visible = false;
					sliderAlphaForecolor.Visible = false;
					Size = new System.Drawing.Size(Width, 290);
				}
				else {
					bUseHatch = true;
					flpHatchStyles.Visible = true;
					lblForeColor.Visible = bUseHatch;
					pnlForeColor.Visible = bUseHatch;
					sliderAlphaForecolor.Visible = bUseHatch;
					Size = new System.Drawing.Size(Width, 460);
				}
			}
		}
		bool bUseHatch;
		/// <summary>
		/// Changes visibility only while ShowForeColor is true; otherwise only the flag changes and
		/// the controls stay hidden.
		/// </summary>
		public bool UseHatchBrush {
			get => bUseHatch;
			set {
				bUseHatch = value;
				if (bShowForeCol) {
					lblForeColor.Visible = bUseHatch;
					pnlForeColor.Visible = bUseHatch;
					sliderAlphaForecolor.Visible = bUseHatch;
				}
			}
		}

		/// <summary>
		/// When turned back on, the fore-color controls follow the hatch flag, so in solid mode
		/// they stay hidden.
		/// </summary>
		public bool ShowForeColor {
			get => bShowForeCol;
			set {
				bShowForeCol = value;
				if (bShowForeCol) {
					lblForeColor.Visible = bUseHatch;
					pnlForeColor.Visible = bUseHatch;
					sliderAlphaForecolor.Visible = bUseHatch;
				}
				else {
					lblForeColor.Visible = false;
					pnlForeColor.Visible = false;
					sliderAlphaForecolor.Visible = false;
				}
			}
		}

		System.Drawing.Drawing2D.HatchStyle hatchStyle = System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal;
		public System.Drawing.Drawing2D.HatchStyle HatchBrushStyle { get => hatchStyle; set => hatchStyle = value; }

		System.Drawing.Color colFore = System.Drawing.Color.White;
		public System.Drawing.Color BrushForeColor { get => colFore; set => colFore = value; }

		System.Drawing.Color colBack = System.Drawing.Color.Red;
		public System.Drawing.Color BrushBackColor { get => colBack; set => colBack = value; }

		System.Drawing.Color colPen = System.Drawing.Color.Red;
		public System.Drawing.Color PenColor { get => colPen; set => colPen = value; }

		/// <summary>
		/// The slider holds integers, so a set value is truncated toward zero: 2.7 becomes 2.
		/// </summary>
		public float PenWidth { get => sliderPenWidth.Value; set => sliderPenWidth.Value = (int)value; }

		public int AlphaBackColor { get => sliderAlphaBackCol.Value; set => sliderAlphaBackCol.Value = value; }

		public int AlphaForeColor { get => sliderAlphaForecolor.Value; set => sliderAlphaForecolor.Value = value; }

		#endregion

		public BrushPicker() {
			InitializeComponent();
			Icon = Utilities.Utils.StandardFormIcon;
			Text = "RENBEDOR-ABS - Füllfarbe und Muster definieren";
			SetupHatchStyles();
		}
		/// <summary>
		/// Creates one clickable 30x30 swatch for each HatchStyle value 0 through 52. Each panel is
		/// tagged with its style so the shared Paint and MouseClick handlers know which style it
		/// stands for. The swatches are appended after pnlSolid, which the designer already placed
		/// first in the flow panel. This must run after InitializeComponent, because it uses
		/// flpHatchStyles and toolTip.
		/// </summary>
		void SetupHatchStyles() {
			//setup the hatchstyles flow panel with panels containing pre-defined hatch styles
			for (int i = 0; i < 53; i++) {
				var hs = (System.Drawing.Drawing2D.HatchStyle)i;
				var pnl = new System.Windows.Forms.Panel();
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
		/// Switches to hatch mode and takes the style from the clicked panel's Tag. The fore-color
		/// controls appear only if ShowForeColor allows it.
		/// </summary>
		void pnlHatchStyle_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e) {
			bUseHatch = true;
			if (bShowForeCol) {
				lblForeColor.Visible = true;
				pnlForeColor.Visible = true;
				sliderAlphaForecolor.Visible = true;
			}
			hatchStyle = (System.Drawing.Drawing2D.HatchStyle)((System.Windows.Forms.Control)sender).Tag;
			pnlPreview.Refresh();
		}
		/// <summary>
		/// Swatches are painted with the stored colors without the alpha sliders, so they show the
		/// pattern at the colors' own opacity.
		/// </summary>
		void pnlHatchStyle_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			var hs = (System.Drawing.Drawing2D.HatchStyle)((System.Windows.Forms.Control)sender).Tag;
			var hb = new System.Drawing.Drawing2D.HatchBrush(
					hs,
					colFore,
					colBack
				);
			e.Graphics.FillRectangle(hb, e.ClipRectangle);
			hb.Dispose();
		}
		void pnlBackground_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			e.Graphics.Clear(colBack);
		}
		void pnlForeColor_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			e.Graphics.Clear(colFore);
		}
		void pnlPenColor_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			e.Graphics.Clear(colPen);
		}
		/// <summary>
		/// Cancelling the dialog leaves the color unchanged. Refreshing flpHatchStyles also
		/// repaints its child swatches, so each pattern shows the new back color.
		/// </summary>
		void pnlBackground_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e) {
			var result = colorDialog.ShowDialog(this);
			if (result == System.Windows.Forms.DialogResult.OK) {
				colBack = colorDialog.Color;
				pnlBackColor.Refresh();
				pnlPreview.Refresh();
				flpHatchStyles.Refresh();
			}
		}
		void pnlForeColor_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e) {
			var result = colorDialog.ShowDialog(this);
			if (result == System.Windows.Forms.DialogResult.OK) {
				colFore = colorDialog.Color;
				pnlForeColor.Refresh();
				pnlPreview.Refresh();
				flpHatchStyles.Refresh();
			}
		}
		void pnlPenColor_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e) {
			var result = colorDialog.ShowDialog(this);
			if (result == System.Windows.Forms.DialogResult.OK) {
				colPen = colorDialog.Color;
				pnlPenColor.Refresh();
				pnlPreview.Refresh();
			}
		}
		/// <summary>
		/// The four points are in preview-panel pixels and form the outline painted over the
		/// centered background image. Hatch mode uses the fore and back colors with their slider
		/// alphas. Solid mode fills with the back color and its alpha only. The outline is drawn
		/// last so it sits on top of the fill, using the pen color unchanged and the slider width.
		/// </summary>
		void pnlPreview_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			var pts = new System.Drawing.Point[]
			{
				new System.Drawing.Point(122,94),
				new System.Drawing.Point(292,113),
				new System.Drawing.Point(302,77),
				new System.Drawing.Point(132,56)
			};

			if (bUseHatch) {
				var hb = new System.Drawing.Drawing2D.HatchBrush(
						hatchStyle,
						System.Drawing.Color.FromArgb(sliderAlphaForecolor.Value, colFore),
						System.Drawing.Color.FromArgb(sliderAlphaBackCol.Value, colBack)
					);
				e.Graphics.FillPolygon(hb, pts);
				hb.Dispose();
			}
			else {
				var sb = new System.Drawing.SolidBrush(
						System.Drawing.Color.FromArgb(sliderAlphaBackCol.Value, colBack)
					);
				e.Graphics.FillPolygon(sb, pts);
				sb.Dispose();
			}

			var pen = new System.Drawing.Pen(colPen, sliderPenWidth.Value);
			e.Graphics.DrawPolygon(pen, pts);
			pen.Dispose();
		}
		/// <summary>
		/// Hides the fore-color controls whatever ShowForeColor says, because a solid fill has no
		/// second color.
		/// </summary>
		void pnlSolid_MouseClick(object sender, System.Windows.Forms.MouseEventArgs e) {
			bUseHatch = false;

			lblForeColor.Visible = false;
			pnlForeColor.Visible = false;
			sliderAlphaForecolor.Visible = false;
			pnlPreview.Refresh();
		}
		/// <summary>
		/// Shows the back color, since solid fill uses only that color.
		/// </summary>
		void pnlSolid_Paint(object sender, System.Windows.Forms.PaintEventArgs e) {
			e.Graphics.Clear(colBack);
		}
		/// <summary>
		/// The preview repaint is what makes the new back-color alpha visible.
		/// </summary>
		void sliderTransparenzMain_ValueChanged(object sender, System.EventArgs e) {
			pnlBackColor.Refresh();
			pnlPreview.Refresh();
		}
		void sliderTransparenzForecolor_ValueChanged(object sender, System.EventArgs e) {
			pnlForeColor.Refresh();
			pnlPreview.Refresh();
		}
		void sliderUmrissDicke_ValueChanged(object sender, System.EventArgs e) {
			pnlPreview.Refresh();
		}
		#endregion

		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Die Komponente überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing) {
			// components owns the toolTip, so disposing it releases that too.
			if (disposing && (components != null)) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Code kann nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent() {
			components = new System.ComponentModel.Container();
			colorDialog = new System.Windows.Forms.ColorDialog();
			pnlBackColor = new System.Windows.Forms.Panel();
			pnlForeColor = new System.Windows.Forms.Panel();
			flpHatchStyles = new System.Windows.Forms.FlowLayoutPanel();
			pnlSolid = new System.Windows.Forms.Panel();
			toolTip = new System.Windows.Forms.ToolTip(components);
			labelX1 = new DevComponents.DotNetBar.LabelX();
			labelX2 = new DevComponents.DotNetBar.LabelX();
			lblForeColor = new DevComponents.DotNetBar.LabelX();
			labelX3 = new DevComponents.DotNetBar.LabelX();
			btnOK = new DevComponents.DotNetBar.ButtonX();
			btnCancel = new DevComponents.DotNetBar.ButtonX();
			sliderAlphaBackCol = new DevComponents.DotNetBar.Controls.Slider();
			sliderAlphaForecolor = new DevComponents.DotNetBar.Controls.Slider();
			pnlPenColor = new System.Windows.Forms.Panel();
			labelX4 = new DevComponents.DotNetBar.LabelX();
			sliderPenWidth = new DevComponents.DotNetBar.Controls.Slider();
			pnlPreview = new Controls.DoubleBufferPanel();
			flpHatchStyles.SuspendLayout();
			SuspendLayout();
			// 
			// colorDialog
			// 
			colorDialog.AnyColor = true;
			// 
			// pnlBackColor
			// 
			pnlBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			pnlBackColor.Cursor = System.Windows.Forms.Cursors.Hand;
			pnlBackColor.Location = new System.Drawing.Point(70, 175);
			pnlBackColor.Name = "pnlBackColor";
			pnlBackColor.Size = new System.Drawing.Size(30, 30);
			pnlBackColor.TabIndex = 0;
			pnlBackColor.Paint += pnlBackground_Paint;
			pnlBackColor.MouseClick += pnlBackground_MouseClick;
			// 
			// pnlForeColor
			// 
			pnlForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			pnlForeColor.Cursor = System.Windows.Forms.Cursors.Hand;
			pnlForeColor.Location = new System.Drawing.Point(70, 215);
			pnlForeColor.Name = "pnlForeColor";
			pnlForeColor.Size = new System.Drawing.Size(30, 30);
			pnlForeColor.TabIndex = 0;
			pnlForeColor.Visible = false;
			pnlForeColor.Paint += pnlForeColor_Paint;
			pnlForeColor.MouseClick += pnlForeColor_MouseClick;
			// 
			// flpHatchStyles
			// 
			flpHatchStyles.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			flpHatchStyles.BackColor = System.Drawing.Color.White;
			flpHatchStyles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			flpHatchStyles.Controls.Add(pnlSolid);
			flpHatchStyles.ForeColor = System.Drawing.Color.Black;
			flpHatchStyles.Location = new System.Drawing.Point(12, 276);
			flpHatchStyles.Name = "flpHatchStyles";
			flpHatchStyles.Size = new System.Drawing.Size(656, 111);
			flpHatchStyles.TabIndex = 25;
			// 
			// pnlSolid
			// 
			pnlSolid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			pnlSolid.Cursor = System.Windows.Forms.Cursors.Hand;
			pnlSolid.Location = new System.Drawing.Point(3, 3);
			pnlSolid.Name = "pnlSolid";
			pnlSolid.Size = new System.Drawing.Size(30, 30);
			pnlSolid.TabIndex = 0;
			pnlSolid.Paint += pnlSolid_Paint;
			pnlSolid.MouseClick += pnlSolid_MouseClick;
			// 
			// labelX1
			// 
			labelX1.AutoSize = true;
			labelX1.BackColor = System.Drawing.Color.White;
			labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			labelX1.ForeColor = System.Drawing.Color.Black;
			labelX1.Location = new System.Drawing.Point(12, 8);
			labelX1.Name = "labelX1";
			labelX1.Size = new System.Drawing.Size(52, 15);
			labelX1.TabIndex = 26;
			labelX1.Text = "Vorschau:";
			// 
			// labelX2
			// 
			labelX2.AutoSize = true;
			labelX2.BackColor = System.Drawing.Color.White;
			labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			labelX2.ForeColor = System.Drawing.Color.Black;
			labelX2.Location = new System.Drawing.Point(12, 183);
			labelX2.Name = "labelX2";
			labelX2.Size = new System.Drawing.Size(34, 15);
			labelX2.TabIndex = 26;
			labelX2.Text = "Farbe:";
			// 
			// lblForeColor
			// 
			lblForeColor.AutoSize = true;
			lblForeColor.BackColor = System.Drawing.Color.White;
			lblForeColor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			lblForeColor.ForeColor = System.Drawing.Color.Black;
			lblForeColor.Location = new System.Drawing.Point(12, 223);
			lblForeColor.Name = "lblForeColor";
			lblForeColor.Size = new System.Drawing.Size(43, 15);
			lblForeColor.TabIndex = 26;
			lblForeColor.Text = "Farbe 2:";
			lblForeColor.Visible = false;
			// 
			// labelX3
			// 
			labelX3.AutoSize = true;
			labelX3.BackColor = System.Drawing.Color.White;
			labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			labelX3.ForeColor = System.Drawing.Color.Black;
			labelX3.Location = new System.Drawing.Point(12, 255);
			labelX3.Name = "labelX3";
			labelX3.Size = new System.Drawing.Size(95, 15);
			labelX3.TabIndex = 26;
			labelX3.Text = "Muster auswählen:";
			// 
			// btnOK
			// 
			btnOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
			btnOK.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground;
			btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			btnOK.FocusCuesEnabled = false;
			btnOK.Location = new System.Drawing.Point(250, 393);
			btnOK.Name = "btnOK";
			btnOK.Size = new System.Drawing.Size(75, 23);
			btnOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			btnOK.TabIndex = 27;
			btnOK.Text = "OK";
			// 
			// btnCancel
			// 
			btnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
			btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
			btnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground;
			btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			btnCancel.FocusCuesEnabled = false;
			btnCancel.Location = new System.Drawing.Point(356, 393);
			btnCancel.Name = "btnCancel";
			btnCancel.Size = new System.Drawing.Size(75, 23);
			btnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			btnCancel.TabIndex = 27;
			btnCancel.Text = "Abbrechen";
			// 
			// sliderAlphaBackCol
			// 
			sliderAlphaBackCol.BackColor = System.Drawing.Color.White;
			sliderAlphaBackCol.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			sliderAlphaBackCol.FocusCuesEnabled = false;
			sliderAlphaBackCol.ForeColor = System.Drawing.Color.Black;
			sliderAlphaBackCol.LabelWidth = 70;
			sliderAlphaBackCol.Location = new System.Drawing.Point(106, 179);
			sliderAlphaBackCol.Maximum = 255;
			sliderAlphaBackCol.Name = "sliderAlphaBackCol";
			sliderAlphaBackCol.Size = new System.Drawing.Size(206, 23);
			sliderAlphaBackCol.Step = 5;
			sliderAlphaBackCol.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			sliderAlphaBackCol.TabIndex = 28;
			sliderAlphaBackCol.Text = "Transparenz:";
			sliderAlphaBackCol.Value = 255;
			sliderAlphaBackCol.ValueChanged += sliderTransparenzMain_ValueChanged;
			// 
			// sliderAlphaForecolor
			// 
			sliderAlphaForecolor.BackColor = System.Drawing.Color.White;
			sliderAlphaForecolor.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			sliderAlphaForecolor.FocusCuesEnabled = false;
			sliderAlphaForecolor.ForeColor = System.Drawing.Color.Black;
			sliderAlphaForecolor.LabelWidth = 70;
			sliderAlphaForecolor.Location = new System.Drawing.Point(106, 219);
			sliderAlphaForecolor.Maximum = 255;
			sliderAlphaForecolor.Name = "sliderAlphaForecolor";
			sliderAlphaForecolor.Size = new System.Drawing.Size(206, 23);
			sliderAlphaForecolor.Step = 5;
			sliderAlphaForecolor.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			sliderAlphaForecolor.TabIndex = 28;
			sliderAlphaForecolor.Text = "Transparenz:";
			sliderAlphaForecolor.Value = 255;
			sliderAlphaForecolor.Visible = false;
			sliderAlphaForecolor.ValueChanged += sliderTransparenzForecolor_ValueChanged;
			// 
			// pnlPenColor
			// 
			pnlPenColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			pnlPenColor.Cursor = System.Windows.Forms.Cursors.Hand;
			pnlPenColor.Location = new System.Drawing.Point(419, 175);
			pnlPenColor.Name = "pnlPenColor";
			pnlPenColor.Size = new System.Drawing.Size(30, 30);
			pnlPenColor.TabIndex = 0;
			pnlPenColor.Paint += pnlPenColor_Paint;
			pnlPenColor.MouseClick += pnlPenColor_MouseClick;
			// 
			// labelX4
			// 
			labelX4.AutoSize = true;
			labelX4.BackColor = System.Drawing.Color.White;
			labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			labelX4.ForeColor = System.Drawing.Color.Black;
			labelX4.Location = new System.Drawing.Point(339, 183);
			labelX4.Name = "labelX4";
			labelX4.Size = new System.Drawing.Size(71, 15);
			labelX4.TabIndex = 26;
			labelX4.Text = "Umriss Farbe:";
			// 
			// sliderPenWidth
			// 
			sliderPenWidth.BackColor = System.Drawing.Color.White;
			sliderPenWidth.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rectangular;
			sliderPenWidth.FocusCuesEnabled = false;
			sliderPenWidth.ForeColor = System.Drawing.Color.Black;
			sliderPenWidth.LabelWidth = 75;
			sliderPenWidth.Location = new System.Drawing.Point(455, 179);
			sliderPenWidth.Maximum = 15;
			sliderPenWidth.Minimum = 1;
			sliderPenWidth.Name = "sliderPenWidth";
			sliderPenWidth.Size = new System.Drawing.Size(213, 23);
			sliderPenWidth.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
			sliderPenWidth.TabIndex = 28;
			sliderPenWidth.Text = "Umriss Breite:";
			sliderPenWidth.Value = 1;
			sliderPenWidth.ValueChanged += sliderUmrissDicke_ValueChanged;
			// 
			// pnlPreview
			// 
			pnlPreview.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			pnlPreview.BackgroundImage = Properties.Resources.Baufeldpreview;
			pnlPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
			pnlPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			pnlPreview.Location = new System.Drawing.Point(70, 8);
			pnlPreview.Margin = new System.Windows.Forms.Padding(3, 3, 10, 3);
			pnlPreview.Name = "pnlPreview";
			pnlPreview.Size = new System.Drawing.Size(598, 161);
			pnlPreview.TabIndex = 0;
			pnlPreview.Paint += pnlPreview_Paint;
			// 
			// BrushPicker
			// 
			AcceptButton = btnOK;
			AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
			BackColor = System.Drawing.Color.White;
			CancelButton = btnCancel;
			ClientSize = new System.Drawing.Size(680, 428);
			Controls.Add(sliderPenWidth);
			Controls.Add(sliderAlphaForecolor);
			Controls.Add(sliderAlphaBackCol);
			Controls.Add(btnCancel);
			Controls.Add(btnOK);
			Controls.Add(lblForeColor);
			Controls.Add(labelX3);
			Controls.Add(labelX4);
			Controls.Add(labelX2);
			Controls.Add(labelX1);
			Controls.Add(flpHatchStyles);
			Controls.Add(pnlPenColor);
			Controls.Add(pnlForeColor);
			Controls.Add(pnlBackColor);
			Controls.Add(pnlPreview);
			DoubleBuffered = true;
			FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "BrushPicker";
			StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			flpHatchStyles.ResumeLayout(false);
			ResumeLayout(false);
			PerformLayout();

		}

		#endregion

		/// <summary>
		/// Container passed to the toolTip, so Dispose can release it.
		/// </summary>
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.ColorDialog colorDialog;
		private System.Windows.Forms.Panel pnlBackColor;
		private System.Windows.Forms.Panel pnlForeColor;
		private Controls.DoubleBufferPanel pnlPreview;
		private System.Windows.Forms.FlowLayoutPanel flpHatchStyles;
		private System.Windows.Forms.Panel pnlSolid;
		private System.Windows.Forms.ToolTip toolTip;
		private DevComponents.DotNetBar.LabelX labelX1;
		private DevComponents.DotNetBar.LabelX labelX2;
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
