namespace TalviNo
{
	partial class ObratorNChartControl
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		#region Component Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ObratorNChartControl));
            this.ContextMenuChart = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.btnSaveChart = new System.Windows.Forms.ToolStripMenuItem();
            this.btnCopyChart = new System.Windows.Forms.ToolStripMenuItem();
            this.btnSaveChartState = new System.Windows.Forms.ToolStripMenuItem();
            this.btnFullScreen = new System.Windows.Forms.ToolStripMenuItem();
            this.btnChartEditor = new System.Windows.Forms.ToolStripMenuItem();
            this.btnLoadChartState = new System.Windows.Forms.ToolStripMenuItem();
            this.ContextMenuChart.SuspendLayout();
            this.SuspendLayout();
            // 
            // ContextMenuChart
            // 
            this.ContextMenuChart.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.btnSaveChart,
            this.btnCopyChart,
            this.btnLoadChartState,
            this.btnSaveChartState,
            this.btnFullScreen,
            this.btnChartEditor});
            this.ContextMenuChart.Name = "contextMenuChart";
            this.ContextMenuChart.Size = new System.Drawing.Size(229, 136);
            // 
            // btnSaveChart
            // 
            this.btnSaveChart.Image = global::TalviNo.Properties.Resources.Save16;
            this.btnSaveChart.Name = "btnSaveChart";
            this.btnSaveChart.Size = new System.Drawing.Size(228, 22);
            this.btnSaveChart.Text = "Diagramm speichern";
            // 
            // btnCopyChart
            // 
            this.btnCopyChart.Image = global::TalviNo.Properties.Resources.Copy16;
            this.btnCopyChart.Name = "btnCopyChart";
            this.btnCopyChart.Size = new System.Drawing.Size(228, 22);
            this.btnCopyChart.Text = "Diagramm kopieren";
            // 
            // btnSaveChartState
            // 
            this.btnSaveChartState.Image = ((System.Drawing.Image)(resources.GetObject("btnSaveChartState.Image")));
            this.btnSaveChartState.Name = "btnSaveChartState";
            this.btnSaveChartState.Size = new System.Drawing.Size(228, 22);
            this.btnSaveChartState.Text = "Save Chart State";
            // 
            // btnFullScreen
            // 
            this.btnFullScreen.Image = ((System.Drawing.Image)(resources.GetObject("btnFullScreen.Image")));
            this.btnFullScreen.Name = "btnFullScreen";
            this.btnFullScreen.Size = new System.Drawing.Size(228, 22);
            this.btnFullScreen.Text = "In eigenem Fenster darstellen";
            // 
            // btnChartEditor
            // 
            this.btnChartEditor.Name = "btnChartEditor";
            this.btnChartEditor.Size = new System.Drawing.Size(228, 22);
            this.btnChartEditor.Text = "Chart Editor";
            // 
            // btnLoadChartState
            // 
            this.btnLoadChartState.Image = ((System.Drawing.Image)(resources.GetObject("btnLoadChartState.Image")));
            this.btnLoadChartState.Name = "btnLoadChartState";
            this.btnLoadChartState.Size = new System.Drawing.Size(228, 22);
            this.btnLoadChartState.Text = "Load Chart State";
            // 
            // ObratorNChartControl
            // 
            this.State = ((Nevron.Chart.WinForm.NState)(resources.GetObject("$this.State")));
            this.ContextMenuChart.ResumeLayout(false);
            this.ResumeLayout(false);

		}

		#endregion
		
		private System.Windows.Forms.ToolStripMenuItem btnSaveChart;
		private System.Windows.Forms.ToolStripMenuItem btnCopyChart;
		public System.Windows.Forms.ContextMenuStrip ContextMenuChart;
		private System.Windows.Forms.ToolStripMenuItem btnSaveChartState;
		private System.Windows.Forms.ToolStripMenuItem btnFullScreen;
		private System.Windows.Forms.ToolStripMenuItem btnChartEditor;
		private System.Windows.Forms.ToolStripMenuItem btnLoadChartState;
	}
}
