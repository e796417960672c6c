/*
 * Subclasses the Nevron chart control and adds a context menu for saving the chart as PNG or JPEG,
 * copying it to the clipboard, saving or loading serialized control state, opening a copy in its
 * own window, and showing the chart editor. The constructor sets export defaults and wires every
 * menu item's Click handler. SaveImageSize, SaveImageResolution and SaveImageJPEGQuality are
 * shared by the save and copy paths. The window copy is built by streaming this control's state
 * into a new instance, and non-modal windows are tracked so Dispose can close them.
 */
#region Using
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Nevron.Chart;
using Nevron.Chart.WinForm;
using Nevron.Chart.Windows;
using Nevron.Serialization;
using Nevron.GraphicsCore;
#endregion

namespace TalviNo
{
    public partial class ObratorNChartControl : NChartControl
    {
        /// <summary>
        /// Backing field for FullscreenButtonVisible. The getter returns this field rather than
        /// reading btnFullScreen.Visible back, so it always reports the last value that was set.
        /// </summary>
        private bool bFullScreenButtonVisible = true;
        /// <summary>
        /// Holds the non-modal windows opened by BtnFullScreen_Click. OFullScreenForm_FormClosing
        /// removes a window when it closes, and Dispose closes and disposes any windows still
        /// listed.
        /// </summary>
        List<OfficeForm> lstFullScreenForm = new List<OfficeForm>();

        #region Properties
        /// <summary>
        /// Pixel size handed to the image exporter as an NSize for both saving and copying. The
        /// constructor default is 2000 x 1125.
        /// </summary>
        [Category("Misc")]
        [Description("Gets or sets the size of the chart in pixel when saved as an image.")]
        public Size SaveImageSize { get; set; }

		/// <summary>
		/// Used as both the horizontal and the vertical resolution of the export. The constructor
		/// default is 150.
		/// </summary>
		[Category("Misc")]
		[Description("Gets or sets the resolution of the chart in DPI when saved as an image.")]
		public int SaveImageResolution { get; set; }

		/// <summary>
		/// Applied only when the target file ends in .jpg. The constructor default is 75.
		/// </summary>
		[Category("Misc")]
		[Description("Gets or sets the JPEG image quality of the chart.")]
		public int SaveImageJPEGQuality { get; set; }

		[Category("Misc")]
		[Description("Gets or sets a value if the context menu is visible.")]
		public bool ContextMenuVisible 
        { 
            // Visibility means a ContextMenuStrip is attached. Setting false detaches
            // ContextMenuChart but leaves its items unchanged, so setting true again restores the
            // same menu.
            get { return this.ContextMenuStrip != null; }
            set 
            {
                if (value)
                    this.ContextMenuStrip = ContextMenuChart;
                else
                    this.ContextMenuStrip = null;
            } 
        }

		/// <summary>
		/// This property and the next two forward straight to their menu item's Visible. The
		/// constructor sets all three items to false, so callers must opt in.
		/// </summary>
		[Category("Misc")]
		[Description("Gets or sets a value if the save chart state button is visible.")]
		public bool SaveChartStateButtonVisible
		{
			get { return btnSaveChartState.Visible; }
			set { btnSaveChartState.Visible = value; }
		}

		[Category("Misc")]
		[Description("Gets or sets a value if the load chart state button is visible.")]
		public bool LoadChartStateButtonVisible
		{
			get { return btnLoadChartState.Visible; }
			set { btnLoadChartState.Visible = value; }
		}

		[Category("Misc")]
		[Description("Gets or sets a value if the chart editor button is visible.")]
		public bool ChartEditorButtonVisible
		{
			get { return btnChartEditor.Visible; }
			set { btnChartEditor.Visible = value; }
		}

		/// <summary>
		/// Setting this updates the backing field and the menu item together.
		/// </summary>
		[Category("Misc")]
		[Description("Gets or sets a value if the fullscreen button is visible.")]
		[DefaultValue(true)]
		public bool FullscreenButtonVisible
		{
			get { return bFullScreenButtonVisible; }
			set 
            { 
                bFullScreenButtonVisible = value;
                btnFullScreen.Visible = bFullScreenButtonVisible;
            }
		}

