namespace Baustellensicherung
{
    partial class PlanGenerationForm
    {
        private void InitializeComponentPart2()
        {
            DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable superTabPanelColorTable1 = new DevComponents.DotNetBar.Rendering.SuperTabPanelColorTable();
            DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable superTabPanelItemColorTable1 = new DevComponents.DotNetBar.Rendering.SuperTabPanelItemColorTable();
            DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable superTabLinearGradientColorTable1 = new DevComponents.DotNetBar.Rendering.SuperTabLinearGradientColorTable();
            this.iiHausnummerFrom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.iiHausnummerFrom.ButtonClear.Visible = true;
            this.iiHausnummerFrom.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.errorProvider.SetIconAlignment(this.iiHausnummerFrom, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.iiHausnummerFrom.Location = new System.Drawing.Point(350, 6);
            this.iiHausnummerFrom.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.iiHausnummerFrom.MaxValue = 9999;
            this.iiHausnummerFrom.MinValue = 1;
            this.iiHausnummerFrom.Name = "iiHausnummerFrom";
            this.iiHausnummerFrom.ShowUpDown = true;
            this.iiHausnummerFrom.Size = new System.Drawing.Size(65, 20);
            this.iiHausnummerFrom.TabIndex = 9;
            this.iiHausnummerFrom.Value = 1;
            this.iiHausnummerFrom.ValueObjectChanged += new System.EventHandler(this.SetChangesMade);
            this.iiHausnummerFrom.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // dtiEnd
            // 
            this.dtiEnd.AllowEmptyState = false;
            this.dtiEnd.BackgroundStyle.Class = "DateTimeInputBackground";
            this.dtiEnd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiEnd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.dtiEnd.ButtonDropDown.Visible = true;
            this.errorProvider.SetIconAlignment(this.dtiEnd, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.dtiEnd.IsPopupCalendarOpen = false;
            this.dtiEnd.Location = new System.Drawing.Point(127, 139);
            this.dtiEnd.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.dtiEnd.MinDate = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            // 
            // 
            // 
            this.dtiEnd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiEnd.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            this.dtiEnd.MonthCalendar.ClearButtonVisible = true;
            this.dtiEnd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            this.dtiEnd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            this.dtiEnd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            this.dtiEnd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.dtiEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.dtiEnd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            this.dtiEnd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiEnd.MonthCalendar.DisplayMonth = new System.DateTime(2013, 5, 1, 0, 0, 0, 0);
            this.dtiEnd.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday;
            this.dtiEnd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.dtiEnd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            this.dtiEnd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.dtiEnd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiEnd.MonthCalendar.TodayButtonVisible = true;
            this.dtiEnd.Name = "dtiEnd";
            this.dtiEnd.Size = new System.Drawing.Size(80, 20);
            this.dtiEnd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.dtiEnd.TabIndex = 3;
            this.dtiEnd.Value = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            this.dtiEnd.ValueChanged += new System.EventHandler(this.dtiStart_ValueChanged);
            this.dtiEnd.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // dtiStart
            // 
            this.dtiStart.AllowEmptyState = false;
            this.dtiStart.BackgroundStyle.Class = "DateTimeInputBackground";
            this.dtiStart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiStart.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            this.dtiStart.ButtonDropDown.Visible = true;
            this.errorProvider.SetIconAlignment(this.dtiStart, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.dtiStart.IsPopupCalendarOpen = false;
            this.dtiStart.Location = new System.Drawing.Point(127, 108);
            this.dtiStart.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.dtiStart.MinDate = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            // 
            // 
            // 
            this.dtiStart.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiStart.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            this.dtiStart.MonthCalendar.ClearButtonVisible = true;
            this.dtiStart.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            this.dtiStart.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            this.dtiStart.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            this.dtiStart.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            this.dtiStart.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder;
            this.dtiStart.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            this.dtiStart.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiStart.MonthCalendar.DisplayMonth = new System.DateTime(2013, 5, 1, 0, 0, 0, 0);
            this.dtiStart.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday;
            this.dtiStart.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2;
            this.dtiStart.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            this.dtiStart.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground;
            this.dtiStart.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.dtiStart.MonthCalendar.TodayButtonVisible = true;
            this.dtiStart.Name = "dtiStart";
            this.dtiStart.Size = new System.Drawing.Size(80, 20);
            this.dtiStart.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.dtiStart.TabIndex = 2;
            this.dtiStart.Value = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            this.dtiStart.ValueChanged += new System.EventHandler(this.dtiStart_ValueChanged);
            this.dtiStart.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // iiPLZ
            // 
            this.iiPLZ.AllowEmptyState = false;
            this.iiPLZ.BackgroundStyle.Class = "DateTimeInputBackground";
            this.iiPLZ.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.iiPLZ.ButtonCustom.Image = global::Baustellensicherung.Properties.Resources.Search16;
            this.iiPLZ.ButtonCustom.Visible = true;
            this.iiPLZ.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.iiPLZ.DisplayFormat = "0000";
            this.errorProvider.SetIconAlignment(this.iiPLZ, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.iiPLZ.Location = new System.Drawing.Point(73, 6);
            this.iiPLZ.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.iiPLZ.MaxValue = 9999;
            this.iiPLZ.MinValue = 0;
            this.iiPLZ.Name = "iiPLZ";
            this.iiPLZ.Size = new System.Drawing.Size(60, 20);
            this.iiPLZ.TabIndex = 4;
            this.iiPLZ.ValueChanged += new System.EventHandler(this.SetChangesMade);
            this.iiPLZ.ButtonCustomClick += new System.EventHandler(this.iiPLZ_ButtonCustomClick);
            this.iiPLZ.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbAdditionalInfo
            // 
            this.tbAdditionalInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.tbAdditionalInfo.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbAdditionalInfo.Border.Class = "TextBoxBorder";
            this.tbAdditionalInfo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbAdditionalInfo.DisabledBackColor = System.Drawing.Color.White;
            this.tbAdditionalInfo.ForeColor = System.Drawing.Color.Black;
            this.tbAdditionalInfo.Location = new System.Drawing.Point(127, 37);
            this.tbAdditionalInfo.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbAdditionalInfo.MaxLength = 1000;
            this.tbAdditionalInfo.Multiline = true;
            this.tbAdditionalInfo.Name = "tbAdditionalInfo";
            this.tbAdditionalInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.tbAdditionalInfo.ShortcutsEnabled = false;
            this.tbAdditionalInfo.Size = new System.Drawing.Size(851, 60);
            this.tbAdditionalInfo.TabIndex = 1;
            this.tbAdditionalInfo.WatermarkText = "Optionale Beschreibung des Bauvorhabens, bzw. der Baumaßnahme (Oberflächenbehandl" +
    "ung, DDK, etc.)";
            this.tbAdditionalInfo.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbAdditionalInfo.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbBeschreibung
            // 
            this.tbBeschreibung.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.tbBeschreibung.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbBeschreibung.Border.Class = "TextBoxBorder";
            this.tbBeschreibung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbBeschreibung.DisabledBackColor = System.Drawing.Color.White;
            this.tbBeschreibung.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbBeschreibung, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbBeschreibung.Location = new System.Drawing.Point(127, 6);
            this.tbBeschreibung.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbBeschreibung.MaxLength = 1000;
            this.tbBeschreibung.Name = "tbBeschreibung";
            this.tbBeschreibung.ShortcutsEnabled = false;
            this.tbBeschreibung.Size = new System.Drawing.Size(851, 20);
            this.tbBeschreibung.TabIndex = 0;
            this.tbBeschreibung.WatermarkText = "Bezeichnung des Bauvorhabens";
            this.tbBeschreibung.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbBeschreibung.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbOrt
            // 
            this.tbOrt.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.tbOrt.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbOrt.Border.Class = "TextBoxBorder";
            this.tbOrt.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbOrt.ButtonCustom.Image = global::Baustellensicherung.Properties.Resources.Search16;
            this.tbOrt.ButtonCustom.Visible = true;
            this.tbOrt.DisabledBackColor = System.Drawing.Color.White;
            this.tbOrt.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbOrt, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbOrt.Location = new System.Drawing.Point(168, 6);
            this.tbOrt.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbOrt.MaxLength = 100;
            this.tbOrt.Name = "tbOrt";
            this.tbOrt.ShortcutsEnabled = false;
            this.tbOrt.Size = new System.Drawing.Size(374, 22);
            this.tbOrt.TabIndex = 5;
            this.tbOrt.WatermarkText = "Ort/Gemeinde";
            this.tbOrt.ButtonCustomClick += new System.EventHandler(this.tbOrt_ButtonCustomClick);
            this.tbOrt.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbOrt.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbBaufuehrerTelefonArbeitsfrei
            // 
            this.tbBaufuehrerTelefonArbeitsfrei.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbBaufuehrerTelefonArbeitsfrei.Border.Class = "TextBoxBorder";
            this.tbBaufuehrerTelefonArbeitsfrei.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbBaufuehrerTelefonArbeitsfrei.DisabledBackColor = System.Drawing.Color.White;
            this.tbBaufuehrerTelefonArbeitsfrei.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbBaufuehrerTelefonArbeitsfrei, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbBaufuehrerTelefonArbeitsfrei.Location = new System.Drawing.Point(127, 352);
            this.tbBaufuehrerTelefonArbeitsfrei.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbBaufuehrerTelefonArbeitsfrei.MaxLength = 35;
            this.tbBaufuehrerTelefonArbeitsfrei.Name = "tbBaufuehrerTelefonArbeitsfrei";
            this.tbBaufuehrerTelefonArbeitsfrei.ShortcutsEnabled = false;
            this.tbBaufuehrerTelefonArbeitsfrei.Size = new System.Drawing.Size(195, 20);
            this.tbBaufuehrerTelefonArbeitsfrei.TabIndex = 22;
            this.tbBaufuehrerTelefonArbeitsfrei.WatermarkText = "Tel. Nr.";
            this.tbBaufuehrerTelefonArbeitsfrei.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbBaufuehrerTelefonArbeitsfrei.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbBaufuehrerTelefon
            // 
            this.tbBaufuehrerTelefon.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbBaufuehrerTelefon.Border.Class = "TextBoxBorder";
            this.tbBaufuehrerTelefon.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbBaufuehrerTelefon.DisabledBackColor = System.Drawing.Color.White;
            this.tbBaufuehrerTelefon.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbBaufuehrerTelefon, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbBaufuehrerTelefon.Location = new System.Drawing.Point(127, 321);
            this.tbBaufuehrerTelefon.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbBaufuehrerTelefon.MaxLength = 35;
            this.tbBaufuehrerTelefon.Name = "tbBaufuehrerTelefon";
            this.tbBaufuehrerTelefon.ShortcutsEnabled = false;
            this.tbBaufuehrerTelefon.Size = new System.Drawing.Size(195, 20);
            this.tbBaufuehrerTelefon.TabIndex = 21;
            this.tbBaufuehrerTelefon.WatermarkText = "Tel. Nr.";
            this.tbBaufuehrerTelefon.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbBaufuehrerTelefon.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbBaufuehrerName
            // 
            this.tbBaufuehrerName.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.tbBaufuehrerName.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbBaufuehrerName.Border.Class = "TextBoxBorder";
            this.tbBaufuehrerName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbBaufuehrerName.DisabledBackColor = System.Drawing.Color.White;
            this.tbBaufuehrerName.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbBaufuehrerName, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbBaufuehrerName.Location = new System.Drawing.Point(127, 290);
            this.tbBaufuehrerName.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbBaufuehrerName.MaxLength = 35;
            this.tbBaufuehrerName.Name = "tbBaufuehrerName";
            this.tbBaufuehrerName.ShortcutsEnabled = false;
            this.tbBaufuehrerName.Size = new System.Drawing.Size(851, 20);
            this.tbBaufuehrerName.TabIndex = 20;
            this.tbBaufuehrerName.WatermarkText = "Name des Bauführers";
            this.tbBaufuehrerName.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbBaufuehrerName.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbKreuzungTo
            // 
            this.tbKreuzungTo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.tbKreuzungTo.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbKreuzungTo.Border.Class = "TextBoxBorder";
            this.tbKreuzungTo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbKreuzungTo.DisabledBackColor = System.Drawing.Color.White;
            this.tbKreuzungTo.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbKreuzungTo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbKreuzungTo.Location = new System.Drawing.Point(818, 6);
            this.tbKreuzungTo.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbKreuzungTo.MaxLength = 35;
            this.tbKreuzungTo.Name = "tbKreuzungTo";
            this.tbKreuzungTo.ShortcutsEnabled = false;
            this.tbKreuzungTo.Size = new System.Drawing.Size(151, 20);
            this.tbKreuzungTo.TabIndex = 12;
            this.tbKreuzungTo.WatermarkText = "Kreuzung, markantes Gebäude,...";
            this.tbKreuzungTo.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbKreuzungTo.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbKreuzungFrom
            // 
            this.tbKreuzungFrom.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.tbKreuzungFrom.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbKreuzungFrom.Border.Class = "TextBoxBorder";
            this.tbKreuzungFrom.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbKreuzungFrom.DisabledBackColor = System.Drawing.Color.White;
            this.tbKreuzungFrom.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbKreuzungFrom, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbKreuzungFrom.Location = new System.Drawing.Point(613, 6);
            this.tbKreuzungFrom.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbKreuzungFrom.MaxLength = 35;
            this.tbKreuzungFrom.Name = "tbKreuzungFrom";
            this.tbKreuzungFrom.ShortcutsEnabled = false;
            this.tbKreuzungFrom.Size = new System.Drawing.Size(151, 20);
            this.tbKreuzungFrom.TabIndex = 11;
            this.tbKreuzungFrom.WatermarkText = "Kreuzung, markantes Gebäude,...";
            this.tbKreuzungFrom.TextChanged += new System.EventHandler(this.SetChangesMade);
            this.tbKreuzungFrom.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // tbRoadname
            // 
            this.tbRoadname.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.tbRoadname.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.tbRoadname.Border.Class = "TextBoxBorder";
            this.tbRoadname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.tbRoadname.ButtonCustom.Image = global::Baustellensicherung.Properties.Resources.Search16;
            this.tbRoadname.ButtonCustom.Text = "In Karte suchen";
            this.tbRoadname.ButtonCustom.Visible = true;
            this.tbRoadname.DisabledBackColor = System.Drawing.Color.White;
            this.tbRoadname.ForeColor = System.Drawing.Color.Black;
            this.errorProvider.SetIconAlignment(this.tbRoadname, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.tbRoadname.Location = new System.Drawing.Point(595, 6);
            this.tbRoadname.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.tbRoadname.MaxLength = 35;
            this.tbRoadname.Name = "tbRoadname";
            this.tbRoadname.ShortcutsEnabled = false;
            this.tbRoadname.Size = new System.Drawing.Size(374, 22);
            this.tbRoadname.TabIndex = 6;
            this.tbRoadname.WatermarkText = "Straßenname";
            this.tbRoadname.ButtonCustomClick += new System.EventHandler(this.btnSearchRoad_Click);
            this.tbRoadname.TextChanged += new System.EventHandler(this.RedrawPlan_OnValueChanged);
            this.tbRoadname.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // diBreiteRestfahrbahn
            // 
            this.diBreiteRestfahrbahn.AllowEmptyState = false;
            this.diBreiteRestfahrbahn.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.diBreiteRestfahrbahn.BackgroundStyle.Class = "DateTimeInputBackground";
            this.diBreiteRestfahrbahn.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.diBreiteRestfahrbahn.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.diBreiteRestfahrbahn.DisplayFormat = "F1";
            this.errorProvider.SetIconAlignment(this.diBreiteRestfahrbahn, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.diBreiteRestfahrbahn.Increment = 1D;
            this.diBreiteRestfahrbahn.Location = new System.Drawing.Point(342, 6);
            this.diBreiteRestfahrbahn.MaxValue = 100000D;
            this.diBreiteRestfahrbahn.MinValue = 0D;
            this.diBreiteRestfahrbahn.Name = "diBreiteRestfahrbahn";
            this.diBreiteRestfahrbahn.ShowUpDown = true;
            this.diBreiteRestfahrbahn.Size = new System.Drawing.Size(60, 20);
            this.diBreiteRestfahrbahn.TabIndex = 16;
            this.diBreiteRestfahrbahn.ValueChanged += new System.EventHandler(this.SetChangesMade);
            this.diBreiteRestfahrbahn.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // diBreiteStrasse
            // 
            this.diBreiteStrasse.AllowEmptyState = false;
            this.diBreiteStrasse.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.diBreiteStrasse.BackgroundStyle.Class = "DateTimeInputBackground";
            this.diBreiteStrasse.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.diBreiteStrasse.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.diBreiteStrasse.DisplayFormat = "F1";
            this.errorProvider.SetIconAlignment(this.diBreiteStrasse, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.diBreiteStrasse.Increment = 1D;
            this.diBreiteStrasse.Location = new System.Drawing.Point(133, 6);
            this.diBreiteStrasse.MaxValue = 100000D;
            this.diBreiteStrasse.MinValue = 0D;
            this.diBreiteStrasse.Name = "diBreiteStrasse";
            this.diBreiteStrasse.ShowUpDown = true;
            this.diBreiteStrasse.Size = new System.Drawing.Size(60, 20);
            this.diBreiteStrasse.TabIndex = 15;
            this.diBreiteStrasse.ValueChanged += new System.EventHandler(this.diBreiteBaufeld_ValueChanged);
            this.diBreiteStrasse.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // diWidthBaufeld
            // 
            this.diWidthBaufeld.AllowEmptyState = false;
            this.diWidthBaufeld.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.diWidthBaufeld.BackgroundStyle.Class = "DateTimeInputBackground";
            this.diWidthBaufeld.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.diWidthBaufeld.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.diWidthBaufeld.DisplayFormat = "F1";
            this.errorProvider.SetIconAlignment(this.diWidthBaufeld, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.diWidthBaufeld.Increment = 1D;
            this.diWidthBaufeld.Location = new System.Drawing.Point(127, 57);
            this.diWidthBaufeld.MaxValue = 100000D;
            this.diWidthBaufeld.MinValue = 0D;
            this.diWidthBaufeld.Name = "diWidthBaufeld";
            this.diWidthBaufeld.ShowUpDown = true;
            this.diWidthBaufeld.Size = new System.Drawing.Size(78, 20);
            this.diWidthBaufeld.TabIndex = 14;
            this.diWidthBaufeld.ValueChanged += new System.EventHandler(this.diBreiteBaufeld_ValueChanged);
            this.diWidthBaufeld.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // diLengthBaufeld
            // 
            this.diLengthBaufeld.AllowEmptyState = false;
            this.diLengthBaufeld.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.diLengthBaufeld.BackgroundStyle.Class = "DateTimeInputBackground";
            this.diLengthBaufeld.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.diLengthBaufeld.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.diLengthBaufeld.DisplayFormat = "F1";
            this.errorProvider.SetIconAlignment(this.diLengthBaufeld, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.diLengthBaufeld.Increment = 1D;
            this.diLengthBaufeld.Location = new System.Drawing.Point(127, 31);
            this.diLengthBaufeld.MaxValue = 100000D;
            this.diLengthBaufeld.MinValue = 0D;
            this.diLengthBaufeld.Name = "diLengthBaufeld";
            this.diLengthBaufeld.ShowUpDown = true;
            this.diLengthBaufeld.Size = new System.Drawing.Size(78, 20);
            this.diLengthBaufeld.TabIndex = 13;
            this.diLengthBaufeld.ValueChanged += new System.EventHandler(this.SetChangesMade);
            this.diLengthBaufeld.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // diBisKM
            // 
            this.diBisKM.BackgroundStyle.Class = "DateTimeInputBackground";
            this.diBisKM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.diBisKM.ButtonClear.Visible = true;
            this.diBisKM.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.diBisKM.DisplayFormat = "F3";
            this.errorProvider.SetIconAlignment(this.diBisKM, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.diBisKM.Increment = 0.1D;
            this.diBisKM.Location = new System.Drawing.Point(191, 6);
            this.diBisKM.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.diBisKM.MaxValue = 100000D;
            this.diBisKM.MinValue = 0D;
            this.diBisKM.Name = "diBisKM";
            this.diBisKM.ShowUpDown = true;
            this.diBisKM.Size = new System.Drawing.Size(80, 20);
            this.diBisKM.TabIndex = 8;
            this.diBisKM.ValueChanged += new System.EventHandler(this.diKM_ValueChanged);
            this.diBisKM.ValueObjectChanged += new System.EventHandler(this.SetChangesMade);
            this.diBisKM.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // diVonKM
            // 
            this.diVonKM.BackgroundStyle.Class = "DateTimeInputBackground";
            this.diVonKM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.diVonKM.ButtonClear.Visible = true;
            this.diVonKM.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            this.diVonKM.DisplayFormat = "F3";
            this.errorProvider.SetIconAlignment(this.diVonKM, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.diVonKM.Increment = 0.1D;
            this.diVonKM.Location = new System.Drawing.Point(58, 6);
            this.diVonKM.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            this.diVonKM.MaxValue = 10000D;
            this.diVonKM.MinValue = 0D;
            this.diVonKM.Name = "diVonKM";
            this.diVonKM.ShowUpDown = true;
            this.diVonKM.Size = new System.Drawing.Size(80, 20);
            this.diVonKM.TabIndex = 7;
            this.diVonKM.ValueChanged += new System.EventHandler(this.diKM_ValueChanged);
            this.diVonKM.ValueObjectChanged += new System.EventHandler(this.SetChangesMade);
            this.diVonKM.Enter += new System.EventHandler(this.resetErrorOnFocus_Enter);
            // 
            // labelX42
            // 
            this.labelX42.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX42.AutoSize = true;
            // 
            // 
            // 
            this.labelX42.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX42.Location = new System.Drawing.Point(200, 8);
            this.labelX42.Name = "labelX42";
            this.labelX42.Size = new System.Drawing.Size(117, 15);
            this.labelX42.TabIndex = 7;
            this.labelX42.Text = "Restfahrbahnbreite [m]:";
            // 
            // labelX39
            // 
            this.labelX39.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX39.AutoSize = true;
            // 
            // 
            // 
            this.labelX39.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX39.Location = new System.Drawing.Point(4, 8);
            this.labelX39.Name = "labelX39";
            this.labelX39.Size = new System.Drawing.Size(103, 15);
            this.labelX39.TabIndex = 7;
            this.labelX39.Text = "Breite Fahrbahn [m]:";
            // 
            // labelX37
            // 
            this.labelX37.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX37.AutoSize = true;
            this.labelX37.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.labelX37.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX37.Location = new System.Drawing.Point(8, 59);
            this.labelX37.Name = "labelX37";
            this.labelX37.Size = new System.Drawing.Size(93, 15);
            this.labelX37.TabIndex = 7;
            this.labelX37.Text = "Breite Baufeld [m]:";
            // 
            // labelX12
            // 
            this.labelX12.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX12.AutoSize = true;
            this.labelX12.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            this.labelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX12.Location = new System.Drawing.Point(8, 33);
            this.labelX12.Name = "labelX12";
            this.labelX12.Size = new System.Drawing.Size(95, 15);
            this.labelX12.TabIndex = 7;
            this.labelX12.Text = "Länge Baufeld [m]:";
            // 
            // labelX25
            // 
            this.labelX25.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX25.AutoSize = true;
            // 
            // 
            // 
            this.labelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX25.Location = new System.Drawing.Point(4, 59);
            this.labelX25.Name = "labelX25";
            this.labelX25.Size = new System.Drawing.Size(108, 15);
            this.labelX25.TabIndex = 7;
            this.labelX25.Text = "Zusätzliche Angaben:";
            // 
            // labelX23
            // 
            this.labelX23.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX23.AutoSize = true;
            // 
            // 
            // 
            this.labelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX23.Location = new System.Drawing.Point(4, 8);
            this.labelX23.Name = "labelX23";
            this.labelX23.Size = new System.Drawing.Size(69, 15);
            this.labelX23.TabIndex = 7;
            this.labelX23.Text = "Bezeichnung:";
            // 
            // labelX7
            // 
            this.labelX7.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX7.AutoSize = true;
            // 
            // 
            // 
            this.labelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX7.Location = new System.Drawing.Point(4, 172);
            this.labelX7.Name = "labelX7";
            this.labelX7.Size = new System.Drawing.Size(98, 15);
            this.labelX7.TabIndex = 7;
            this.labelX7.Text = "Anzahl Arbeitstage:";
            // 
            // labelX3
            // 
            this.labelX3.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX3.AutoSize = true;
            // 
            // 
            // 
            this.labelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX3.Location = new System.Drawing.Point(4, 110);
            this.labelX3.Name = "labelX3";
            this.labelX3.Size = new System.Drawing.Size(58, 15);
            this.labelX3.TabIndex = 7;
            this.labelX3.Text = "Baubeginn:";
            // 
            // tabControlMain
            // 
            this.tabControlMain.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tabControlMain.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabControlMain.CloseButtonOnTabsAlwaysDisplayed = false;
            // 
            // 
            // 
            this.tabControlMain.ControlBox.CloseBox.Name = "";
            // 
            // 
            // 
            this.tabControlMain.ControlBox.MenuBox.Name = "";
            this.tabControlMain.ControlBox.Name = "";
            this.tabControlMain.ControlBox.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.tabControlMain.ControlBox.MenuBox,
            this.tabControlMain.ControlBox.CloseBox});
            this.tabControlMain.ControlBox.Visible = false;
            this.tabControlMain.Controls.Add(this.tabPnlAllgemeineDaten);
            this.tabControlMain.Controls.Add(this.tabPnlRegelplan);
            this.tabControlMain.Controls.Add(this.tabPnlMap);
            this.tabControlMain.ForeColor = System.Drawing.Color.Black;
            this.tabControlMain.Location = new System.Drawing.Point(8, 169);
            this.tabControlMain.Name = "tabControlMain";
            this.tabControlMain.ReorderTabsEnabled = false;
            this.tabControlMain.SelectedTabFont = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tabControlMain.SelectedTabIndex = 0;
            this.tabControlMain.Size = new System.Drawing.Size(994, 530);
            this.tabControlMain.TabFont = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tabControlMain.TabIndex = 14;
            this.tabControlMain.Tabs.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.tabItemAllgemein,
            this.tabItemMap,
            this.tabItemRegelplan});
            this.tabControlMain.ValidateFormOnTabSelection = false;
            this.tabControlMain.SelectedTabChanged += new System.EventHandler<DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs>(this.tabControl_SelectedTabChanged);
            // 
            // tabPnlAllgemeineDaten
            // 
            this.tabPnlAllgemeineDaten.Controls.Add(this.tlpAllgemein);
            this.tabPnlAllgemeineDaten.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabPnlAllgemeineDaten.Location = new System.Drawing.Point(0, 27);
            this.tabPnlAllgemeineDaten.Name = "tabPnlAllgemeineDaten";
            this.tabPnlAllgemeineDaten.Size = new System.Drawing.Size(994, 503);
            this.tabPnlAllgemeineDaten.TabIndex = 0;
            this.tabPnlAllgemeineDaten.TabItem = this.tabItemAllgemein;
            // 
            // tlpAllgemein
            // 
            this.tlpAllgemein.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tlpAllgemein.BackColor = System.Drawing.Color.White;
            this.tlpAllgemein.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Single;
            this.tlpAllgemein.ColumnCount = 2;
            this.tlpAllgemein.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle());
            this.tlpAllgemein.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpAllgemein.Controls.Add(this.iiNumWorkingDays, 1, 4);
            this.tlpAllgemein.Controls.Add(this.labelX23, 0, 0);
            this.tlpAllgemein.Controls.Add(this.tbBeschreibung, 1, 0);
            this.tlpAllgemein.Controls.Add(this.tbAdditionalInfo, 1, 1);
            this.tlpAllgemein.Controls.Add(this.labelX25, 0, 1);
            this.tlpAllgemein.Controls.Add(this.labelX3, 0, 2);
            this.tlpAllgemein.Controls.Add(this.dtiArbeitszeitTo, 1, 6);
            this.tlpAllgemein.Controls.Add(this.dtiArbeitszeitFrom, 1, 5);
            this.tlpAllgemein.Controls.Add(this.dtiStart, 1, 2);
            this.tlpAllgemein.Controls.Add(this.labelX27, 0, 3);
            this.tlpAllgemein.Controls.Add(this.tbBaufuehrerTelefonArbeitsfrei, 1, 10);
            this.tlpAllgemein.Controls.Add(this.dtiEnd, 1, 3);
            this.tlpAllgemein.Controls.Add(this.tbBaufuehrerTelefon, 1, 9);
            this.tlpAllgemein.Controls.Add(this.labelX7, 0, 4);
            this.tlpAllgemein.Controls.Add(this.tbBaufuehrerName, 1, 8);
            this.tlpAllgemein.Controls.Add(this.labelX6, 0, 5);
            this.tlpAllgemein.Controls.Add(this.labelX28, 0, 6);
            this.tlpAllgemein.Controls.Add(this.pnlHelp1, 0, 7);
            this.tlpAllgemein.Controls.Add(this.labelX16, 0, 8);
            this.tlpAllgemein.Controls.Add(this.labelX17, 0, 9);
            this.tlpAllgemein.Controls.Add(this.labelX18, 0, 10);
            this.tlpAllgemein.Location = new System.Drawing.Point(9, 7);
            this.tlpAllgemein.Name = "tlpAllgemein";
            this.tlpAllgemein.RowCount = 11;
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpAllgemein.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tlpAllgemein.Size = new System.Drawing.Size(982, 377);
            this.tlpAllgemein.TabIndex = 0;
            // 
            // labelX27
            // 
            this.labelX27.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX27.AutoSize = true;
            // 
            // 
            // 
            this.labelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX27.Location = new System.Drawing.Point(4, 141);
            this.labelX27.Name = "labelX27";
            this.labelX27.Size = new System.Drawing.Size(50, 15);
            this.labelX27.TabIndex = 7;
            this.labelX27.Text = "Bauende:";
            // 
            // labelX6
            // 
            this.labelX6.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX6.AutoSize = true;
            // 
            // 
            // 
            this.labelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX6.Location = new System.Drawing.Point(4, 203);
            this.labelX6.Name = "labelX6";
            this.labelX6.Size = new System.Drawing.Size(78, 15);
            this.labelX6.TabIndex = 7;
            this.labelX6.Text = "Arbeitszeit von:";
            // 
            // labelX28
            // 
            this.labelX28.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX28.AutoSize = true;
            // 
            // 
            // 
            this.labelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX28.Location = new System.Drawing.Point(4, 234);
            this.labelX28.Name = "labelX28";
            this.labelX28.Size = new System.Drawing.Size(74, 15);
            this.labelX28.TabIndex = 7;
            this.labelX28.Text = "Arbeitszeit bis:";
            // 
            // pnlHelp1
            // 
            this.tlpAllgemein.SetColumnSpan(this.pnlHelp1, 2);
            this.pnlHelp1.Controls.Add(this.cbArbeitszeitSonntag);
            this.pnlHelp1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlHelp1.Location = new System.Drawing.Point(1, 258);
            this.pnlHelp1.Margin = new System.Windows.Forms.Padding(0);
            this.pnlHelp1.Name = "pnlHelp1";
            this.pnlHelp1.Size = new System.Drawing.Size(980, 26);
            this.pnlHelp1.TabIndex = 24;
            // 
            // labelX16
            // 
            this.labelX16.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX16.AutoSize = true;
            // 
            // 
            // 
            this.labelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX16.Location = new System.Drawing.Point(4, 292);
            this.labelX16.Name = "labelX16";
            this.labelX16.Size = new System.Drawing.Size(116, 15);
            this.labelX16.TabIndex = 7;
            this.labelX16.Text = "Verantwortl. Bauführer:";
            // 
            // labelX17
            // 
            this.labelX17.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX17.AutoSize = true;
            // 
            // 
            // 
            this.labelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX17.Location = new System.Drawing.Point(4, 323);
            this.labelX17.Name = "labelX17";
            this.labelX17.Size = new System.Drawing.Size(42, 15);
            this.labelX17.TabIndex = 7;
            this.labelX17.Text = "Telefon:";
            // 
            // labelX18
            // 
            this.labelX18.Anchor = System.Windows.Forms.AnchorStyles.Left;
            this.labelX18.AutoSize = true;
            // 
            // 
            // 
            this.labelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX18.Location = new System.Drawing.Point(4, 354);
            this.labelX18.Name = "labelX18";
            this.labelX18.Size = new System.Drawing.Size(72, 15);
            this.labelX18.TabIndex = 7;
            this.labelX18.Text = "Telefon privat:";
            // 
            // tabItemAllgemein
            // 
            this.tabItemAllgemein.AttachedControl = this.tabPnlAllgemeineDaten;
            this.tabItemAllgemein.GlobalItem = false;
            this.tabItemAllgemein.Name = "tabItemAllgemein";
            this.tabItemAllgemein.Text = "1. Allgemeine Daten eingeben";
            // 
            // tabPnlRegelplan
            // 
            this.tabPnlRegelplan.Controls.Add(this.pnlBG);
            this.tabPnlRegelplan.Controls.Add(this.sliderZoom);
            this.tabPnlRegelplan.Controls.Add(this.pnlRegelplanHeader);
            this.tabPnlRegelplan.Controls.Add(this.pnlRegelplanLeft);
            this.tabPnlRegelplan.Controls.Add(this.btnResetSelection);
            this.tabPnlRegelplan.Controls.Add(this.sgRegelplan);
            this.tabPnlRegelplan.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabPnlRegelplan.Location = new System.Drawing.Point(0, 27);
            this.tabPnlRegelplan.Name = "tabPnlRegelplan";
            // 
            // 
            // 
            superTabLinearGradientColorTable1.Colors = new System.Drawing.Color[] {
        System.Drawing.Color.White};
            superTabPanelItemColorTable1.Background = superTabLinearGradientColorTable1;
            superTabPanelItemColorTable1.OuterBorder = System.Drawing.Color.Gray;
            superTabPanelColorTable1.Default = superTabPanelItemColorTable1;
            this.tabPnlRegelplan.PanelColor = superTabPanelColorTable1;
            this.tabPnlRegelplan.Size = new System.Drawing.Size(994, 503);
            this.tabPnlRegelplan.TabIndex = 1;
            this.tabPnlRegelplan.TabItem = this.tabItemRegelplan;
            // 
            // pnlBG
            // 
            this.pnlBG.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlBG.AutoScroll = true;
            // 
            // 
            // 
            this.pnlBG.CanvasColor = System.Drawing.SystemColors.Control;
            this.pnlBG.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.pnlBG.Controls.Add(this.pnlPlan);
            this.pnlBG.DisabledBackColor = System.Drawing.Color.Empty;
            this.pnlBG.Location = new System.Drawing.Point(284, 34);
            this.pnlBG.Name = "pnlBG";
            this.pnlBG.Size = new System.Drawing.Size(704, 445);
            // 
            // 
            // 
            this.pnlBG.Style.Alignment = System.Drawing.StringAlignment.Center;
            this.pnlBG.Style.BackColor1.Color = System.Drawing.Color.White;
            this.pnlBG.Style.BackColor2.Color = System.Drawing.Color.White;
            this.pnlBG.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine;
        }
    }
}
