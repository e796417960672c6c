/*
 * Sets layout, items, tooltips and change handlers for the site-detail combos, junction panels and
 * map settings controls; most start hidden.
 */
using SydeLio;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Rendering;
using GMap.NET;
using GMap.NET.MapProviders;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using GMap.NET.WindowsForms.ToolTips;
using Svg;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;

namespace Baustellensicherung
{
	public partial class PlanGenerationForm : Office2007RibbonForm
	{
		/// <summary>
		/// Only assigns properties and subscribes handlers, so every referenced control must
		/// already be constructed before this runs.
		/// </summary>
		private void InitializeComponentPart4()
		{
            DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable superTabPanelColorTable1 = new DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable();
            DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable superTabPanelItemColorTable1 = new DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable();
            DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable superTabLinearGradientColorTable1 = new DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable();
            this.cbUmleitungVorrangaenderung.CheckedChanged += new System.EventHandler(this.cbUmleitungVorrangaenderung_CheckedChanged);
            // labelX5
            this.labelX5.AutoSize = true;
            this.labelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX5.Location = new System.Drawing.Point(26, 5);
            this.labelX5.Name = "labelX5";
            this.labelX5.Size = new System.Drawing.Size(53, 15);
            this.labelX5.TabIndex = 7;
            this.labelX5.Text = "Regelung:";
            // labelX2
            this.labelX2.AutoSize = true;
            this.labelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX2.Location = new System.Drawing.Point(26, 5);
            this.labelX2.Name = "labelX2";
            this.labelX2.Size = new System.Drawing.Size(53, 15);
            this.labelX2.TabIndex = 7;
            this.labelX2.Text = "Regelung:";
            // comboUmleitung
            this.comboUmleitung.DisplayMember = "Text";
            this.comboUmleitung.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboUmleitung.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboUmleitung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboUmleitung.DropDownWidth = 435;
            this.comboUmleitung.FocusCuesEnabled = false;
            this.comboUmleitung.ForeColor = System.Drawing.Color.Black;
            this.comboUmleitung.FormattingEnabled = true;
            this.comboUmleitung.ItemHeight = 14;
            this.comboUmleitung.Items.AddRange(new object[] {
            this.ciU1,
            this.ciU2,
            this.ciU3,
            this.ciU4});
            this.comboUmleitung.Location = new System.Drawing.Point(3, 177);
            this.comboUmleitung.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.comboUmleitung.Name = "comboUmleitung";
            this.comboUmleitung.Size = new System.Drawing.Size(253, 20);
            this.comboUmleitung.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.comboUmleitung.TabIndex = 10;
            this.comboUmleitung.Visible = false;
            this.comboUmleitung.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboUmleitung.WatermarkFont = new System.Drawing.Font("Microsoft Sans Serif", 6.75F);
            this.comboUmleitung.WatermarkText = "Art der Umleitung auswählen";
            this.comboUmleitung.SelectedIndexChanged += new System.EventHandler(this.comboUmleitung_SelectedIndexChanged);
            this.comboUmleitung.VisibleChanged += new System.EventHandler(this.comboUmleitung_VisibleChanged);
            // comboDauer
            this.comboDauer.DisplayMember = "Text";
            this.comboDauer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboDauer.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboDauer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboDauer.FocusCuesEnabled = false;
            this.comboDauer.ForeColor = System.Drawing.Color.Black;
            this.comboDauer.FormattingEnabled = true;
            this.comboDauer.ItemHeight = 14;
            this.comboDauer.Items.AddRange(new object[] {
            this.ciLongDuration,
            this.ciShortDuration});
            this.comboDauer.Location = new System.Drawing.Point(3, 57);
            this.comboDauer.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.comboDauer.Name = "comboDauer";
            this.comboDauer.Size = new System.Drawing.Size(253, 20);
            this.comboDauer.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.superTooltip.SetSuperTooltip(this.comboDauer, new DevComponents.DotNetBar.SuperTooltipInfo("Erklärung zur Dauer nach RVS 05.05.41 (Sept. 2012)", "", "|| KURZZEITARBEITEN:\r\n< 3 stationäre Baustellenarbeitstage / Woche mit < 1,5 Stun" +
        "den/Tag\r\nnicht geeignet: Autobahnen, Schnellstraßen und Kraftfahrstraßen\r\n|| LAN" +
        "GZEITARBEITEN:\r\n> 3 stationäre Baustellenarbeitstage / Woche oder >1,5 Stunden /" +
        " Tag\r\nnicht geeignet: Autobahnen, Schnellstraßen und Kraftfahrstraßen", null, null, DevComponents.DotNetBar.eTooltipColor.Gray, true, false, new System.Drawing.Size(500, 180)));
            this.comboDauer.TabIndex = 2;
            this.comboDauer.Visible = false;
            this.comboDauer.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboDauer.WatermarkText = "Dauer der Baustellenarbeiten auswählen";
            this.comboDauer.SelectedIndexChanged += new System.EventHandler(this.comboDauer_SelectedIndexChanged);
            // comboFussRadweg
            this.comboFussRadweg.DisplayMember = "Text";
            this.comboFussRadweg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboFussRadweg.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboFussRadweg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboFussRadweg.DropDownWidth = 435;
            this.comboFussRadweg.FocusCuesEnabled = false;
            this.comboFussRadweg.ForeColor = System.Drawing.Color.Black;
            this.comboFussRadweg.FormattingEnabled = true;
            this.comboFussRadweg.ItemHeight = 14;
            this.comboFussRadweg.Items.AddRange(new object[] {
            this.ciGR1,
            this.ciGR2,
            this.ciGR3,
            this.ciGR4,
            this.ciGR5,
            this.ciGR6});
            this.comboFussRadweg.Location = new System.Drawing.Point(3, 559);
            this.comboFussRadweg.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.comboFussRadweg.Name = "comboFussRadweg";
            this.comboFussRadweg.Size = new System.Drawing.Size(253, 20);
            this.comboFussRadweg.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.comboFussRadweg.TabIndex = 10;
            this.comboFussRadweg.Visible = false;
            this.comboFussRadweg.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboFussRadweg.WatermarkFont = new System.Drawing.Font("Microsoft Sans Serif", 6.75F);
            this.comboFussRadweg.WatermarkText = "Verkehrsführung Fußgänger/Radfahrer auswählen";
            this.comboFussRadweg.SelectedIndexChanged += new System.EventHandler(this.comboFussRadweg_SelectedIndexChanged);
            // pnlRegelungEinmuendungLinks
            this.pnlRegelungEinmuendungLinks.Controls.Add(this.rbEinmuendungLinksAmpel);
            this.pnlRegelungEinmuendungLinks.Controls.Add(this.rbEinmuendungLinksVZ);
            this.pnlRegelungEinmuendungLinks.Controls.Add(this.labelX5);
            this.pnlRegelungEinmuendungLinks.Controls.Add(this.tbRoadnameLeft);
            this.pnlRegelungEinmuendungLinks.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlRegelungEinmuendungLinks.Location = new System.Drawing.Point(0, 454);
            this.pnlRegelungEinmuendungLinks.Margin = new System.Windows.Forms.Padding(0);
            this.pnlRegelungEinmuendungLinks.Name = "pnlRegelungEinmuendungLinks";
            this.pnlRegelungEinmuendungLinks.Size = new System.Drawing.Size(259, 50);
            this.pnlRegelungEinmuendungLinks.TabIndex = 12;
            this.pnlRegelungEinmuendungLinks.Visible = false;
            // rbEinmuendungLinksAmpel
            this.rbEinmuendungLinksAmpel.AutoSize = true;
            this.rbEinmuendungLinksAmpel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbEinmuendungLinksAmpel.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbEinmuendungLinksAmpel.Enabled = false;
            this.rbEinmuendungLinksAmpel.FocusCuesEnabled = false;
            this.rbEinmuendungLinksAmpel.Location = new System.Drawing.Point(189, 5);
            this.rbEinmuendungLinksAmpel.Name = "rbEinmuendungLinksAmpel";
            this.rbEinmuendungLinksAmpel.Size = new System.Drawing.Size(54, 15);
            this.rbEinmuendungLinksAmpel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.rbEinmuendungLinksAmpel.TabIndex = 1;
            this.rbEinmuendungLinksAmpel.Text = "Ampel";
            // rbEinmuendungLinksVZ
            this.rbEinmuendungLinksVZ.AutoSize = true;
            this.rbEinmuendungLinksVZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbEinmuendungLinksVZ.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbEinmuendungLinksVZ.Checked = true;
            this.rbEinmuendungLinksVZ.CheckState = System.Windows.Forms.CheckState.Checked;
            this.rbEinmuendungLinksVZ.CheckValue = "Y";
            this.rbEinmuendungLinksVZ.Enabled = false;
            this.rbEinmuendungLinksVZ.FocusCuesEnabled = false;
            this.rbEinmuendungLinksVZ.Location = new System.Drawing.Point(79, 5);
            this.rbEinmuendungLinksVZ.Name = "rbEinmuendungLinksVZ";
            this.rbEinmuendungLinksVZ.Size = new System.Drawing.Size(104, 15);
            this.rbEinmuendungLinksVZ.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.rbEinmuendungLinksVZ.TabIndex = 0;
            this.rbEinmuendungLinksVZ.Text = "Verkehrszeichen";
            this.rbEinmuendungLinksVZ.CheckedChanged += new System.EventHandler(this.SetNewPlanCombination);
            // tbRoadnameLeft
            this.tbRoadnameLeft.BackColor = System.Drawing.Color.White;
            this.tbRoadnameLeft.Border.Class = "TextBoxBorder";
            this.tbRoadnameLeft.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbRoadnameLeft.DisabledBackColor = System.Drawing.Color.White;
            this.tbRoadnameLeft.ForeColor = System.Drawing.Color.Black;
            this.tbRoadnameLeft.Location = new System.Drawing.Point(26, 26);
            this.tbRoadnameLeft.MaxLength = 35;
            this.tbRoadnameLeft.Name = "tbRoadnameLeft";
            this.tbRoadnameLeft.ShortcutsEnabled = false;
            this.tbRoadnameLeft.Size = new System.Drawing.Size(229, 20);
            this.tbRoadnameLeft.TabIndex = 2;
            this.tbRoadnameLeft.WatermarkText = "Straßennamen eingeben";
            this.tbRoadnameLeft.TextChanged += new System.EventHandler(this.RedrawPlan_OnValueChanged);
            // pnlFussnotenHeader
            this.pnlFussnotenHeader.CanvasColor = System.Drawing.SystemColors.Control;
            this.pnlFussnotenHeader.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.pnlFussnotenHeader.DisabledBackColor = System.Drawing.Color.Empty;
            this.pnlFussnotenHeader.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.pnlFussnotenHeader.Location = new System.Drawing.Point(0, 584);
            this.pnlFussnotenHeader.Margin = new System.Windows.Forms.Padding(0);
            this.pnlFussnotenHeader.Name = "pnlFussnotenHeader";
            this.pnlFussnotenHeader.Size = new System.Drawing.Size(259, 22);
            this.pnlFussnotenHeader.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.pnlFussnotenHeader.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.pnlFussnotenHeader.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.pnlFussnotenHeader.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.pnlFussnotenHeader.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.pnlFussnotenHeader.Style.GradientAngle = 90;
            this.pnlFussnotenHeader.TabIndex = 13;
            this.pnlFussnotenHeader.Text = "Optionen für Regelpläne";
            // cbArbeitsstelleInAbzweigenderStrasse
            this.cbArbeitsstelleInAbzweigenderStrasse.AutoSize = true;
            this.cbArbeitsstelleInAbzweigenderStrasse.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbArbeitsstelleInAbzweigenderStrasse.FocusCuesEnabled = false;
            this.cbArbeitsstelleInAbzweigenderStrasse.Location = new System.Drawing.Point(3, 334);
            this.cbArbeitsstelleInAbzweigenderStrasse.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.cbArbeitsstelleInAbzweigenderStrasse.Name = "cbArbeitsstelleInAbzweigenderStrasse";
            this.cbArbeitsstelleInAbzweigenderStrasse.Size = new System.Drawing.Size(202, 15);
            this.cbArbeitsstelleInAbzweigenderStrasse.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbArbeitsstelleInAbzweigenderStrasse.TabIndex = 1;
            this.cbArbeitsstelleInAbzweigenderStrasse.Text = "Arbeitsstelle in abzweigender Straße";
            this.cbArbeitsstelleInAbzweigenderStrasse.Visible = false;
            this.cbArbeitsstelleInAbzweigenderStrasse.CheckedChanged += new System.EventHandler(this.SetNewPlanCombination);
            // pnlRegelungEinmuendungRechts
            this.pnlRegelungEinmuendungRechts.Controls.Add(this.rbEinmuendungRechtsAmpel);
            this.pnlRegelungEinmuendungRechts.Controls.Add(this.rbEinmuendungRechtsVZ);
            this.pnlRegelungEinmuendungRechts.Controls.Add(this.labelX2);
            this.pnlRegelungEinmuendungRechts.Controls.Add(this.tbRoadnameRight);
            this.pnlRegelungEinmuendungRechts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlRegelungEinmuendungRechts.Location = new System.Drawing.Point(0, 379);
            this.pnlRegelungEinmuendungRechts.Margin = new System.Windows.Forms.Padding(0);
            this.pnlRegelungEinmuendungRechts.Name = "pnlRegelungEinmuendungRechts";
            this.pnlRegelungEinmuendungRechts.Size = new System.Drawing.Size(259, 50);
            this.pnlRegelungEinmuendungRechts.TabIndex = 11;
            this.pnlRegelungEinmuendungRechts.Visible = false;
            // rbEinmuendungRechtsAmpel
            this.rbEinmuendungRechtsAmpel.AutoSize = true;
            this.rbEinmuendungRechtsAmpel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbEinmuendungRechtsAmpel.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbEinmuendungRechtsAmpel.Enabled = false;
            this.rbEinmuendungRechtsAmpel.FocusCuesEnabled = false;
            this.rbEinmuendungRechtsAmpel.Location = new System.Drawing.Point(189, 5);
            this.rbEinmuendungRechtsAmpel.Name = "rbEinmuendungRechtsAmpel";
            this.rbEinmuendungRechtsAmpel.Size = new System.Drawing.Size(54, 15);
            this.rbEinmuendungRechtsAmpel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.rbEinmuendungRechtsAmpel.TabIndex = 1;
            this.rbEinmuendungRechtsAmpel.Text = "Ampel";
            // rbEinmuendungRechtsVZ
            this.rbEinmuendungRechtsVZ.AutoSize = true;
            this.rbEinmuendungRechtsVZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbEinmuendungRechtsVZ.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbEinmuendungRechtsVZ.Checked = true;
            this.rbEinmuendungRechtsVZ.CheckState = System.Windows.Forms.CheckState.Checked;
            this.rbEinmuendungRechtsVZ.CheckValue = "Y";
            this.rbEinmuendungRechtsVZ.Enabled = false;
            this.rbEinmuendungRechtsVZ.FocusCuesEnabled = false;
            this.rbEinmuendungRechtsVZ.Location = new System.Drawing.Point(79, 5);
            this.rbEinmuendungRechtsVZ.Name = "rbEinmuendungRechtsVZ";
            this.rbEinmuendungRechtsVZ.Size = new System.Drawing.Size(104, 15);
            this.rbEinmuendungRechtsVZ.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.rbEinmuendungRechtsVZ.TabIndex = 0;
            this.rbEinmuendungRechtsVZ.Text = "Verkehrszeichen";
            this.rbEinmuendungRechtsVZ.CheckedChanged += new System.EventHandler(this.SetNewPlanCombination);
            // tbRoadnameRight
            this.tbRoadnameRight.BackColor = System.Drawing.Color.White;
            this.tbRoadnameRight.Border.Class = "TextBoxBorder";
            this.tbRoadnameRight.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbRoadnameRight.DisabledBackColor = System.Drawing.Color.White;
            this.tbRoadnameRight.ForeColor = System.Drawing.Color.Black;
            this.tbRoadnameRight.Location = new System.Drawing.Point(26, 27);
            this.tbRoadnameRight.MaxLength = 35;
            this.tbRoadnameRight.Name = "tbRoadnameRight";
            this.tbRoadnameRight.ShortcutsEnabled = false;
            this.tbRoadnameRight.Size = new System.Drawing.Size(229, 20);
            this.tbRoadnameRight.TabIndex = 2;
            this.tbRoadnameRight.WatermarkText = "Straßennamen eingeben";
            this.tbRoadnameRight.TextChanged += new System.EventHandler(this.RedrawPlan_OnValueChanged);
            // cbEinmuendungRechts
            this.cbEinmuendungRechts.AutoSize = true;
            this.cbEinmuendungRechts.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbEinmuendungRechts.FocusCuesEnabled = false;
            this.cbEinmuendungRechts.Location = new System.Drawing.Point(3, 359);
            this.cbEinmuendungRechts.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.cbEinmuendungRechts.Name = "cbEinmuendungRechts";
            this.cbEinmuendungRechts.Size = new System.Drawing.Size(180, 15);
            this.cbEinmuendungRechts.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbEinmuendungRechts.TabIndex = 2;
            this.cbEinmuendungRechts.Text = "Einmündende Straße von rechts";
            this.cbEinmuendungRechts.Visible = false;
            this.cbEinmuendungRechts.CheckedChanged += new System.EventHandler(this.cbEinmuendungRechts_CheckedChanged);
            this.cbEinmuendungRechts.VisibleChanged += new System.EventHandler(this.cbEinmuendungRechts_VisibleChanged);
            // cbEinmuendungLinks
            this.cbEinmuendungLinks.AutoSize = true;
            this.cbEinmuendungLinks.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbEinmuendungLinks.FocusCuesEnabled = false;
            this.cbEinmuendungLinks.Location = new System.Drawing.Point(3, 434);
            this.cbEinmuendungLinks.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.cbEinmuendungLinks.Name = "cbEinmuendungLinks";
            this.cbEinmuendungLinks.Size = new System.Drawing.Size(172, 15);
            this.cbEinmuendungLinks.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbEinmuendungLinks.TabIndex = 8;
            this.cbEinmuendungLinks.Text = "Einmündende Straße von links";
            this.cbEinmuendungLinks.Visible = false;
            this.cbEinmuendungLinks.CheckedChanged += new System.EventHandler(this.cbEinmuendungLinks_CheckedChanged);
            this.cbEinmuendungLinks.VisibleChanged += new System.EventHandler(this.cbEinmuendungLinks_VisibleChanged);
            // cbGehUndRadweg
            this.cbGehUndRadweg.AutoSize = true;
            this.cbGehUndRadweg.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbGehUndRadweg.FocusCuesEnabled = false;
            this.cbGehUndRadweg.Location = new System.Drawing.Point(3, 534);
            this.cbGehUndRadweg.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.cbGehUndRadweg.Name = "cbGehUndRadweg";
            this.cbGehUndRadweg.Size = new System.Drawing.Size(164, 15);
            this.cbGehUndRadweg.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbGehUndRadweg.TabIndex = 9;
            this.cbGehUndRadweg.Text = "Geh- und Radwege betroffen";
            this.cbGehUndRadweg.Visible = false;
            this.cbGehUndRadweg.CheckedChanged += new System.EventHandler(this.cbGehUndRadweg_CheckedChanged);
            this.cbGehUndRadweg.VisibleChanged += new System.EventHandler(this.cbEinmuendungLinks_VisibleChanged);
            // cbBehelfsfahrbahn
            this.cbBehelfsfahrbahn.AutoSize = true;
            this.cbBehelfsfahrbahn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbBehelfsfahrbahn.FocusCuesEnabled = false;
            this.cbBehelfsfahrbahn.Location = new System.Drawing.Point(3, 309);
            this.cbBehelfsfahrbahn.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.cbBehelfsfahrbahn.Name = "cbBehelfsfahrbahn";
            this.cbBehelfsfahrbahn.Size = new System.Drawing.Size(171, 15);
            this.cbBehelfsfahrbahn.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbBehelfsfahrbahn.TabIndex = 5;
            this.cbBehelfsfahrbahn.Text = "Behelfsfahrbahn wird angelegt";
            this.cbBehelfsfahrbahn.Visible = false;
            this.cbBehelfsfahrbahn.CheckedChanged += new System.EventHandler(this.SetChangesMade);
            // cbOeffis
            this.cbOeffis.AutoSize = true;
            this.cbOeffis.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbOeffis.FocusCuesEnabled = false;
            this.cbOeffis.Location = new System.Drawing.Point(3, 284);
            this.cbOeffis.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.cbOeffis.Name = "cbOeffis";
            this.cbOeffis.Size = new System.Drawing.Size(195, 15);
            this.cbOeffis.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbOeffis.TabIndex = 4;
            this.cbOeffis.Text = "Öffentliche Verkehrsmittel betroffen";
            this.cbOeffis.Visible = false;
            this.cbOeffis.CheckedChanged += new System.EventHandler(this.SetChangesMade);
            // comboLage
            this.comboLage.DisplayMember = "Text";
            this.comboLage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboLage.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboLage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboLage.FocusCuesEnabled = false;
            this.comboLage.ForeColor = System.Drawing.Color.Black;
            this.comboLage.FormattingEnabled = true;
            this.comboLage.ItemHeight = 14;
            this.comboLage.Items.AddRange(new object[] {
            this.ciOrtsgebiet,
            this.ciFreiland,
            this.ciOrtUndFreiland});
            this.comboLage.Location = new System.Drawing.Point(3, 117);
            this.comboLage.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.comboLage.Name = "comboLage";
            this.comboLage.Size = new System.Drawing.Size(253, 20);
            this.comboLage.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.comboLage.TabIndex = 1;
            this.comboLage.Visible = false;
            this.comboLage.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboLage.WatermarkText = "Lage der Baustelle auswählen";
            this.comboLage.SelectedIndexChanged += new System.EventHandler(this.comboLage_SelectedIndexChanged);
            // comboWanderbaustelle
            this.comboWanderbaustelle.DisplayMember = "Text";
            this.comboWanderbaustelle.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboWanderbaustelle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboWanderbaustelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboWanderbaustelle.FocusCuesEnabled = false;
            this.comboWanderbaustelle.ForeColor = System.Drawing.Color.Black;
            this.comboWanderbaustelle.FormattingEnabled = true;
            this.comboWanderbaustelle.ItemHeight = 14;
            this.comboWanderbaustelle.Items.AddRange(new object[] {
            this.ciStationaer,
            this.ciWanderbaustelle});
            this.comboWanderbaustelle.Location = new System.Drawing.Point(3, 87);
            this.comboWanderbaustelle.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.comboWanderbaustelle.Name = "comboWanderbaustelle";
            this.comboWanderbaustelle.Size = new System.Drawing.Size(253, 20);
            this.comboWanderbaustelle.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.comboWanderbaustelle.TabIndex = 0;
            this.comboWanderbaustelle.Visible = false;
            this.comboWanderbaustelle.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboWanderbaustelle.WatermarkText = "Art der Baustelle auswählen";
            this.comboWanderbaustelle.SelectedIndexChanged += new System.EventHandler(this.comboWanderbaustelle_SelectedIndexChanged);
            // comboRoadType
            this.comboRoadType.DisplayMember = "Text";
            this.comboRoadType.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboRoadType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboRoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboRoadType.FocusCuesEnabled = false;
            this.comboRoadType.ForeColor = System.Drawing.Color.Black;
            this.comboRoadType.FormattingEnabled = true;
            this.comboRoadType.ItemHeight = 14;
            this.comboRoadType.Items.AddRange(new object[] {
            this.ciLandstrasse,
            this.ciGueterweg});
            this.comboRoadType.Location = new System.Drawing.Point(3, 3);
            this.comboRoadType.Name = "comboRoadType";
            this.comboRoadType.Size = new System.Drawing.Size(253, 20);
            this.comboRoadType.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.comboRoadType.TabIndex = 1;
            this.comboRoadType.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboRoadType.WatermarkText = "Art der Straße auswählen";
            this.comboRoadType.SelectedIndexChanged += new System.EventHandler(this.comboRoadType_SelectedIndexChanged);
            // comboGueterweg
            this.comboGueterweg.DisplayMember = "Text";
            this.comboGueterweg.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboGueterweg.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboGueterweg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboGueterweg.ForeColor = System.Drawing.Color.Black;
            this.comboGueterweg.FormattingEnabled = true;
            this.comboGueterweg.ItemHeight = 14;
            this.comboGueterweg.Items.AddRange(new object[] {
            this.ciGW1A,
            this.ciGW1B,
            this.ciGW2,
            this.ciGW3A,
            this.ciGW3B,
            this.ciGW4,
            this.ciGW5A,
            this.ciGW5B,
            this.ciGW6,
            this.ciGW7});
            this.comboGueterweg.Location = new System.Drawing.Point(3, 29);
            this.comboGueterweg.Name = "comboGueterweg";
            this.comboGueterweg.Size = new System.Drawing.Size(253, 20);
            this.comboGueterweg.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.comboGueterweg.TabIndex = 16;
            this.comboGueterweg.Visible = false;
            this.comboGueterweg.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboGueterweg.WatermarkText = "Art der Baustelle für Güterweg auswählen";
            this.comboGueterweg.SelectedIndexChanged += new System.EventHandler(this.comboGueterweg_SelectedIndexChanged);
            // cbKreisverkehr
            this.cbKreisverkehr.AutoSize = true;
            this.cbKreisverkehr.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbKreisverkehr.FocusCuesEnabled = false;
            this.cbKreisverkehr.Location = new System.Drawing.Point(3, 509);
            this.cbKreisverkehr.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.cbKreisverkehr.Name = "cbKreisverkehr";
            this.cbKreisverkehr.Size = new System.Drawing.Size(84, 15);
            this.cbKreisverkehr.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbKreisverkehr.TabIndex = 8;
            this.cbKreisverkehr.Text = "Kreisverkehr";
            this.cbKreisverkehr.Visible = false;
            this.cbKreisverkehr.CheckedChanged += new System.EventHandler(this.cbKreisverkehr_CheckedChanged);
            // tbFahrtrichtungRechts
            this.tbFahrtrichtungRechts.BackColor = System.Drawing.Color.White;
            this.tbFahrtrichtungRechts.Border.Class = "TextBoxBorder";
            this.tbFahrtrichtungRechts.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbFahrtrichtungRechts.DisabledBackColor = System.Drawing.Color.White;
            this.tbFahrtrichtungRechts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tbFahrtrichtungRechts.ForeColor = System.Drawing.Color.Black;
            this.tbFahrtrichtungRechts.Location = new System.Drawing.Point(3, 230);
            this.tbFahrtrichtungRechts.MaxLength = 50;
            this.tbFahrtrichtungRechts.Name = "tbFahrtrichtungRechts";
            this.tbFahrtrichtungRechts.PreventEnterBeep = true;
            this.tbFahrtrichtungRechts.Size = new System.Drawing.Size(253, 20);
            this.tbFahrtrichtungRechts.TabIndex = 35;
            this.tbFahrtrichtungRechts.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.tbFahrtrichtungRechts.WatermarkText = "Fahrtrichtung rechte Spur";
            this.tbFahrtrichtungRechts.TextChanged += new System.EventHandler(this.RedrawPlan_OnValueChanged);
            // tbFahrtrichtungLinks
            this.tbFahrtrichtungLinks.BackColor = System.Drawing.Color.White;
            this.tbFahrtrichtungLinks.Border.Class = "TextBoxBorder";
            this.tbFahrtrichtungLinks.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbFahrtrichtungLinks.DisabledBackColor = System.Drawing.Color.White;
            this.tbFahrtrichtungLinks.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tbFahrtrichtungLinks.ForeColor = System.Drawing.Color.Black;
            this.tbFahrtrichtungLinks.Location = new System.Drawing.Point(3, 256);
            this.tbFahrtrichtungLinks.MaxLength = 50;
            this.tbFahrtrichtungLinks.Name = "tbFahrtrichtungLinks";
            this.tbFahrtrichtungLinks.PreventEnterBeep = true;
            this.tbFahrtrichtungLinks.Size = new System.Drawing.Size(253, 20);
            this.tbFahrtrichtungLinks.TabIndex = 35;
            this.tbFahrtrichtungLinks.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.tbFahrtrichtungLinks.WatermarkText = "Fahrtrichtung linke Spur";
            this.tbFahrtrichtungLinks.TextChanged += new System.EventHandler(this.RedrawPlan_OnValueChanged);
            // tabItemRegelplan
            this.tabItemRegelplan.AttachedControl = this.tabPnlRegelplan;
            this.tabItemRegelplan.GlobalItem = false;
            this.tabItemRegelplan.Name = "tabItemRegelplan";
            this.tabItemRegelplan.Text = "3. Details zur Baustelle festlegen und Regelpläne auswählen";
            // tabPnlMap
            this.tabPnlMap.AutoScroll = true;
            this.tabPnlMap.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.tabPnlMap.Controls.Add(this.tlpMapSettings);
            this.tabPnlMap.Controls.Add(this.tlpMap);
            this.tabPnlMap.Controls.Add(this.map);
            this.tabPnlMap.Controls.Add(this.tableLayoutPanelFlickerFree1);
            this.tabPnlMap.Controls.Add(this.tlpMap1);
            this.tabPnlMap.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabPnlMap.Location = new System.Drawing.Point(0, 27);
            this.tabPnlMap.Name = "tabPnlMap";
            superTabLinearGradientColorTable1.Colors = new System.Drawing.Color[] {
        System.Drawing.Color.White};
            superTabPanelItemColorTable1.Background = superTabLinearGradientColorTable1;
            superTabPanelItemColorTable1.OuterBorder = System.Drawing.Color.Gray;
            superTabPanelColorTable1.Default = superTabPanelItemColorTable1;
            this.tabPnlMap.PanelColor = superTabPanelColorTable1;
            this.tabPnlMap.Size = new System.Drawing.Size(994, 503);
            this.tabPnlMap.TabIndex = 0;
            this.tabPnlMap.TabItem = this.tabItemMap;
            // tlpMapSettings
            this.tlpMapSettings.AutoSize = true;
            this.tlpMapSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tlpMapSettings.BackColor = System.Drawing.Color.White;
            this.tlpMapSettings.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single;
            this.tlpMapSettings.ColumnCount = 3;
            this.tlpMapSettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMapSettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpMapSettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpMapSettings.Controls.Add(this.labelX8, 0, 0);
            this.tlpMapSettings.Controls.Add(this.lblMapZoom, 0, 1);
            this.tlpMapSettings.Controls.Add(this.cbMapType, 1, 0);
            this.tlpMapSettings.Controls.Add(this.btnZoomOut, 2, 1);
            this.tlpMapSettings.Controls.Add(this.exPnlBaufeld, 0, 2);
            this.tlpMapSettings.Controls.Add(this.exPnlKartenausschnitt, 0, 3);
            this.tlpMapSettings.Controls.Add(this.btnZoomIn, 1, 1);
            this.tlpMapSettings.Location = new System.Drawing.Point(4, 103);
            this.tlpMapSettings.Name = "tlpMapSettings";
            this.tlpMapSettings.RowCount = 4;
            this.tlpMapSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpMapSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpMapSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpMapSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpMapSettings.Size = new System.Drawing.Size(215, 385);
            this.tlpMapSettings.TabIndex = 61;
            // labelX8
            this.labelX8.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX8.AutoSize = true;
            this.labelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX8.Location = new System.Drawing.Point(4, 6);
            this.labelX8.Name = "labelX8";
            this.labelX8.Size = new System.Drawing.Size(53, 15);
            this.labelX8.TabIndex = 8;
            this.labelX8.Text = "Kartentyp:";
            // lblMapZoom
            this.lblMapZoom.AutoSize = true;
            this.lblMapZoom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblMapZoom.Location = new System.Drawing.Point(4, 31);
            this.lblMapZoom.Name = "lblMapZoom";
            this.lblMapZoom.Size = new System.Drawing.Size(49, 15);
            this.lblMapZoom.TabIndex = 7;
            this.lblMapZoom.Text = "Zoom: 19";
            // cbMapType
            this.tlpMapSettings.SetColumnSpan(this.cbMapType, 2);
            this.cbMapType.DisplayMember = "Text";
            this.cbMapType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.cbMapType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbMapType.FocusCuesEnabled = false;
            this.cbMapType.ForeColor = System.Drawing.Color.Black;
            this.cbMapType.FormattingEnabled = true;
            this.cbMapType.ItemHeight = 14;
            this.cbMapType.Location = new System.Drawing.Point(64, 4);
            this.cbMapType.Name = "cbMapType";
            this.cbMapType.Size = new System.Drawing.Size(147, 20);
            this.cbMapType.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.superTooltip.SetSuperTooltip(this.cbMapType, new DevComponents.DotNetBar.SuperTooltipInfo("Kartentyp auswählen", "", "Wählen Sie verschiedene Kartentypen aus dem Drop-Down Menü aus!", null, null, DevComponents.DotNetBar.eTooltipColor.Gray));
            this.cbMapType.TabIndex = 0;
            // btnZoomOut
            this.btnZoomOut.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnZoomOut.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.btnZoomOut.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.btnZoomOut.FocusCuesEnabled = false;
            this.btnZoomOut.Image = global::Baustellensicherung.Properties.Resources.zoom_out;
            this.btnZoomOut.Location = new System.Drawing.Point(137, 31);
            this.btnZoomOut.Name = "btnZoomOut";
            this.btnZoomOut.Size = new System.Drawing.Size(66, 22);
            this.btnZoomOut.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.btnZoomOut.TabIndex = 8;
            this.btnZoomOut.Text = "Zoom -";
            this.btnZoomOut.TextAlignment = DevComponents.DotNetBar.eButtonTextAlignment.Left;
            this.btnZoomOut.Click += new System.EventHandler(this.btnZoomOutMap_Click);
            // exPnlBaufeld
            this.exPnlBaufeld.CanvasColor = System.Drawing.SystemColors.Control;
            this.exPnlBaufeld.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.tlpMapSettings.SetColumnSpan(this.exPnlBaufeld, 3);
            this.exPnlBaufeld.Controls.Add(this.cbBaufeldAutoSize);
            this.exPnlBaufeld.Controls.Add(this.diWidthBaufeld);
            this.exPnlBaufeld.Controls.Add(this.lblHelpBaufeldBreite);
            this.exPnlBaufeld.Controls.Add(this.lblHelpBaufeldLaenge);
            this.exPnlBaufeld.Controls.Add(this.diLengthBaufeld);
            this.exPnlBaufeld.Controls.Add(this.labelX37);
            this.exPnlBaufeld.Controls.Add(this.labelX12);
            this.exPnlBaufeld.Controls.Add(this.rbMapBaufeldPolygon);
            this.exPnlBaufeld.Controls.Add(this.btnDelBaufeld);
            this.exPnlBaufeld.Controls.Add(this.btnMapBaufeldColor);
            this.exPnlBaufeld.Controls.Add(this.rbMapBaufeldRectangle);
            this.exPnlBaufeld.Controls.Add(this.labelX9);
            this.exPnlBaufeld.Controls.Add(this.btnMapBaufeld);
            this.exPnlBaufeld.Controls.Add(this.cbShowMarkerTooltips);
            this.exPnlBaufeld.Controls.Add(this.btnBaustelleSetEnd);
            this.exPnlBaufeld.Controls.Add(this.btnBaustelleSetStart);
            this.exPnlBaufeld.DisabledBackColor = System.Drawing.Color.Empty;
            this.exPnlBaufeld.Dock = System.Windows.Forms.DockStyle.Fill;
            this.exPnlBaufeld.ExpandOnTitleClick = true;
            this.exPnlBaufeld.HideControlsWhenCollapsed = true;
            this.exPnlBaufeld.Location = new System.Drawing.Point(1, 57);
            this.exPnlBaufeld.Margin = new System.Windows.Forms.Padding(0);
            this.exPnlBaufeld.Name = "exPnlBaufeld";
            this.exPnlBaufeld.Size = new System.Drawing.Size(213, 300);
            this.exPnlBaufeld.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.exPnlBaufeld.Style.BackColor1.Color = System.Drawing.Color.White;
            this.exPnlBaufeld.Style.BackColor2.Color = System.Drawing.Color.White;
            this.exPnlBaufeld.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.exPnlBaufeld.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText;
            this.exPnlBaufeld.Style.GradientAngle = 90;
            this.exPnlBaufeld.TabIndex = 59;
            this.exPnlBaufeld.TitleStyle.Alignment = System.Drawing.StringAlignment.Center;
            this.exPnlBaufeld.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.exPnlBaufeld.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner;
            this.exPnlBaufeld.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.exPnlBaufeld.TitleStyle.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold);
            this.exPnlBaufeld.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.exPnlBaufeld.TitleStyle.GradientAngle = 90;
            this.exPnlBaufeld.TitleText = "1. Baufeld definieren";
            this.exPnlBaufeld.ExpandedChanged += new DevComponents.DotNetBar.ExpandChangeEventHandler(this.exPnlBaufeld_ExpandedChanged);
            // cbBaufeldAutoSize
            this.cbBaufeldAutoSize.AutoSize = true;
            this.cbBaufeldAutoSize.BackColor = System.Drawing.Color.White;
            this.cbBaufeldAutoSize.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbBaufeldAutoSize.FocusCuesEnabled = false;
            this.cbBaufeldAutoSize.Location = new System.Drawing.Point(8, 81);
            this.cbBaufeldAutoSize.Name = "cbBaufeldAutoSize";
            this.cbBaufeldAutoSize.Size = new System.Drawing.Size(204, 15);
            this.cbBaufeldAutoSize.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.cbBaufeldAutoSize.TabIndex = 19;
            this.cbBaufeldAutoSize.Text = "Länge und Breite automatisch setzen";
            // rbMapBaufeldPolygon
            this.rbMapBaufeldPolygon.AutoSize = true;
            this.rbMapBaufeldPolygon.BackColor = System.Drawing.Color.Transparent;
            this.rbMapBaufeldPolygon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbMapBaufeldPolygon.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbMapBaufeldPolygon.FocusCuesEnabled = false;
            this.rbMapBaufeldPolygon.Location = new System.Drawing.Point(8, 126);
            this.rbMapBaufeldPolygon.Name = "rbMapBaufeldPolygon";
            this.rbMapBaufeldPolygon.Size = new System.Drawing.Size(130, 15);
            this.rbMapBaufeldPolygon.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.rbMapBaufeldPolygon.TabIndex = 10;
            this.rbMapBaufeldPolygon.Text = "Baufeld frei definieren";
            // btnDelBaufeld
            this.btnDelBaufeld.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnDelBaufeld.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.btnDelBaufeld.FocusCuesEnabled = false;
            this.btnDelBaufeld.Image = global::Baustellensicherung.Properties.Resources.delete16x16;
            this.btnDelBaufeld.Location = new System.Drawing.Point(9, 190);
            this.btnDelBaufeld.Name = "btnDelBaufeld";
            this.btnDelBaufeld.Size = new System.Drawing.Size(196, 22);
            this.btnDelBaufeld.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.btnDelBaufeld.TabIndex = 8;
            this.btnDelBaufeld.Text = "Baufeld löschen";
            this.btnDelBaufeld.Click += new System.EventHandler(this.btnMapDeleteAllPoints_Click);
            // btnMapBaufeldColor
            this.btnMapBaufeldColor.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            this.btnMapBaufeldColor.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            this.btnMapBaufeldColor.FocusCuesEnabled = false;
            this.btnMapBaufeldColor.Image = global::Baustellensicherung.Properties.Resources.Colors16;
            this.btnMapBaufeldColor.Location = new System.Drawing.Point(9, 218);
            this.btnMapBaufeldColor.Name = "btnMapBaufeldColor";
            this.btnMapBaufeldColor.Size = new System.Drawing.Size(196, 22);
            this.btnMapBaufeldColor.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.superTooltip.SetSuperTooltip(this.btnMapBaufeldColor, new DevComponents.DotNetBar.SuperTooltipInfo("Farbe des Baufeldes ändern", "", "Klicken Sie hier, um die Füllfarbe, das Füllmuster sowie die Umrahmung des Baufe" +
        "lds zu bearbeiten.", null, null, DevComponents.DotNetBar.eTooltipColor.Gray));
            this.btnMapBaufeldColor.TabIndex = 8;
            this.btnMapBaufeldColor.Text = "Farbe des Baufeldes ändern";
            this.btnMapBaufeldColor.Click += new System.EventHandler(this.btnMapChangeBaufeldColor_Click);
            // rbMapBaufeldRectangle
            this.rbMapBaufeldRectangle.AutoSize = true;
            this.rbMapBaufeldRectangle.BackColor = System.Drawing.Color.Transparent;
            this.rbMapBaufeldRectangle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.rbMapBaufeldRectangle.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton;
            this.rbMapBaufeldRectangle.Checked = true;
            this.rbMapBaufeldRectangle.CheckState = System.Windows.Forms.CheckState.Checked;
            this.rbMapBaufeldRectangle.CheckValue = "Y";
            this.rbMapBaufeldRectangle.FocusCuesEnabled = false;
            this.rbMapBaufeldRectangle.Location = new System.Drawing.Point(9, 105);
            this.rbMapBaufeldRectangle.Name = "rbMapBaufeldRectangle";
            this.rbMapBaufeldRectangle.Size = new System.Drawing.Size(129, 15);
            this.rbMapBaufeldRectangle.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010;
            this.rbMapBaufeldRectangle.TabIndex = 10;
            this.rbMapBaufeldRectangle.Text = "Rechteckiges Baufeld";
            // labelX9
            this.labelX9.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.labelX9.BackColor = System.Drawing.Color.Transparent;
            this.labelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX9.Location = new System.Drawing.Point(9, 245);
            this.labelX9.Name = "labelX9";
            this.labelX9.Size = new System.Drawing.Size(115, 30);
            this.labelX9.TabIndex = 9;
            this.labelX9.Text = "Beginn und Ende des Baufeldes festlegen:";
            this.labelX9.WordWrap = true;
            // btnMapBaufeld
            this.btnMapBaufeld.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
		}
	}
}
