/*
 * Configures the map controls, their layout tables, tooltips, dialogs and info ribbon buttons, and
 * wires their events to form handlers.
 */
using DevComponents.DotNetBar;
using GMapEnhanced;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm : DevComponents.DotNetBar.Office2007RibbonForm
    {
        #region Windows Form Designer generated code

        /// <summary>
        /// All controls referenced here must already be created before this method runs.
        /// </summary>
        private void InitializeComponentPart5()
        {
            this.btnMapBaufeld.AutoCheckOnClick = true;
            this.btnMapBaufeld.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnMapBaufeld.FocusCuesEnabled = false;
            this.btnMapBaufeld.Image = global::Baustellensicherung.Properties.Resources.MapRectangle32;
            this.btnMapBaufeld.Location = new System.Drawing.Point(8, 147);
            this.btnMapBaufeld.Name = "btnMapBaufeld";
            this.btnMapBaufeld.Size = new System.Drawing.Size(197, 37);
            this.btnMapBaufeld.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.superTooltip.SetSuperTooltip(this.btnMapBaufeld, new DevComponents.DotNetBar.SuperTooltipInfo("Baufeld in der Karte einzeichnen", "", "Klicken Sie hier, um das Baufeld in der Karte einzuzeichnen.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow, true, false, new System.Drawing.Size(0, 0)));
            this.btnMapBaufeld.TabIndex = 8;
            this.btnMapBaufeld.Text = "Baufeld in Karte bearbeiten";
            this.btnMapBaufeld.CheckedChanged += new System.EventHandler(this.btnMapbaufeld_CheckedChanged);
            // 
            // cbShowMarkerTooltips
            // 
            this.cbShowMarkerTooltips.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cbShowMarkerTooltips.AutoSize = true;
            this.cbShowMarkerTooltips.BackColor = System.Drawing.Color.White;
            this.cbShowMarkerTooltips.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbShowMarkerTooltips.FocusCuesEnabled = false;
            this.cbShowMarkerTooltips.Location = new System.Drawing.Point(9, 281);
            this.cbShowMarkerTooltips.Name = "cbShowMarkerTooltips";
            this.cbShowMarkerTooltips.Size = new System.Drawing.Size(150, 15);
            this.cbShowMarkerTooltips.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.cbShowMarkerTooltips.TabIndex = 7;
            this.cbShowMarkerTooltips.Text = "Tooltips in Karte anzeigen";
            this.cbShowMarkerTooltips.CheckedChanged += new System.EventHandler(this.CBShowMarkerTooltips_CheckedChanged);
            // 
            // btnBaustelleSetEnd
            // 
            this.btnBaustelleSetEnd.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnBaustelleSetEnd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnBaustelleSetEnd.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.btnBaustelleSetEnd.FocusCuesEnabled = false;
            this.btnBaustelleSetEnd.Image = global::Baustellensicherung.Properties.Resources.BaustelleEnde32;
            this.btnBaustelleSetEnd.Location = new System.Drawing.Point(169, 245);
            this.btnBaustelleSetEnd.Name = "btnBaustelleSetEnd";
            this.btnBaustelleSetEnd.Size = new System.Drawing.Size(36, 36);
            this.btnBaustelleSetEnd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.btnBaustelleSetEnd.TabIndex = 6;
            this.btnBaustelleSetEnd.Visible = false;
            // 
            // btnBaustelleSetStart
            // 
            this.btnBaustelleSetStart.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnBaustelleSetStart.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.btnBaustelleSetStart.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground;
            this.btnBaustelleSetStart.FocusCuesEnabled = false;
            this.btnBaustelleSetStart.Image = global::Baustellensicherung.Properties.Resources.Baustelle32;
            this.btnBaustelleSetStart.Location = new System.Drawing.Point(126, 245);
            this.btnBaustelleSetStart.Name = "btnBaustelleSetStart";
            this.btnBaustelleSetStart.Size = new System.Drawing.Size(36, 36);
            this.btnBaustelleSetStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.btnBaustelleSetStart.TabIndex = 5;
            this.btnBaustelleSetStart.Visible = false;
            // 
            // exPnlKartenausschnitt
            // 
            this.exPnlKartenausschnitt.CanvasColor = System.Drawing.SystemColors.Control;
            this.exPnlKartenausschnitt.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.tlpMapSettings.SetColumnSpan(this.exPnlKartenausschnitt, 3);
            this.exPnlKartenausschnitt.Controls.Add(this.btnMapClearSelection);
            this.exPnlKartenausschnitt.Controls.Add(this.btnSetScale);
            this.exPnlKartenausschnitt.Controls.Add(this.lblCurrentScale);
            this.exPnlKartenausschnitt.Controls.Add(this.rbQuerformat);
            this.exPnlKartenausschnitt.Controls.Add(this.lblMassstabHeader);
            this.exPnlKartenausschnitt.Controls.Add(this.labelX26);
            this.exPnlKartenausschnitt.Controls.Add(this.rbHochformat);
            this.exPnlKartenausschnitt.DisabledBackColor = System.Drawing.Color.Empty;
            this.exPnlKartenausschnitt.Dock = System.Windows.Forms.DockStyle.Fill;
            this.exPnlKartenausschnitt.Expanded = false;
            this.exPnlKartenausschnitt.ExpandedBounds = new System.Drawing.Rectangle(1, 258, 213, 102);
            this.exPnlKartenausschnitt.ExpandOnTitleClick = true;
            this.exPnlKartenausschnitt.HideControlsWhenCollapsed = true;
            this.exPnlKartenausschnitt.Location = new System.Drawing.Point(1, 358);
            this.exPnlKartenausschnitt.Margin = new System.Windows.Forms.Padding(0);
            this.exPnlKartenausschnitt.Name = "exPnlKartenausschnitt";
            this.exPnlKartenausschnitt.Size = new System.Drawing.Size(213, 26);
            // 
            // 
            // 
            this.exPnlKartenausschnitt.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.exPnlKartenausschnitt.Style.BackColor1.Color = System.Drawing.Color.White;
            this.exPnlKartenausschnitt.Style.BackColor2.Color = System.Drawing.Color.White;
            this.exPnlKartenausschnitt.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.exPnlKartenausschnitt.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
            this.exPnlKartenausschnitt.Style.GradientAngle = 90;
            this.exPnlKartenausschnitt.TabIndex = 59;
            this.exPnlKartenausschnitt.TitleStyle.Alignment = System.Drawing.StringAlignment.Center;
            this.exPnlKartenausschnitt.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.exPnlKartenausschnitt.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner;
            this.exPnlKartenausschnitt.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.exPnlKartenausschnitt.TitleStyle.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.exPnlKartenausschnitt.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.exPnlKartenausschnitt.TitleStyle.GradientAngle = 90;
            this.exPnlKartenausschnitt.TitleText = "2. Kartenausschnitt wählen";
            this.exPnlKartenausschnitt.ExpandedChanged += new ExpandChangeEventHandler(this.exPnlKartenausschnitt_ExpandedChanged);

            // 
            // btnMapClearSelection
            // 
            this.btnMapClearSelection.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnMapClearSelection.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnMapClearSelection.FocusCuesEnabled = false;
            this.btnMapClearSelection.Image = global::Baustellensicherung.Properties.Resources.delete16x16;
            this.btnMapClearSelection.Location = new System.Drawing.Point(124, 75);
            this.btnMapClearSelection.Name = "btnMapClearSelection";
            this.btnMapClearSelection.Size = new System.Drawing.Size(81, 22);
            this.btnMapClearSelection.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.superTooltip.SetSuperTooltip(this.btnMapClearSelection, new DevComponents.DotNetBar.SuperTooltipInfo("Kartenauschnitt löschen", "", "Klicken Sie hier, um den aktuellen Kartenausschnitt zu entfernen.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow));
            this.btnMapClearSelection.TabIndex = 8;
            this.btnMapClearSelection.Text = "Löschen";
            this.btnMapClearSelection.Click += new System.EventHandler(this.btnMapClearSelection_Click);
            // 
            // btnSetScale
            // 
            this.btnSetScale.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnSetScale.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnSetScale.Enabled = false;
            this.btnSetScale.FocusCuesEnabled = false;
            this.btnSetScale.Image = global::Baustellensicherung.Properties.Resources.SetScale16;
            this.btnSetScale.Location = new System.Drawing.Point(5, 75);
            this.btnSetScale.Name = "btnSetScale";
            this.btnSetScale.Size = new System.Drawing.Size(110, 22);
            this.btnSetScale.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.superTooltip.SetSuperTooltip(this.btnSetScale, new DevComponents.DotNetBar.SuperTooltipInfo("Maßstab manuell setzen", "", "Klicken Sie hier, um den Maßstab einzugeben, der Kartenausschnitt wird entsprechend angepasst.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow));
            this.btnSetScale.TabIndex = 8;
            this.btnSetScale.Text = "Maßstab setzen";
            this.btnSetScale.Click += new System.EventHandler(this.btnSetScale_Click);
            // 
            // lblCurrentScale
            // 
            this.lblCurrentScale.AutoSize = true;
            this.lblCurrentScale.BackColor = System.Drawing.Color.Transparent;
            this.lblCurrentScale.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblCurrentScale.Location = new System.Drawing.Point(68, 54);
            this.lblCurrentScale.Name = "lblCurrentScale";
            this.lblCurrentScale.Size = new System.Drawing.Size(6, 15);
            this.superTooltip.SetSuperTooltip(this.lblCurrentScale, new DevComponents.DotNetBar.SuperTooltipInfo("Maßstab", "", "Der Maßstab der Karte abhängig von der aktuellen Auswahl.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow));
            this.lblCurrentScale.TabIndex = 7;
            this.lblCurrentScale.Text = "-";
            // 
            // rbQuerformat
            // 
            this.rbQuerformat.AutoSize = true;
            this.rbQuerformat.BackColor = System.Drawing.Color.Transparent;
            this.rbQuerformat.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbQuerformat.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbQuerformat.FocusCuesEnabled = false;
            this.rbQuerformat.Location = new System.Drawing.Point(137, 33);
            this.rbQuerformat.Name = "rbQuerformat";
            this.rbQuerformat.Size = new System.Drawing.Size(78, 15);
            this.rbQuerformat.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.rbQuerformat.TabIndex = 58;
            this.rbQuerformat.Text = "Querformat";
            // 
            // lblMassstabHeader
            // 
            this.lblMassstabHeader.AutoSize = true;
            this.lblMassstabHeader.BackColor = System.Drawing.Color.Transparent;
            this.lblMassstabHeader.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblMassstabHeader.Location = new System.Drawing.Point(5, 54);
            this.lblMassstabHeader.Name = "lblMassstabHeader";
            this.lblMassstabHeader.Size = new System.Drawing.Size(48, 15);
            this.lblMassstabHeader.TabIndex = 7;
            this.lblMassstabHeader.Text = "Maßstab:";
            // 
            // labelX26
            // 
            this.labelX26.AutoSize = true;
            this.labelX26.BackColor = System.Drawing.Color.Transparent;
            this.labelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX26.Location = new System.Drawing.Point(5, 33);
            this.labelX26.Name = "labelX26";
            this.labelX26.Size = new System.Drawing.Size(40, 15);
            this.labelX26.TabIndex = 7;
            this.labelX26.Text = "Format:";
            // 
            // rbHochformat
            // 
            this.rbHochformat.AutoSize = true;
            this.rbHochformat.BackColor = System.Drawing.Color.Transparent;
            this.rbHochformat.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbHochformat.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbHochformat.Checked = true;
            this.rbHochformat.CheckState = System.Windows.Forms.CheckState.Checked;
            this.rbHochformat.CheckValue = "Y";
            this.rbHochformat.FocusCuesEnabled = false;
            this.rbHochformat.Location = new System.Drawing.Point(52, 33);
            this.rbHochformat.Name = "rbHochformat";
            this.rbHochformat.Size = new System.Drawing.Size(79, 15);
            this.rbHochformat.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.rbHochformat.TabIndex = 58;
            this.rbHochformat.Text = "Hochformat";
            this.rbHochformat.CheckedChanged += new System.EventHandler(this.rbHochformat_CheckedChanged);
            // 
            // btnZoomIn
            // 
            this.btnZoomIn.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnZoomIn.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.btnZoomIn.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            this.btnZoomIn.FocusCuesEnabled = false;
            this.btnZoomIn.Image = global::Baustellensicherung.Properties.Resources.zoom_in;
            this.btnZoomIn.Location = new System.Drawing.Point(64, 31);
            this.btnZoomIn.Name = "btnZoomIn";
            this.btnZoomIn.Size = new System.Drawing.Size(66, 22);
            this.btnZoomIn.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.btnZoomIn.TabIndex = 8;
            this.btnZoomIn.Text = "Zoom +";
            this.btnZoomIn.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnZoomIn.Click += new System.EventHandler(this.btnZoomInMap_Click);
            // 
            // tlpMap
            // 
            this.tlpMap.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tlpMap.BackColor = System.Drawing.Color.White;
            this.tlpMap.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single;
            this.tlpMap.ColumnCount = 14;
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tlpMap.Controls.Add(this.label1, 0, 0);
            this.tlpMap.Controls.Add(this.diVonKM, 1, 0);
            this.tlpMap.Controls.Add(this.labelX13, 11, 0);
            this.tlpMap.Controls.Add(this.lblHelpBis, 12, 0);
            this.tlpMap.Controls.Add(this.tbKreuzungFrom, 10, 0);
            this.tlpMap.Controls.Add(this.tbKreuzungTo, 13, 0);
            this.tlpMap.Controls.Add(this.lblHelpVon, 9, 0);
            this.tlpMap.Controls.Add(this.labelX4, 8, 0);
            this.tlpMap.Controls.Add(this.labelX21, 2, 0);
            this.tlpMap.Controls.Add(this.diBisKM, 3, 0);
            this.tlpMap.Controls.Add(this.labelX22, 4, 0);
            this.tlpMap.Controls.Add(this.iiHausnummerFrom, 5, 0);
            this.tlpMap.Controls.Add(this.iiHausnummerTo, 7, 0);
            this.tlpMap.Controls.Add(this.labelX24, 6, 0);
            this.tlpMap.Location = new System.Drawing.Point(3, 34);
            this.tlpMap.Name = "tlpMap";
            this.tlpMap.RowCount = 1;
            this.tlpMap.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpMap.Size = new System.Drawing.Size(973, 32);
            this.tlpMap.TabIndex = 24;
            // 
            // label1
            // 
            this.label1.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(4, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(47, 13);
            this.label1.TabIndex = 62;
            this.label1.Text = "KM von:";
            // 
            // labelX13
            // 
            this.labelX13.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX13.AutoSize = true;
            this.labelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX13.Location = new System.Drawing.Point(771, 8);
            this.labelX13.Name = "labelX13";
            this.labelX13.Size = new System.Drawing.Size(21, 15);
            this.labelX13.TabIndex = 8;
            this.labelX13.Text = "Bis:";
            // 
            // labelX4
            // 
            this.labelX4.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX4.AutoSize = true;
            this.labelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX4.Location = new System.Drawing.Point(562, 8);
            this.labelX4.Name = "labelX4";
            this.labelX4.Size = new System.Drawing.Size(25, 15);
            this.labelX4.TabIndex = 8;
            this.labelX4.Text = "Von:";
            // 
            // labelX21
            // 
            this.labelX21.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX21.AutoSize = true;
            this.labelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX21.Location = new System.Drawing.Point(145, 8);
            this.labelX21.Name = "labelX21";
            this.labelX21.Size = new System.Drawing.Size(39, 15);
            this.labelX21.TabIndex = 8;
            this.labelX21.Text = "KM bis:";
            // 
            // labelX22
            // 
            this.labelX22.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX22.AutoSize = true;
            this.labelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX22.Location = new System.Drawing.Point(278, 8);
            this.labelX22.Name = "labelX22";
            this.labelX22.Size = new System.Drawing.Size(65, 15);
            this.labelX22.TabIndex = 8;
            this.labelX22.Text = "Hausnr. von:";
            // 
            // labelX24
            // 
            this.labelX24.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX24.AutoSize = true;
            this.labelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX24.Location = new System.Drawing.Point(422, 8);
            this.labelX24.Name = "labelX24";
            this.labelX24.Size = new System.Drawing.Size(61, 15);
            this.labelX24.TabIndex = 8;
            this.labelX24.Text = "Hausnr. bis:";
            // 
            // map
            // 
            this.map.AllowDrop = true;
            this.map.AllowMeasuring = true;
            this.map.AllowPDFSelection = false;
            this.map.AllowSelection = false;
            this.map.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.map.Bearing = 0F;
            this.map.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.map.CanDragMap = true;
            this.map.CustomScaleFontBold = new Font("Arial", 10F, FontStyle.Bold);
            this.map.CustomScalePosition = MapScalePosition.Lower_right;
            this.map.DrawInnerPDFSelection = false;
            this.map.DrawPDFHoles = false;
            this.map.DrawPDFLegend = false;
            this.map.DrawPDFPageNumberAndFormat = false;
            this.map.DrawPDFPlankopf = false;
            this.map.DrawPDFSizeInCM = false;
            this.map.EmptyTileColor = System.Drawing.Color.Navy;
            this.map.FillUnselectedArea = false;
            this.map.GrayScaleMode = false;
            this.map.HelperLineOption = GMap.NET.WindowsForms.HelperLineOptions.DontShowHelperLines;
            this.map.IsMouseOverOffsetBarPart = false;
            this.map.LeftMouseSelection = false;
            this.map.LegendHeightCm = 5F;
            this.map.LegendWidthCm = 5F;
            this.map.LevelsKeepInMemmory = 5;
            this.map.Location = new System.Drawing.Point(229, 103);
            this.map.MarkersEnabled = true;
            this.map.MaxZoom = 19;
            this.map.MinZoom = 1;
            this.map.MinZoomLevelForOffsetBars = 10;
            this.map.MouseWheelZoomType = GMap.NET.MouseWheelZoomType.MousePositionAndCenter;
            this.map.Name = "map";
            this.map.NegativeMode = false;
            this.map.PDFSelectionSizeInCm = new System.Drawing.SizeF(26.7F, 17F);
            this.map.PDFSelectionSizeInInch = new System.Drawing.SizeF(10.51595F, 6.695549F);
            this.map.PlaKopfHeightCm = 4.9F;
            this.map.PlanKopfWidthCm = 10.5F;
            this.map.PolygonsEnabled = true;
            this.map.RetryLoadTile = 0;
            this.map.RoutesEnabled = true;
            this.map.ScaleFactor = 1000;
            this.map.ScaleFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.map.ScaleMode = GMap.NET.WindowsForms.ScaleModes.Integer;
            this.map.SelectedAreaFillColor = System.Drawing.Color.FromArgb(((int)(((byte)(33)))), ((int)(((byte)(65)))), ((int)(((byte)(105)))), ((int)(((byte)(225)))));
            this.map.SelectedPDFOuterAreaFillColor = System.Drawing.Color.FromArgb(((int)(((byte)(20)))), ((int)(((byte)(65)))), ((int)(((byte)(105)))), ((int)(((byte)(225)))));
            this.map.SelectionCustomFormatSize = new System.Drawing.SizeF(0F, 0F);
            this.map.SelectionFormat = GMapEnhanced.SelectionPageFormat.A4;
            this.map.SelectionOrientation = GMapEnhanced.SelectionPageOrientation.Hochformat;
            this.map.SelectionSizeInPixel = new System.Drawing.Size(0, 0);
            this.map.ShowCustomScale = true;
            this.map.ShowOffsetBars = false;
            this.map.ShowTileGridLines = false;
            this.map.Size = new System.Drawing.Size(747, 397);
            this.map.TabIndex = 57;
            this.map.UnselectedAreaFillColor = System.Drawing.Color.FromArgb(((int)(((byte)(100)))), ((int)(((byte)(169)))), ((int)(((byte)(169)))), ((int)(((byte)(169)))));
            this.map.Zoom = 8D;
            this.map.ZoomToSelectedArea = false;
            this.map.OnSelectionChanged += new SelectionChanged(this.map_OnSelectionChanged);
            this.map.OnMarkerEnter += new GMap.NET.WindowsForms.MarkerEnter(this.map_OnMarkerEnter);
            this.map.OnMarkerLeave += new GMap.NET.WindowsForms.MarkerLeave(this.map_OnMarkerLeave);
            this.map.OnPositionChanged += new GMap.NET.PositionChanged(this.map_OnPositionChanged);
            this.map.MouseDown += new System.Windows.Forms.MouseEventHandler(this.map_MouseDown);
            this.map.MouseMove += new System.Windows.Forms.MouseEventHandler(this.map_MouseMove);
            this.map.MouseUp += new System.Windows.Forms.MouseEventHandler(this.map_MouseUp);
            // 
            // tableLayoutPanelFlickerFree1
            // 
            this.tableLayoutPanelFlickerFree1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tableLayoutPanelFlickerFree1.BackColor = System.Drawing.Color.White;
            this.tableLayoutPanelFlickerFree1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single;
            this.tableLayoutPanelFlickerFree1.ColumnCount = 6;
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanelFlickerFree1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.lblHelpRestfahrbahnBreite, 4, 0);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.diBreiteRestfahrbahn, 5, 0);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.lblHelpStrasseBreite, 1, 0);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.labelX42, 3, 0);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.diBreiteStrasse, 2, 0);
            this.tableLayoutPanelFlickerFree1.Controls.Add(this.labelX39, 0, 0);
            this.tableLayoutPanelFlickerFree1.Location = new System.Drawing.Point(4, 65);
            this.tableLayoutPanelFlickerFree1.Name = "tableLayoutPanelFlickerFree1";
            this.tableLayoutPanelFlickerFree1.RowCount = 1;
            this.tableLayoutPanelFlickerFree1.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tableLayoutPanelFlickerFree1.Size = new System.Drawing.Size(972, 32);
            this.tableLayoutPanelFlickerFree1.TabIndex = 22;
            // 
            // tlpMap1
            // 
            this.tlpMap1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tlpMap1.BackColor = System.Drawing.Color.White;
            this.tlpMap1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single;
            this.tlpMap1.ColumnCount = 6;
            this.tlpMap1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tlpMap1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMap1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tlpMap1.Controls.Add(this.iiPLZ, 1, 0);
            this.tlpMap1.Controls.Add(this.labelX19, 0, 0);
            this.tlpMap1.Controls.Add(this.labelX20, 2, 0);
            this.tlpMap1.Controls.Add(this.tbOrt, 3, 0);
            this.tlpMap1.Controls.Add(this.labelX1, 4, 0);
            this.tlpMap1.Controls.Add(this.tbRoadname, 5, 0);
            this.tlpMap1.Location = new System.Drawing.Point(3, 3);
            this.tlpMap1.Name = "tlpMap1";
            this.tlpMap1.RowCount = 1;
            this.tlpMap1.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpMap1.Size = new System.Drawing.Size(973, 32);
            this.tlpMap1.TabIndex = 21;
            // 
            // labelX19
            // 
            this.labelX19.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX19.AutoSize = true;
            this.labelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX19.Location = new System.Drawing.Point(4, 9);
            this.labelX19.Name = "labelX19";
            this.labelX19.Size = new System.Drawing.Size(62, 15);
            this.labelX19.TabIndex = 8;
            this.labelX19.Text = "Postleitzahl:";
            // 
            // labelX20
            // 
            this.labelX20.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX20.AutoSize = true;
            this.labelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX20.Location = new System.Drawing.Point(140, 9);
            this.labelX20.Name = "labelX20";
            this.labelX20.Size = new System.Drawing.Size(21, 15);
            this.labelX20.TabIndex = 8;
            this.labelX20.Text = "Ort:";
            // 
            // labelX1
            // 
            this.labelX1.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX1.AutoSize = true;
            this.labelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX1.Location = new System.Drawing.Point(549, 9);
            this.labelX1.Name = "labelX1";
            this.labelX1.Size = new System.Drawing.Size(39, 15);
            this.labelX1.TabIndex = 8;
            this.labelX1.Text = "Straße:";
            // 
            // tabItemMap
            // 
            this.tabItemMap.AttachedControl = this.tabPnlMap;
            this.tabItemMap.GlobalItem = false;
            this.tabItemMap.Name = "tabItemMap";
            this.tabItemMap.Text = "2. Örtlichkeit der Baustelle festlegen";
            // 
            // diYTest
            // 
            diYTest.AllowEmptyState = false;
            // 
            // 
            // 
            diYTest.BackgroundStyle.Class = "DateTimeInputBackground";
            diYTest.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            diYTest.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            diYTest.DisplayFormat = "F3";
            diYTest.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            diYTest.Increment = 0.1;
            diYTest.Location = new System.Drawing.Point(383, 40);
            diYTest.MaxValue = 19.2D;
            diYTest.MinValue = -100;
            diYTest.Name = "diYTest";
            diYTest.ShowUpDown = true;
            diYTest.Size = new System.Drawing.Size(80, 20);
            diYTest.TabIndex = 1;
            diYTest.Value = 0.1D;
            diYTest.Visible = false;
            diYTest.ValueChanged += new System.EventHandler(this.diXTest_ValueChanged);
            // 
            // diXTest
            // 
            diXTest.AllowEmptyState = false;
            // 
            // 
            // 
            diXTest.BackgroundStyle.Class = "DateTimeInputBackground";
            diXTest.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            diXTest.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            diXTest.DisplayFormat = "F3";
            diXTest.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            diXTest.Increment = 0.1;
            diXTest.Location = new System.Drawing.Point(383, 14);
            diXTest.MaxValue = 16D;
            diXTest.MinValue = -100;
            diXTest.Name = "diXTest";
            diXTest.ShowUpDown = true;
            diXTest.Size = new System.Drawing.Size(80, 20);
            diXTest.TabIndex = 1;
            diXTest.Visible = false;
            diXTest.ValueChanged += new System.EventHandler(this.diXTest_ValueChanged);
            // 
            // barHelp
            // 
            this.barHelp.AntiAlias = true;
            this.barHelp.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(229)))), ((int)(((byte)(229)))), ((int)(((byte)(229)))));
            this.barHelp.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.barHelp.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.barHelp.IsMaximized = false;
            this.barHelp.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.lblHelpBottom});
            this.barHelp.Location = new System.Drawing.Point(5, 744);
            this.barHelp.Name = "barHelp";
            this.barHelp.Size = new System.Drawing.Size(1014, 22);
            this.barHelp.Stretch = true;
            this.barHelp.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.barHelp.TabIndex = 62;
            this.barHelp.TabStop = false;
            // 
            // 
            // 
            this.lblHelpBottom.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblHelpBottom.Image = global::Baustellensicherung.Properties.Resources.Info16;
            this.lblHelpBottom.ImageTextSpacing = 3;
            this.lblHelpBottom.Name = "lblHelpBottom";
            this.lblHelpBottom.Text = "-";
            // 
            // superTooltip
            // 
            this.superTooltip.DefaultTooltipSettings = new DevComponents.DotNetBar.SuperTooltipInfo("", "", "", null, null, DevComponents.DotNetBar.eTooltipColor.System);
            this.superTooltip.HoverDelayMultiplier = 0;
            this.superTooltip.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.superTooltip.ShowTooltipForFocusedControl = false;
            this.superTooltip.ShowTooltipImmediately = true;
            this.superTooltip.TooltipDuration = 600;
            // 
            // openFileDialog
            // 
            this.openFileDialog.Filter = "RENBEDOR-ABS Datei (*.abs)|*.abs";
            this.openFileDialog.Title = "Baustellensicherungs-Datei auswählen:";

            // 
            // errorProvider
            // 
            this.errorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink;
            this.errorProvider.ContainerControl = this;
            // 
            // superTooltipWithLink
            // 
            this.superTooltipWithLink.DefaultTooltipSettings = new DevComponents.DotNetBar.SuperTooltipInfo("", "", "", null, null, DevComponents.DotNetBar.eTooltipColor.System);
            this.superTooltipWithLink.DelayTooltipHideDuration = 1000;
            this.superTooltipWithLink.HoverDelayMultiplier = 1;
            this.superTooltipWithLink.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.superTooltipWithLink.PositionBelowControl = false;
            this.superTooltipWithLink.ShowTooltipForFocusedControl = false;
            this.superTooltipWithLink.ShowTooltipImmediately = true;
            this.superTooltipWithLink.TooltipDuration = 60;
            this.superTooltipWithLink.MarkupLinkClick += new DevComponents.DotNetBar.MarkupLinkClickEventHandler(this.superTooltip_MarkupLinkClick);
            // 
            // ribbonBarInfo
            // 
            this.ribbonBarInfo.AutoOverflowEnabled = true;
            this.ribbonBarInfo.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarInfo.ContainerControlProcessDialogKey = true;
            this.ribbonBarInfo.Dock = System.Windows.Forms.DockStyle.Left;
            this.ribbonBarInfo.DragDropSupport = true;
            this.ribbonBarInfo.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer3,
            this.itemContainer4});
            this.ribbonBarInfo.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarInfo.Location = new System.Drawing.Point(3, 0);
            this.ribbonBarInfo.Name = "ribbonBarInfo";
            this.ribbonBarInfo.Size = new System.Drawing.Size(142, 104);
            this.ribbonBarInfo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.ribbonBarInfo.TabIndex = 0;
            this.ribbonBarInfo.Text = "Info";
            this.ribbonBarInfo.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarInfo.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // itemContainer3
            // 
            // 
            // 
            // 
            this.itemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer3.BeginGroup = true;
            this.itemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer3.Name = "itemContainer3";
            this.itemContainer3.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnInfoHomepage,
            this.btnInfoAGBs,
            this.btnInfoKontakt});
            // 
            // 
            // 
            this.itemContainer3.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.itemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // btnInfoHomepage
            // 
            this.btnInfoHomepage.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnInfoHomepage.Image = global::Baustellensicherung.Properties.Resources.picWebPage16;
            this.btnInfoHomepage.Name = "btnInfoHomepage";
            this.btnInfoHomepage.Text = "Homepage";
            this.btnInfoHomepage.Click += new System.EventHandler(this.btnInfoHomepage_Click);
            // 
            // btnInfoAGBs
            // 
            this.btnInfoAGBs.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnInfoAGBs.Image = global::Baustellensicherung.Properties.Resources.AGBs;
            this.btnInfoAGBs.Name = "btnInfoAGBs";
            this.btnInfoAGBs.Text = "AGBs";
            this.btnInfoAGBs.Click += new System.EventHandler(this.btnInfoAGBs_Click);
            // 
            // btnInfoKontakt
            // 
            this.btnInfoKontakt.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnInfoKontakt.Image = global::Baustellensicherung.Properties.Resources.picMail16;
            this.btnInfoKontakt.Name = "btnInfoKontakt";
            this.btnInfoKontakt.Text = "Kontakt";
            this.btnInfoKontakt.Click += new System.EventHandler(this.btnInfoKontakt_Click);
            // 
            // itemContainer4
            // 
            // 
            // 
            // 
            this.itemContainer4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer4.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer4.Name = "itemContainer4";
            this.itemContainer4.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnInfoHilfe,
            this.btnInfoInfo});
            // 
            // 
            // 
            this.itemContainer4.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.itemContainer4.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // btnInfoHilfe
            // 
            this.btnInfoHilfe.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnInfoHilfe.Image = global::Baustellensicherung.Properties.Resources.picHelp16;
            this.btnInfoHilfe.Name = "btnInfoHilfe";
            this.btnInfoHilfe.Text = "Hilfe";
            this.btnInfoHilfe.Click += new System.EventHandler(this.btnInfoHilfe_Click);
            // 
            // btnInfoInfo
            // 
            this.btnInfoInfo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnInfoInfo.Image = global::Baustellensicherung.Properties.Resources.picInfo16;
            this.btnInfoInfo.Name = "btnInfoInfo";
            this.btnInfoInfo.Text = "Info";
            this.btnInfoInfo.Click += new System.EventHandler(this.btnInfoInfo_Click);
            // 
            // ribbonBarRENBEDOR
            // 
            this.ribbonBarRENBEDOR.AutoOverflowEnabled = true;
            this.ribbonBarRENBEDOR.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarRENBEDOR.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarRENBEDOR.ContainerControlProcessDialogKey = true;
            this.ribbonBarRENBEDOR.Dock = System.Windows.Forms.DockStyle.Left;
            this.ribbonBarRENBEDOR.DragDropSupport = true;
            this.ribbonBarRENBEDOR.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnRENBEDORSendProblem,
            this.btnRENBEDORServicebereichAbo,
            this.itemContainer1,
            this.btnRENBEDORPublikationen,
            this.btnFSVRVE,
            this.btnFSVRVS,
            this.itemContainer2,
            this.btnRENBEDOROrganisation});
            this.ribbonBarRENBEDOR.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F";
            this.ribbonBarRENBEDOR.Location = new System.Drawing.Point(3, 0);
            this.ribbonBarRENBEDOR.Name = "ribbonBarRENBEDOR";
            this.ribbonBarRENBEDOR.Size = new System.Drawing.Size(802, 104);
            this.ribbonBarRENBEDOR.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007;
            this.ribbonBarRENBEDOR.TabIndex = 0;
            this.ribbonBarRENBEDOR.Text = "RENBEDOR";
            this.ribbonBarRENBEDOR.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarRENBEDOR.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarRENBEDOR.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle;
            // 
            // btnRENBEDORSendProblem
            // 
            this.btnRENBEDORSendProblem.BeginGroup = true;
            this.btnRENBEDORSendProblem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnRENBEDORSendProblem.Image = global::Baustellensicherung.Properties.Resources.Warning24;
            this.btnRENBEDORSendProblem.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnRENBEDORSendProblem.Name = "btnRENBEDORSendProblem";
            this.btnRENBEDORSendProblem.SubItemsExpandWidth = 14;
            this.btnRENBEDORSendProblem.Text = "Problemmeldung\r\nsenden";
            this.btnRENBEDORSendProblem.Click += new System.EventHandler(this.btnRENBEDORSendProblem_Click);
            // 
            // btnRENBEDORServicebereichAbo
            // 
            this.btnRENBEDORServicebereichAbo.BeginGroup = true;
            this.btnRENBEDORServicebereichAbo.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnRENBEDORServicebereichAbo.Image = global::Baustellensicherung.Properties.Resources.picTools32;
            this.btnRENBEDORServicebereichAbo.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnRENBEDORServicebereichAbo.Name = "btnRENBEDORServicebereichAbo";
            this.btnRENBEDORServicebereichAbo.SubItemsExpandWidth = 14;
            this.btnRENBEDORServicebereichAbo.Tag = "ServiceAbo";
            this.btnRENBEDORServicebereichAbo.Text = "Servicebereich\r\nAbo";
            this.btnRENBEDORServicebereichAbo.Click += new System.EventHandler(this.btnRENBEDOROpenLink_Click);
            // 
            // itemContainer1
            // 
            // 
            // 
            // 
            this.itemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer1.Name = "itemContainer1";
            this.itemContainer1.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnRENBEDORNewsletter,
            this.btnRENBEDORShop,
            this.btnRENBEDORVeranstaltungen});
            // 
            // 
            // 
            this.itemContainer1.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            this.itemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer1.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle;
            // 
            // btnRENBEDORNewsletter
            // 
            this.btnRENBEDORNewsletter.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnRENBEDORNewsletter.Image = global::Baustellensicherung.Properties.Resources.picNews16;
            this.btnRENBEDORNewsletter.Name = "btnRENBEDORNewsletter";
            this.btnRENBEDORNewsletter.Tag = "Newsletter";
            this.btnRENBEDORNewsletter.Text = "Newsletter";
            this.btnRENBEDORNewsletter.Click += new System.EventHandler(this.btnRENBEDOROpenLink_Click);
            // 
            // btnRENBEDORShop
            // 
            this.btnRENBEDORShop.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnRENBEDORShop.Image = global::Baustellensicherung.Properties.Resources.picShoppingCart16;
            this.btnRENBEDORShop.Name = "btnRENBEDORShop";
            this.btnRENBEDORShop.Tag = "Shop";
            this.btnRENBEDORShop.Text = "Shop";
            this.btnRENBEDORShop.Click += new System.EventHandler(this.btnRENBEDOROpenLink_Click);
            // 
            // btnRENBEDORVeranstaltungen
            // 
            this.btnRENBEDORVeranstaltungen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnRENBEDORVeranstaltungen.Image = global::Baustellensicherung.Properties.Resources.picEmployees16;
            this.btnRENBEDORVeranstaltungen.Name = "btnRENBEDORVeranstaltungen";
            this.btnRENBEDORVeranstaltungen.Tag = "Veranstaltungen";
            this.btnRENBEDORVeranstaltungen.Text = "Veranstaltungen";
            this.btnRENBEDORVeranstaltungen.Click += new System.EventHandler(this.btnRENBEDOROpenLink_Click);
            // 
            // btnRENBEDORPublikationen
            // 
            this.btnRENBEDORPublikationen.BeginGroup = true;
            this.btnRENBEDORPublikationen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnRENBEDORPublikationen.Image = global::Baustellensicherung.Properties.Resources.picBook32;
            this.btnRENBEDORPublikationen.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnRENBEDORPublikationen.Name = "btnRENBEDORPublikationen";
            this.btnRENBEDORPublikationen.SubItemsExpandWidth = 14;
            this.btnRENBEDORPublikationen.Tag = "Publikationen";
            this.btnRENBEDORPublikationen.Text = "Publikationen";
            this.btnRENBEDORPublikationen.Click += new System.EventHandler(this.btnRENBEDOROpenLink_Click);
            // 
            // btnFSVRVE
            // 
            this.btnFSVRVE.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
        }
        #endregion
    }
}