		/// <summary>
		/// Chooses between the modal branch and the tracked non-modal branch in
		/// BtnFullScreen_Click.
		/// </summary>
		[Category("Misc")]
		[Description("Gets or sets a value if the fullscreen chart is shown as dialog.")]
		[DefaultValue(false)]
		public bool ShowFullscreenChartAsDialog { get; set; }

		/// <summary>
		/// Raised by CopyChartToClipboard, and by the parameterless SaveChartAsImage only after a
		/// file has been chosen. SaveChartAsImage(string) does not raise it.
		/// </summary>
		[Category("Misc")]
		[Description("Occurs before the chart is saved or copied to the clipboard.")]
		public event EventHandler BeforeSavingOrCopyingChart;

		[Category("Misc")]
		[Description("Occurs after the chart was saved or copied to the clipboard.")]
		public event EventHandler AfterSavingOrCopyingChart;

		[Category("Misc")]
		[Description("Gets or sets the text for the save chart button.")]
		public string ButtonSaveChartText
		{
			get { return btnSaveChart.Text; }
			set { btnSaveChart.Text = value;}
		}

		[Category("Misc")]
		[Description("Gets or sets the text for the copy chart button.")]
		public string ButtonCopyChartText
		{
			get { return btnCopyChart.Text; }
			set { btnCopyChart.Text = value; }
		}

		[Category("Misc")]
		[Description("Gets or sets the text for the show fullscreen chart button.")]
		public string ButtonFullScreenText
		{
			get { return btnFullScreen.Text; }
			set { btnFullScreen.Text = value; }
		}
		#endregion
		
        public ObratorNChartControl()
        {
            InitializeComponent();
            // The state and editor items start hidden, before the public properties can override
            // them.
            btnLoadChartState.Visible = false;
            btnSaveChartState.Visible = false;
            btnChartEditor.Visible = false;

            this.SaveImageSize = new Size(2000, 1125);
            this.SaveImageResolution = 150;
            this.SaveImageJPEGQuality = 75;
            // Attaches ContextMenuChart as the control's ContextMenuStrip.
            this.ContextMenuVisible = true;

            btnSaveChart.Click += new EventHandler(btnSaveChart_Click);
            btnCopyChart.Click += new EventHandler(btnCopyChart_Click);
            btnSaveChartState.Click += new EventHandler(BtnSaveChartState_Click);
            btnLoadChartState.Click += new EventHandler(BtnLoadChartState_Click);
            btnFullScreen.Click += new EventHandler(BtnFullScreen_Click);
            btnChartEditor.Click += new EventHandler(BtnChartEditor_Click);

            btnFullScreen.Visible = true;
            // Keeps the backing field in step with the item's visibility.
            this.FullscreenButtonVisible = true;

            this.ShowFullscreenChartAsDialog = false;
            this.ContextMenuChart.Opening += new CancelEventHandler(ContextMenuChart_Opening);
        }


        // This methode prevents the showing of the contextmenu when the user zooms the chart with the middle mouse button
        private void ContextMenuChart_Opening(object sender, CancelEventArgs e)
        {
            // Cancels the menu while any NDragTool whose end-drag command uses the middle button
            // is dragging. Otherwise that button press would also pop up the menu.
            foreach (object node in this.Controller.Tools)
            {
                if (node is NDragTool)
                {
                    NDragTool dragTool = (NDragTool)node;
                    // The context menu is closed since the current drag operation was zooming, otherwise it opens
                    if (dragTool.EndDragMouseCommand.MouseButton == MouseButtons.Middle && dragTool.IsDragging)
                    {
                        e.Cancel = true;
                        return;
                    }
                }
            }
        }

