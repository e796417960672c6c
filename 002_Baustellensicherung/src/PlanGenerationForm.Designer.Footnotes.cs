namespace Baustellensicherung
{
    public partial class PlanGenerationForm : DevComponents.DotNetBar.Office2007RibbonForm
    {
        private void InitializeComponentPart3()
        {
            this.pnlBG.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.pnlBG.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.pnlBG.Style.GradientAngle = 90;
            this.pnlBG.TabIndex = 5;
            this.pnlPlan.BackColor = System.Drawing.Color.White;
            this.pnlPlan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlPlan.Location = new System.Drawing.Point(217, 15);
            this.pnlPlan.Margin = new System.Windows.Forms.Padding(0);
            this.pnlPlan.Name = "pnlPlan";
            this.pnlPlan.Size = new System.Drawing.Size(264, 336);
            this.pnlPlan.TabIndex = 0;
            this.pnlPlan.Paint += new System.Windows.Forms.PaintEventHandler(this.pnlPlan_Paint);
            this.pnlPlan.MouseDown += new System.Windows.Forms.MouseEventHandler(this.pnlPlan_MouseDown);
            this.pnlPlan.MouseEnter += new System.EventHandler(this.pnlPlan_MouseEnter);
            this.pnlPlan.MouseMove += new System.Windows.Forms.MouseEventHandler(this.pnlPlan_MouseMove);
            this.pnlPlan.MouseUp += new System.Windows.Forms.MouseEventHandler(this.pnlPlan_MouseUp);
            // pnlRegelplanHeader
            this.pnlRegelplanHeader.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlRegelplanHeader.CanvasColor = System.Drawing.SystemColors.Control;
            this.pnlRegelplanHeader.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.pnlRegelplanHeader.DisabledBackColor = System.Drawing.Color.Empty;
            this.pnlRegelplanHeader.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.pnlRegelplanHeader.Location = new System.Drawing.Point(284, 5);
            this.pnlRegelplanHeader.Margin = new System.Windows.Forms.Padding(0);
            this.pnlRegelplanHeader.Name = "pnlRegelplanHeader";
            this.pnlRegelplanHeader.Size = new System.Drawing.Size(704, 29);
            this.pnlRegelplanHeader.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.pnlRegelplanHeader.Style.BackColor1.Color = System.Drawing.Color.White;
            this.pnlRegelplanHeader.Style.BackColor2.Color = System.Drawing.Color.White;
            this.pnlRegelplanHeader.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.pnlRegelplanHeader.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.pnlRegelplanHeader.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.pnlRegelplanHeader.Style.GradientAngle = 90;
            this.pnlRegelplanHeader.TabIndex = 17;
            this.pnlRegelplanHeader.Text = "Es ist noch kein Regelplan ausgewählt";
            // pnlRegelplanLeft
            this.pnlRegelplanLeft.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.pnlRegelplanLeft.AutoScroll = true;
            this.pnlRegelplanLeft.CanvasColor = System.Drawing.SystemColors.Control;
            this.pnlRegelplanLeft.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.pnlRegelplanLeft.Controls.Add(this.tlpRegelplanSettings);
            this.pnlRegelplanLeft.DisabledBackColor = System.Drawing.Color.Empty;
            this.pnlRegelplanLeft.Location = new System.Drawing.Point(3, 138);
            this.pnlRegelplanLeft.Margin = new System.Windows.Forms.Padding(0);
            this.pnlRegelplanLeft.Name = "pnlRegelplanLeft";
            this.pnlRegelplanLeft.Size = new System.Drawing.Size(278, 341);
            this.pnlRegelplanLeft.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.pnlRegelplanLeft.Style.BackColor1.Color = System.Drawing.Color.White;
            this.pnlRegelplanLeft.Style.BackColor2.Color = System.Drawing.Color.White;
            this.pnlRegelplanLeft.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
            this.pnlRegelplanLeft.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder;
            this.pnlRegelplanLeft.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText;
            this.pnlRegelplanLeft.Style.GradientAngle = 90;
            this.pnlRegelplanLeft.TabIndex = 30;
            // tlpRegelplanSettings
            this.tlpRegelplanSettings.AutoSize = true;
            this.tlpRegelplanSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tlpRegelplanSettings.BackColor = System.Drawing.Color.White;
            this.tlpRegelplanSettings.ColumnCount = 1;
            this.tlpRegelplanSettings.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpRegelplanSettings.Controls.Add(this.tlpFussnoten, 0, 23);
            this.tlpRegelplanSettings.Controls.Add(this.comboRestfahrbahn, 0, 5);
            this.tlpRegelplanSettings.Controls.Add(this.cbUmleitungVorrangaenderung, 0, 7);
            this.tlpRegelplanSettings.Controls.Add(this.comboUmleitung, 0, 6);
            this.tlpRegelplanSettings.Controls.Add(this.comboDauer, 0, 2);
            this.tlpRegelplanSettings.Controls.Add(this.comboFussRadweg, 0, 19);
            this.tlpRegelplanSettings.Controls.Add(this.pnlRegelungEinmuendungLinks, 0, 16);
            this.tlpRegelplanSettings.Controls.Add(this.pnlFussnotenHeader, 0, 22);
            this.tlpRegelplanSettings.Controls.Add(this.cbArbeitsstelleInAbzweigenderStrasse, 0, 12);
            this.tlpRegelplanSettings.Controls.Add(this.pnlRegelungEinmuendungRechts, 0, 14);
            this.tlpRegelplanSettings.Controls.Add(this.cbEinmuendungRechts, 0, 13);
            this.tlpRegelplanSettings.Controls.Add(this.cbEinmuendungLinks, 0, 15);
            this.tlpRegelplanSettings.Controls.Add(this.cbGehUndRadweg, 0, 18);
            this.tlpRegelplanSettings.Controls.Add(this.cbBehelfsfahrbahn, 0, 11);
            this.tlpRegelplanSettings.Controls.Add(this.cbOeffis, 0, 10);
            this.tlpRegelplanSettings.Controls.Add(this.comboLage, 0, 4);
            this.tlpRegelplanSettings.Controls.Add(this.comboWanderbaustelle, 0, 3);
            this.tlpRegelplanSettings.Controls.Add(this.comboRoadType, 0, 0);
            this.tlpRegelplanSettings.Controls.Add(this.comboGueterweg, 0, 1);
            this.tlpRegelplanSettings.Controls.Add(this.cbKreisverkehr, 0, 17);
            this.tlpRegelplanSettings.Controls.Add(this.tbFahrtrichtungRechts, 0, 8);
            this.tlpRegelplanSettings.Controls.Add(this.tbFahrtrichtungLinks, 0, 9);
            this.tlpRegelplanSettings.Location = new System.Drawing.Point(1, 1);
            this.tlpRegelplanSettings.Margin = new System.Windows.Forms.Padding(0);
            this.tlpRegelplanSettings.Name = "tlpRegelplanSettings";
            this.tlpRegelplanSettings.RowCount = 24;
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpRegelplanSettings.Size = new System.Drawing.Size(259, 1045);
            this.tlpRegelplanSettings.TabIndex = 9;
            // tlpFussnoten
            this.tlpFussnoten.AutoSize = true;
            this.tlpFussnoten.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tlpFussnoten.BackColor = System.Drawing.Color.White;
            this.tlpFussnoten.ColumnCount = 2;
            this.tlpFussnoten.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpFussnoten.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpFussnoten.Controls.Add(this.cbFussnote99, 1, 17);
            this.tlpFussnoten.Controls.Add(this.cbFussnote19, 1, 14);
            this.tlpFussnoten.Controls.Add(this.cbFussnote17, 1, 13);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote19, 0, 14);
            this.tlpFussnoten.Controls.Add(this.cbFussnote16, 1, 12);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote17, 0, 13);
            this.tlpFussnoten.Controls.Add(this.comboFussnote14, 1, 11);
            this.tlpFussnoten.Controls.Add(this.cbFussnote14, 1, 10);
            this.tlpFussnoten.Controls.Add(this.cbFussnote13, 1, 9);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote14, 0, 10);
            this.tlpFussnoten.Controls.Add(this.cbFussnote10, 1, 8);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote13, 0, 9);
            this.tlpFussnoten.Controls.Add(this.cbFussnote12, 1, 7);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote10, 0, 8);
            this.tlpFussnoten.Controls.Add(this.cbFussnote11, 1, 6);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote12, 0, 7);
            this.tlpFussnoten.Controls.Add(this.cbFussnote9, 1, 5);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote11, 0, 6);
            this.tlpFussnoten.Controls.Add(this.cbFussnote8, 1, 4);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote9, 0, 5);
            this.tlpFussnoten.Controls.Add(this.cbFussnote7, 1, 3);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote8, 0, 4);
            this.tlpFussnoten.Controls.Add(this.cbFussnote6, 1, 2);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote7, 0, 3);
            this.tlpFussnoten.Controls.Add(this.cbFussnote2, 1, 1);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote1, 0, 0);
            this.tlpFussnoten.Controls.Add(this.cbFussnote1, 1, 0);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote2, 0, 1);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote6, 0, 2);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote16, 0, 12);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote26, 0, 15);
            this.tlpFussnoten.Controls.Add(this.cbFussnote26, 1, 15);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote99, 0, 17);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote98, 0, 16);
            this.tlpFussnoten.Controls.Add(this.cbFussnote98, 1, 16);
            this.tlpFussnoten.Controls.Add(this.lblHelpFussnote100, 0, 18);
            this.tlpFussnoten.Controls.Add(this.cbFussnote100, 1, 18);
            this.tlpFussnoten.Controls.Add(this.comboFussnote100, 1, 19);
            this.tlpFussnoten.Location = new System.Drawing.Point(0, 606);
            this.tlpFussnoten.Margin = new System.Windows.Forms.Padding(0);
            this.tlpFussnoten.Name = "tlpFussnoten";
            this.tlpFussnoten.RowCount = 20;
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tlpFussnoten.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F));
            this.tlpFussnoten.Size = new System.Drawing.Size(251, 439);
            this.tlpFussnoten.TabIndex = 34;
            // cbFussnote99
            this.cbFussnote99.AutoSize = true;
            this.cbFussnote99.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote99.FocusCuesEnabled = false;
            this.cbFussnote99.Location = new System.Drawing.Point(21, 375);
            this.cbFussnote99.Name = "cbFussnote99";
            this.cbFussnote99.Size = new System.Drawing.Size(187, 15);
            this.cbFussnote99.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote99.TabIndex = 9;
            this.cbFussnote99.Text = "99.  Halteverbote falls erforderlich";
            this.cbFussnote99.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // cbFussnote19
            this.cbFussnote19.AutoSize = true;
            this.cbFussnote19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote19.FocusCuesEnabled = false;
            this.cbFussnote19.Location = new System.Drawing.Point(21, 312);
            this.cbFussnote19.Name = "cbFussnote19";
            this.cbFussnote19.Size = new System.Drawing.Size(160, 15);
            this.cbFussnote19.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote19.TabIndex = 22;
            this.cbFussnote19.Text = "19. Vorrangregelung ändern";
            this.cbFussnote19.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // cbFussnote17
            this.cbFussnote17.AutoSize = true;
            this.cbFussnote17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote17.FocusCuesEnabled = false;
            this.cbFussnote17.Location = new System.Drawing.Point(21, 291);
            this.cbFussnote17.Name = "cbFussnote17";
            this.cbFussnote17.Size = new System.Drawing.Size(195, 15);
            this.cbFussnote17.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote17.TabIndex = 8;
            this.cbFussnote17.Text = "17. \"Kennzeichnung Splittfahrbahn\"";
            this.cbFussnote17.CheckedChanged += new System.EventHandler(this.cbFussnote17_CheckedChanged);
            // lblHelpFussnote19
            this.lblHelpFussnote19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote19.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote19.Location = new System.Drawing.Point(0, 311);
            this.lblHelpFussnote19.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote19.Name = "lblHelpFussnote19";
            this.lblHelpFussnote19.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote19.TabIndex = 19;
            // cbFussnote16
            this.cbFussnote16.AutoSize = true;
            this.cbFussnote16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote16.FocusCuesEnabled = false;
            this.cbFussnote16.Location = new System.Drawing.Point(21, 270);
            this.cbFussnote16.Name = "cbFussnote16";
            this.cbFussnote16.Size = new System.Drawing.Size(219, 15);
            this.cbFussnote16.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote16.TabIndex = 8;
            this.cbFussnote16.Text = "16. \"Beschränkung 50 km/h\" erforderlich";
            this.cbFussnote16.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote17
            this.lblHelpFussnote17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote17.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote17.Location = new System.Drawing.Point(0, 290);
            this.lblHelpFussnote17.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote17.Name = "lblHelpFussnote17";
            this.lblHelpFussnote17.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote17.TabIndex = 19;
            // comboFussnote14
            this.comboFussnote14.DisplayMember = "Text";
            this.comboFussnote14.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboFussnote14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboFussnote14.FocusCuesEnabled = false;
            this.comboFussnote14.ForeColor = System.Drawing.Color.Black;
            this.comboFussnote14.FormattingEnabled = true;
            this.comboFussnote14.ItemHeight = 24;
            this.comboFussnote14.Items.AddRange(new object[] {
            this.comboItemFussnote14_1,
            this.comboItemFussnote14_2,
            this.comboItemFussnote14_3,
            this.comboItemFussnote14_4});
            this.comboFussnote14.Location = new System.Drawing.Point(21, 234);
            this.comboFussnote14.MinimumSize = new System.Drawing.Size(204, 0);
            this.comboFussnote14.Name = "comboFussnote14";
            this.comboFussnote14.Size = new System.Drawing.Size(204, 30);
            this.comboFussnote14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboFussnote14.TabIndex = 7;
            this.comboFussnote14.SelectedIndexChanged += new System.EventHandler(this.comboFussnote_SelectedIndexChanged);
            // cbFussnote14
            this.cbFussnote14.AutoSize = true;
            this.cbFussnote14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote14.FocusCuesEnabled = false;
            this.cbFussnote14.Location = new System.Drawing.Point(21, 213);
            this.cbFussnote14.Name = "cbFussnote14";
            this.cbFussnote14.Size = new System.Drawing.Size(183, 15);
            this.cbFussnote14.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote14.TabIndex = 6;
            this.cbFussnote14.Text = "14. Zusätzliche Gefahrenzeichen";
            this.cbFussnote14.CheckedChanged += new System.EventHandler(this.cbFussnote14_CheckedChanged);
            this.cbFussnote14.VisibleChanged += new System.EventHandler(this.cbFussnote14_VisibleChanged);
            // cbFussnote13
            this.cbFussnote13.AutoSize = true;
            this.cbFussnote13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote13.FocusCuesEnabled = false;
            this.cbFussnote13.Location = new System.Drawing.Point(21, 192);
            this.cbFussnote13.Name = "cbFussnote13";
            this.cbFussnote13.Size = new System.Drawing.Size(205, 15);
            this.cbFussnote13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote13.TabIndex = 5;
            this.cbFussnote13.Text = "13. Baustellenmarkierung erforderlich";
            this.cbFussnote13.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote14
            this.lblHelpFussnote14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote14.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote14.Location = new System.Drawing.Point(0, 212);
            this.lblHelpFussnote14.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote14.Name = "lblHelpFussnote14";
            this.lblHelpFussnote14.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote14.TabIndex = 17;
            // cbFussnote10
            this.cbFussnote10.AutoSize = true;
            this.cbFussnote10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote10.FocusCuesEnabled = false;
            this.cbFussnote10.Location = new System.Drawing.Point(21, 171);
            this.cbFussnote10.Name = "cbFussnote10";
            this.cbFussnote10.Size = new System.Drawing.Size(107, 15);
            this.cbFussnote10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote10.TabIndex = 0;
            this.cbFussnote10.Text = "10. VZ Querrinne";
            this.cbFussnote10.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote13
            this.lblHelpFussnote13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote13.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote13.Location = new System.Drawing.Point(0, 191);
            this.lblHelpFussnote13.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote13.Name = "lblHelpFussnote13";
            this.lblHelpFussnote13.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote13.TabIndex = 17;
            // cbFussnote12
            this.cbFussnote12.AutoSize = true;
            this.cbFussnote12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(128)))));
            this.cbFussnote12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote12.FocusCuesEnabled = false;
            this.cbFussnote12.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.cbFussnote12.Location = new System.Drawing.Point(21, 150);
            this.cbFussnote12.Name = "cbFussnote12";
            this.cbFussnote12.Size = new System.Drawing.Size(227, 15);
            this.cbFussnote12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote12.TabIndex = 4;
            this.cbFussnote12.Text = "12. \"Beschränkung 30 km/h\" erforderlich";
            this.cbFussnote12.CheckedChanged += new System.EventHandler(this.cbFussnote12_CheckedChanged);
            // lblHelpFussnote10
            this.lblHelpFussnote10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote10.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote10.Location = new System.Drawing.Point(0, 170);
            this.lblHelpFussnote10.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote10.Name = "lblHelpFussnote10";
            this.lblHelpFussnote10.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote10.TabIndex = 21;
            // cbFussnote11
            this.cbFussnote11.AutoSize = true;
            this.cbFussnote11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote11.FocusCuesEnabled = false;
            this.cbFussnote11.Location = new System.Drawing.Point(21, 129);
            this.cbFussnote11.Name = "cbFussnote11";
            this.cbFussnote11.Size = new System.Drawing.Size(219, 15);
            this.cbFussnote11.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote11.TabIndex = 3;
            this.cbFussnote11.Text = "11. \"Beschränkung 70 km/h\" erforderlich";
            this.cbFussnote11.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote12
            this.lblHelpFussnote12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote12.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote12.Location = new System.Drawing.Point(0, 149);
            this.lblHelpFussnote12.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote12.Name = "lblHelpFussnote12";
            this.lblHelpFussnote12.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote12.TabIndex = 15;
            // cbFussnote9
            this.cbFussnote9.AutoSize = true;
            this.cbFussnote9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote9.FocusCuesEnabled = false;
            this.cbFussnote9.Location = new System.Drawing.Point(21, 108);
            this.cbFussnote9.Name = "cbFussnote9";
            this.cbFussnote9.Size = new System.Drawing.Size(153, 15);
            this.cbFussnote9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote9.TabIndex = 0;
            this.cbFussnote9.Text = "9. Fallweise Handregelung";
            this.cbFussnote9.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote11
            this.lblHelpFussnote11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote11.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote11.Location = new System.Drawing.Point(0, 128);
            this.lblHelpFussnote11.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote11.Name = "lblHelpFussnote11";
            this.lblHelpFussnote11.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote11.TabIndex = 13;
            // cbFussnote8
            this.cbFussnote8.AutoSize = true;
            this.cbFussnote8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote8.FocusCuesEnabled = false;
            this.cbFussnote8.Location = new System.Drawing.Point(21, 87);
            this.cbFussnote8.Name = "cbFussnote8";
            this.cbFussnote8.Size = new System.Drawing.Size(153, 15);
            this.cbFussnote8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote8.TabIndex = 0;
            this.cbFussnote8.Text = "8. Fallweise Handregelung";
            this.cbFussnote8.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote9
            this.lblHelpFussnote9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote9.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote9.Location = new System.Drawing.Point(0, 107);
            this.lblHelpFussnote9.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote9.Name = "lblHelpFussnote9";
            this.lblHelpFussnote9.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote9.TabIndex = 11;
            // cbFussnote7
            this.cbFussnote7.AutoSize = true;
            this.cbFussnote7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote7.FocusCuesEnabled = false;
            this.cbFussnote7.Location = new System.Drawing.Point(21, 66);
            this.cbFussnote7.Name = "cbFussnote7";
            this.cbFussnote7.Size = new System.Drawing.Size(197, 15);
            this.cbFussnote7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote7.TabIndex = 2;
            this.cbFussnote7.Text = "7. \"Markierung ungültig\" erforderlich";
            this.cbFussnote7.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote8
            this.lblHelpFussnote8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote8.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote8.Location = new System.Drawing.Point(0, 86);
            this.lblHelpFussnote8.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote8.Name = "lblHelpFussnote8";
            this.lblHelpFussnote8.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote8.TabIndex = 11;
            // cbFussnote6
            this.cbFussnote6.AutoSize = true;
            this.cbFussnote6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote6.FocusCuesEnabled = false;
            this.cbFussnote6.Location = new System.Drawing.Point(21, 45);
            this.cbFussnote6.Name = "cbFussnote6";
            this.cbFussnote6.Size = new System.Drawing.Size(162, 15);
            this.cbFussnote6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote6.TabIndex = 1;
            this.cbFussnote6.Text = "6. Handregelung erforderlich";
            this.cbFussnote6.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote7
            this.lblHelpFussnote7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote7.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote7.Location = new System.Drawing.Point(0, 65);
            this.lblHelpFussnote7.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote7.Name = "lblHelpFussnote7";
            this.lblHelpFussnote7.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote7.TabIndex = 11;
            // cbFussnote2
            this.cbFussnote2.AutoSize = true;
            this.cbFussnote2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote2.FocusCuesEnabled = false;
            this.cbFussnote2.Location = new System.Drawing.Point(21, 24);
            this.cbFussnote2.Name = "cbFussnote2";
            this.cbFussnote2.Size = new System.Drawing.Size(180, 15);
            this.cbFussnote2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote2.TabIndex = 20;
            this.cbFussnote2.Text = "2. Vorwarnung erforderlich (WB)";
            this.cbFussnote2.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote1
            this.lblHelpFussnote1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote1.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote1.Location = new System.Drawing.Point(0, 2);
            this.lblHelpFussnote1.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote1.Name = "lblHelpFussnote1";
            this.lblHelpFussnote1.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote1.TabIndex = 7;
            // cbFussnote1
            this.cbFussnote1.AutoSize = true;
            this.cbFussnote1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote1.FocusCuesEnabled = false;
            this.cbFussnote1.Location = new System.Drawing.Point(21, 3);
            this.cbFussnote1.Name = "cbFussnote1";
            this.cbFussnote1.Size = new System.Drawing.Size(152, 15);
            this.cbFussnote1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote1.TabIndex = 0;
            this.cbFussnote1.Text = "1. Vorwarnung erforderlich";
            this.cbFussnote1.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote2
            this.lblHelpFussnote2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote2.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote2.Location = new System.Drawing.Point(0, 23);
            this.lblHelpFussnote2.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote2.Name = "lblHelpFussnote2";
            this.lblHelpFussnote2.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote2.TabIndex = 7;
            // lblHelpFussnote6
            this.lblHelpFussnote6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote6.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote6.Location = new System.Drawing.Point(0, 44);
            this.lblHelpFussnote6.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote6.Name = "lblHelpFussnote6";
            this.lblHelpFussnote6.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote6.TabIndex = 9;
            // lblHelpFussnote16
            this.lblHelpFussnote16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote16.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote16.Location = new System.Drawing.Point(0, 269);
            this.lblHelpFussnote16.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote16.Name = "lblHelpFussnote16";
            this.lblHelpFussnote16.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote16.TabIndex = 19;
            // lblHelpFussnote26
            this.lblHelpFussnote26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote26.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote26.Location = new System.Drawing.Point(0, 332);
            this.lblHelpFussnote26.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote26.Name = "lblHelpFussnote26";
            this.lblHelpFussnote26.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote26.TabIndex = 19;
            // cbFussnote26
            this.cbFussnote26.AutoSize = true;
            this.cbFussnote26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote26.FocusCuesEnabled = false;
            this.cbFussnote26.Location = new System.Drawing.Point(21, 333);
            this.cbFussnote26.Name = "cbFussnote26";
            this.cbFussnote26.Size = new System.Drawing.Size(161, 15);
            this.cbFussnote26.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote26.TabIndex = 22;
            this.cbFussnote26.Text = "26. Zusätzliche Absicherung";
            this.cbFussnote26.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote99
            this.lblHelpFussnote99.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote99.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote99.Location = new System.Drawing.Point(0, 374);
            this.lblHelpFussnote99.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote99.Name = "lblHelpFussnote99";
            this.lblHelpFussnote99.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote99.TabIndex = 19;
            // lblHelpFussnote98
            this.lblHelpFussnote98.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote98.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote98.Location = new System.Drawing.Point(0, 353);
            this.lblHelpFussnote98.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote98.Name = "lblHelpFussnote98";
            this.lblHelpFussnote98.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote98.TabIndex = 19;
            // cbFussnote98
            this.cbFussnote98.AutoSize = true;
            this.cbFussnote98.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote98.FocusCuesEnabled = false;
            this.cbFussnote98.Location = new System.Drawing.Point(21, 354);
            this.cbFussnote98.Name = "cbFussnote98";
            this.cbFussnote98.Size = new System.Drawing.Size(151, 15);
            this.cbFussnote98.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote98.TabIndex = 9;
            this.cbFussnote98.Text = "98.  Kurzfristige Anhaltung";
            this.cbFussnote98.CheckedChanged += new System.EventHandler(this.cbFussnote_CheckedChanged);
            // lblHelpFussnote100
            this.lblHelpFussnote100.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblHelpFussnote100.Image = global::Baustellensicherung.Properties.Resources.Help16;
            this.lblHelpFussnote100.Location = new System.Drawing.Point(0, 395);
            this.lblHelpFussnote100.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            this.lblHelpFussnote100.Name = "lblHelpFussnote100";
            this.lblHelpFussnote100.Size = new System.Drawing.Size(18, 18);
            this.lblHelpFussnote100.TabIndex = 19;
            // cbFussnote100
            this.cbFussnote100.AutoSize = true;
            this.cbFussnote100.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbFussnote100.FocusCuesEnabled = false;
            this.cbFussnote100.Location = new System.Drawing.Point(21, 396);
            this.cbFussnote100.Name = "cbFussnote100";
            this.cbFussnote100.Size = new System.Drawing.Size(202, 15);
            this.cbFussnote100.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbFussnote100.TabIndex = 9;
            this.cbFussnote100.Text = "100. Geschwindigkeitsbeschränkung";
            this.cbFussnote100.CheckedChanged += new System.EventHandler(this.cbFussnote100_CheckedChanged);
            this.cbFussnote100.VisibleChanged += new System.EventHandler(this.cbFussnote100_VisibleChanged);
            // comboFussnote100
            this.comboFussnote100.DisplayMember = "Text";
            this.comboFussnote100.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboFussnote100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboFussnote100.FocusCuesEnabled = false;
            this.comboFussnote100.ForeColor = System.Drawing.Color.Black;
            this.comboFussnote100.FormattingEnabled = true;
            this.comboFussnote100.ItemHeight = 15;
            this.comboFussnote100.Location = new System.Drawing.Point(21, 416);
            this.comboFussnote100.Name = "comboFussnote100";
            this.comboFussnote100.Size = new System.Drawing.Size(204, 21);
            this.comboFussnote100.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboFussnote100.TabIndex = 23;
            this.comboFussnote100.SelectedIndexChanged += new System.EventHandler(this.comboFussnote_SelectedIndexChanged);
            // comboRestfahrbahn
            this.comboRestfahrbahn.DisplayMember = "Text";
            this.comboRestfahrbahn.Dock = System.Windows.Forms.DockStyle.Fill;
            this.comboRestfahrbahn.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.comboRestfahrbahn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboRestfahrbahn.DropDownWidth = 375;
            this.comboRestfahrbahn.FocusCuesEnabled = false;
            this.comboRestfahrbahn.ForeColor = System.Drawing.Color.Black;
            this.comboRestfahrbahn.FormattingEnabled = true;
            this.comboRestfahrbahn.ItemHeight = 14;
            this.comboRestfahrbahn.Items.AddRange(new object[] {
            this.ciL1,
            this.ciL2,
            this.ciL3,
            this.ciL4,
            this.ciL5,
            this.ciUmleitung});
            this.comboRestfahrbahn.Location = new System.Drawing.Point(3, 147);
            this.comboRestfahrbahn.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.comboRestfahrbahn.Name = "comboRestfahrbahn";
            this.comboRestfahrbahn.Size = new System.Drawing.Size(253, 20);
            this.comboRestfahrbahn.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.comboRestfahrbahn.TabIndex = 3;
            this.comboRestfahrbahn.Visible = false;
            this.comboRestfahrbahn.WatermarkBehavior = DevComponents.DotNetBar.eWatermarkBehavior.HideNonEmpty;
            this.comboRestfahrbahn.WatermarkText = "Verbleibende Restfahrbahn auswählen";
            this.comboRestfahrbahn.SelectedIndexChanged += new System.EventHandler(this.comboRestfahrbahn_SelectedIndexChanged);
            // cbUmleitungVorrangaenderung
            this.cbUmleitungVorrangaenderung.AutoSize = true;
            this.cbUmleitungVorrangaenderung.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.cbUmleitungVorrangaenderung.FocusCuesEnabled = false;
            this.cbUmleitungVorrangaenderung.Location = new System.Drawing.Point(26, 207);
            this.cbUmleitungVorrangaenderung.Margin = new System.Windows.Forms.Padding(26, 5, 3, 5);
            this.cbUmleitungVorrangaenderung.Name = "cbUmleitungVorrangaenderung";
            this.cbUmleitungVorrangaenderung.Size = new System.Drawing.Size(166, 15);
            this.cbUmleitungVorrangaenderung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.cbUmleitungVorrangaenderung.TabIndex = 9;
            this.cbUmleitungVorrangaenderung.Text = "Vorrangänderung erforderlich";
            this.cbUmleitungVorrangaenderung.Visible = false;
        }
    }
}