        #region eventhandling
        /// <summary>
        /// The copy hides its own full-screen item, so it cannot spawn further windows. It also
        /// takes over this control's button texts.
        /// </summary>
        private void BtnFullScreen_Click(object sender, EventArgs e)
        {
            ObratorNChartControl c = new ObratorNChartControl();
            c.FullscreenButtonVisible = false;
            c.ButtonCopyChartText = this.ButtonCopyChartText;
            c.ButtonSaveChartText = this.ButtonSaveChartText;
            using (MemoryStream ms = new MemoryStream())
            {
                this.Serializer.SaveControlStateToStream(ms, PersistencyFormat.Binary, null);
                // Rewinds the stream after writing. Without this, the load would start reading at
                // the end of the stream and get no data.
                ms.Position = 0;
                c.Serializer.LoadControlStateFromStream(ms, PersistencyFormat.Binary, null);
            }

            // In the dialog branch, the using block disposes the form once ShowDialog returns,
            // which also disposes the child chart c. Only the non-modal form sets a minimum size.
            if (this.ShowFullscreenChartAsDialog)
            {
                using (OfficeForm of = new OfficeForm())
                {
                    of.StartPosition = FormStartPosition.CenterScreen;
                    of.Size = new Size(1024, 768);
                    of.ShowIcon = false;
                    of.ShowInTaskbar = false;
                    of.MinimizeBox = false;
                    of.Controls.Add(c);
                    c.Dock = DockStyle.Fill;
                    of.ShowDialog();
                }
            }
            else
            {
                // This form outlives the handler, so it is added to lstFullScreenForm and released
                // through FormClosing or Dispose.
                OfficeForm of = new OfficeForm();
                of.StartPosition = FormStartPosition.CenterScreen;
                of.Size = new Size(1024, 768);
                of.MinimumSize = new Size(1024, 768);
                of.ShowIcon = false;
                of.ShowInTaskbar = false;
                of.MinimizeBox = false;
                of.Controls.Add(c);
                c.Dock = DockStyle.Fill;
                of.FormClosing += new FormClosingEventHandler(OFullScreenForm_FormClosing);
                lstFullScreenForm.Add(of);
                of.Show();
            }
			
        }

		private void OFullScreenForm_FormClosing(object sender, FormClosingEventArgs e)
		{
			// The Contains check makes a second closing event for the same form harmless.
			OfficeForm osend = ((OfficeForm)sender);
			if (lstFullScreenForm.Contains(osend))
			{
				lstFullScreenForm.Remove(osend);
			}
		}

		private void BtnLoadChartState_Click(object sender, EventArgs e)
		{
			using (OpenFileDialog dlg = new OpenFileDialog())
			{
				dlg.Title = "Chart-State laden...";
				dlg.Filter = "XML-Dateien (*.xml)|*.xml|Binärdatei (*.bin)|*.bin";
				if (dlg.ShowDialog() != DialogResult.OK)
					return;
				// The comparison is case-sensitive. Only an exact ".xml" extension is read as XML;
				// any other name, for example "state.XML", is read as binary. Saving follows the
				// same rule.
				if (Path.GetExtension(dlg.FileName) == ".xml")
					this.Serializer.LoadControlStateFromFile(dlg.FileName, PersistencyFormat.XML, null);
				else
					this.Serializer.LoadControlStateFromFile(dlg.FileName, PersistencyFormat.Binary, null);
			}
		}

		private void BtnSaveChartState_Click(object sender, EventArgs e)
		{
			using (SaveFileDialog dlg = new SaveFileDialog())
			{
				dlg.Title = "Chart-State speichern unter...";
				dlg.Filter = "XML-Dateien (*.xml)|*.xml|Binärdatei (*.bin)|*.bin";
				if (dlg.ShowDialog() != DialogResult.OK)
					return;
				if (Path.GetExtension(dlg.FileName) == ".xml")
					this.Serializer.SaveControlStateToFile(dlg.FileName, PersistencyFormat.XML, null);
				else
					this.Serializer.SaveControlStateToFile(dlg.FileName, PersistencyFormat.Binary, null);
			}
		}

		private void BtnChartEditor_Click(object sender, EventArgs e)
		{
			this.ShowEditor();
		}

		private void btnCopyChart_Click(object sender, EventArgs e)
		{
			this.CopyChartToClipboard();
		}

		/// <summary>
		/// Exports a bitmap at SaveImageSize and SaveImageResolution, raising the Before and After
		/// events around it. With no subscribers, the null checks skip the events.
		/// </summary>
		public void CopyChartToClipboard()
		{
			if (this.BeforeSavingOrCopyingChart != null)
				this.BeforeSavingOrCopyingChart(this, new EventArgs());
			this.ImageExporter.CopyToClipboard(new NSize(this.SaveImageSize.Width, this.SaveImageSize.Height), new NResolution(this.SaveImageResolution, this.SaveImageResolution), new NBitmapImageFormat());
			if (this.AfterSavingOrCopyingChart != null)
				this.AfterSavingOrCopyingChart(this, new EventArgs());
		}

		private void btnSaveChart_Click(object sender, EventArgs e)
		{
			this.SaveChartAsImage();
		}

		/// <summary>
		/// Cancelling the dialog returns before any event is raised. The dialog is disposed before
		/// the export begins.
		/// </summary>
		public void SaveChartAsImage()
		{
			string fileName = null;
			using (SaveFileDialog dlg = new SaveFileDialog())
			{
				dlg.Title = "Diagramm speichern unter...";
				dlg.Filter = "PNG-Dateien|*.png|JPEG-Dateien|*.jpg";
				dlg.FilterIndex = 1;
				if (dlg.ShowDialog() != DialogResult.OK)
					return;
				fileName = dlg.FileName;
			}
			if (this.BeforeSavingOrCopyingChart != null)
				this.BeforeSavingOrCopyingChart(this, new EventArgs());
			this.SaveChartAsImage(fileName);
			if (this.AfterSavingOrCopyingChart != null)
				this.AfterSavingOrCopyingChart(this, new EventArgs());
		}

		/// <summary>
		/// The extension is lowercased first, so "chart.PNG" saves as PNG. Only .png and .jpg are
		/// accepted; "chart.jpeg", for example, shows the format error and nothing is written.
		/// </summary>
		public void SaveChartAsImage(string fn)
		{
			try
			{
				NRasterImageFormat fmt = null;
				if (Path.GetExtension(fn).ToLower() == ".png")
				{
					fmt = new NPngImageFormat();
				}
				else if (Path.GetExtension(fn).ToLower() == ".jpg")
				{
					fmt = new NJpegImageFormat();
					((NJpegImageFormat)fmt).Quality = this.SaveImageJPEGQuality;
				}
				else
				{
					MessageBox.Show("Fehler beim Speichern des Diagramms:\r\nDas Format muss PNG oder JPEG sein!", "", MessageBoxButtons.OK, MessageBoxIcon.Error);
					return;
				}
				this.ImageExporter.SaveToFile(fn, new NSize(this.SaveImageSize.Width, this.SaveImageSize.Height), new NResolution(this.SaveImageResolution, this.SaveImageResolution), fmt);
				// Opens the saved file with the program the system associates with it. If this
				// throws, the file has already been written.
				System.Diagnostics.Process.Start(fn);
			}
			catch (Exception ex)
			{
				// Failures from the export or from opening the file are reported in a message box
				// and not rethrown.
				MessageBox.Show("Fehler beim Speichern des Diagramms:\r\n" + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            // Iterates over a snapshot because Close raises FormClosing, which removes entries
            // from lstFullScreenForm. Enumerating the live list would fail once it changes. This
            // step runs whatever the value of disposing is.
            foreach (OfficeForm of in lstFullScreenForm.ToArray())
            {
                of.Close();
                of.Dispose();
            }
            lstFullScreenForm.Clear();

            base.Dispose(disposing);
        }
		#endregion
    }
}
