/*
 * Sets up the form's ribbon and its backstage file view. Buttons get images from the project
 * resources or the form's resource file, are grouped into ribbon bars and panels, and are wired to
 * click handlers. The FSV link buttons share one handler and differ only by Tag. The info, licence
 * and FSV panels start hidden.
 */
namespace Baustellensicherung
{
    public partial class PlanGenerationForm
    {
        private DevComponents.DotNetBar.ButtonItem btnRecentService;
        private DevComponents.DotNetBar.BaseItem superTabControlBackstageSuperTabControl3;
        private DevComponents.DotNetBar.BaseItem panelEx2_Fill;
        private DevComponents.DotNetBar.TabStrip superTabStrip1;
        private DevComponents.DotNetBar.ItemContainer itemContainer9;
        private DevComponents.DotNetBar.LabelItem labelItem1;
        private DevComponents.DotNetBar.ItemContainer itemContainer10;
        private DevComponents.DotNetBar.LabelItem labelItem3;
        private DevComponents.DotNetBar.LabelItem labelItem4;
        private DevComponents.DotNetBar.LabelItem lblNameT;
        private DevComponents.DotNetBar.LabelItem lblVersionT;
        private DevComponents.DotNetBar.LabelItem lblVersionsdatumT;
        private DevComponents.DotNetBar.LabelItem lblVersionsdatum;
        private DevComponents.DotNetBar.LabelItem lblName;
        private DevComponents.DotNetBar.LabelItem lblVersion;
        private DevComponents.DotNetBar.LabelItem labelItem25;
        private DevComponents.DotNetBar.LabelItem labelItem26;
        private DevComponents.DotNetBar.LabelItem lblFirmaT;
        private DevComponents.DotNetBar.LabelItem lblLizInfo;
        private DevComponents.DotNetBar.LabelItem lblFirma;
        private DevComponents.DotNetBar.LabelItem lblFSVNameT;
        private DevComponents.DotNetBar.LabelItem lblFSVVersionT;
        private DevComponents.DotNetBar.LabelItem lblFSVName;
        private DevComponents.DotNetBar.LabelItem lblFSVVersion;

        /// <summary>
        /// Sets properties on controls that this method never creates, so every control it
        /// references must already exist before it runs. Otherwise the first property access throws
        /// a NullReferenceException.
        /// </summary>
        private void InitializeComponentPart6()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PlanGenerationForm));
            // 
            // btnFSVRVE
            // 
            this.btnFSVRVE.Image = global::Baustellensicherung.Properties.Resources.picEisenbahn32;
            this.btnFSVRVE.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnFSVRVE.Name = "btnFSVRVE";
            this.btnFSVRVE.SubItemsExpandWidth = 14;
            this.btnFSVRVE.Tag = "RVE";
            this.btnFSVRVE.Text = "RVE\r\n(Eisenbahnwesen)";
            this.btnFSVRVE.Click += new System.EventHandler(this.btnFSVOpenLink_Click);
            // 
            // btnFSVRVS
            // 
            this.btnFSVRVS.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnFSVRVS.Image = global::Baustellensicherung.Properties.Resources.picRoad32;
            this.btnFSVRVS.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnFSVRVS.Name = "btnFSVRVS";
            this.btnFSVRVS.SubItemsExpandWidth = 14;
            this.btnFSVRVS.Tag = "RVS";
            this.btnFSVRVS.Text = "RVS\r\n(Straßenwesen)";
            this.btnFSVRVS.Click += new System.EventHandler(this.btnFSVOpenLink_Click);
            // 
            // itemContainer2
            // 
            this.itemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer2.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer2.Name = "itemContainer2";
            this.itemContainer2.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnFSVWoerterbuch,
            this.btnFSVLeistungsbeschreibung,
            this.btnFSVAuthentischeInterpretationen});
            this.itemContainer2.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer2.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle;
            // 
            // btnFSVWoerterbuch
            // 
            this.btnFSVWoerterbuch.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnFSVWoerterbuch.Image = global::Baustellensicherung.Properties.Resources.picBookOpen16;
            this.btnFSVWoerterbuch.Name = "btnFSVWoerterbuch";
            this.btnFSVWoerterbuch.Tag = "WoerterbuchVerkehrswesen";
            this.btnFSVWoerterbuch.Text = "Wörterbuch Verkehrswesen";
            this.btnFSVWoerterbuch.Click += new System.EventHandler(this.btnFSVOpenLink_Click);
            // 
            // btnFSVLeistungsbeschreibung
            // 
            this.btnFSVLeistungsbeschreibung.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnFSVLeistungsbeschreibung.Image = global::Baustellensicherung.Properties.Resources.picArchive16;
            this.btnFSVLeistungsbeschreibung.Name = "btnFSVLeistungsbeschreibung";
            this.btnFSVLeistungsbeschreibung.Tag = "Leistungsbeschreibungen";
            this.btnFSVLeistungsbeschreibung.Text = "Leistungsbeschreibungen";
            this.btnFSVLeistungsbeschreibung.Click += new System.EventHandler(this.btnFSVOpenLink_Click);
            // 
            // btnFSVAuthentischeInterpretationen
            // 
            this.btnFSVAuthentischeInterpretationen.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnFSVAuthentischeInterpretationen.Image = global::Baustellensicherung.Properties.Resources.picDocument16;
            this.btnFSVAuthentischeInterpretationen.Name = "btnFSVAuthentischeInterpretationen";
            this.btnFSVAuthentischeInterpretationen.Tag = "AuthentischeInterpretationen";
            this.btnFSVAuthentischeInterpretationen.Text = "Authentische Interpretationen";
            this.btnFSVAuthentischeInterpretationen.Click += new System.EventHandler(this.btnFSVOpenLink_Click);
            // 
            // btnFSVOrganisation
            // 
            this.btnFSVOrganisation.BeginGroup = true;
            this.btnFSVOrganisation.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnFSVOrganisation.Image = global::Baustellensicherung.Properties.Resources.picOrganisation32;
            this.btnFSVOrganisation.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnFSVOrganisation.Name = "btnFSVOrganisation";
            this.btnFSVOrganisation.SubItemsExpandWidth = 14;
            this.btnFSVOrganisation.Tag = "Organisation";
            this.btnFSVOrganisation.Text = "Organisation";
            this.btnFSVOrganisation.Click += new System.EventHandler(this.btnFSVOpenLink_Click);
            // 
            // ribbonBarLizenzTools
            // 
            this.ribbonBarLizenzTools.AutoOverflowEnabled = true;
            this.ribbonBarLizenzTools.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzTools.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzTools.ContainerControlProcessDialogKey = true;
            this.ribbonBarLizenzTools.DragDropSupport = true;
            this.ribbonBarLizenzTools.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center;
            this.ribbonBarLizenzTools.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnLizenzTestOnline,
            this.btnLizenzTestDataDirectory});
            this.ribbonBarLizenzTools.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.ribbonBarLizenzTools.Location = new System.Drawing.Point(243, 3);
            this.ribbonBarLizenzTools.Name = "ribbonBarLizenzTools";
            this.ribbonBarLizenzTools.Size = new System.Drawing.Size(164, 98);
            this.ribbonBarLizenzTools.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonBarLizenzTools.TabIndex = 2;
            this.ribbonBarLizenzTools.Text = "Tools";
            this.ribbonBarLizenzTools.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzTools.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzTools.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle;
            // 
            // btnLizenzTestOnline
            // 
            this.btnLizenzTestOnline.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnLizenzTestOnline.Image = global::Baustellensicherung.Properties.Resources.picFirewallHelp32;
            this.btnLizenzTestOnline.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnLizenzTestOnline.Name = "btnLizenzTestOnline";
            this.btnLizenzTestOnline.SubItemsExpandWidth = 14;
            this.btnLizenzTestOnline.Text = "Online-\r\nVerbindung testen";
            // 
            // btnLizenzTestDataDirectory
            // 
            this.btnLizenzTestDataDirectory.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnLizenzTestDataDirectory.Image = global::Baustellensicherung.Properties.Resources.picServerOk32;
            this.btnLizenzTestDataDirectory.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnLizenzTestDataDirectory.Name = "btnLizenzTestDataDirectory";
            this.btnLizenzTestDataDirectory.SubItemsExpandWidth = 14;
            this.btnLizenzTestDataDirectory.Text = "Datenpfad\r\ntesten";
            // 
            // ribbonBarLizenzConfig
            // 
            this.ribbonBarLizenzConfig.AutoOverflowEnabled = true;
            this.ribbonBarLizenzConfig.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzConfig.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzConfig.ContainerControlProcessDialogKey = true;
            this.ribbonBarLizenzConfig.DragDropSupport = true;
            this.ribbonBarLizenzConfig.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center;
            this.ribbonBarLizenzConfig.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnLizenzProxy});
            this.ribbonBarLizenzConfig.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.ribbonBarLizenzConfig.Location = new System.Drawing.Point(141, 3);
            this.ribbonBarLizenzConfig.MinimumSize = new System.Drawing.Size(100, 0);
            this.ribbonBarLizenzConfig.Name = "ribbonBarLizenzConfig";
            this.ribbonBarLizenzConfig.Size = new System.Drawing.Size(100, 98);
            this.ribbonBarLizenzConfig.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonBarLizenzConfig.TabIndex = 1;
            this.ribbonBarLizenzConfig.Text = "Konfiguration";
            this.ribbonBarLizenzConfig.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzConfig.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzConfig.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle;
            // 
            // btnLizenzProxy
            // 
            this.btnLizenzProxy.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnLizenzProxy.Image = global::Baustellensicherung.Properties.Resources.picFirewallInternet32;
            this.btnLizenzProxy.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnLizenzProxy.Name = "btnLizenzProxy";
            this.btnLizenzProxy.SubItemsExpandWidth = 14;
            this.btnLizenzProxy.Text = "Proxy";
            // 
            // ribbonBarLizenzLizenz
            // 
            this.ribbonBarLizenzLizenz.AutoOverflowEnabled = true;
            this.ribbonBarLizenzLizenz.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzLizenz.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzLizenz.ContainerControlProcessDialogKey = true;
            this.ribbonBarLizenzLizenz.DragDropSupport = true;
            this.ribbonBarLizenzLizenz.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center;
            this.ribbonBarLizenzLizenz.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnLizenzLizenz,
            this.btnLizenzVerlaengern});
            this.ribbonBarLizenzLizenz.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.ribbonBarLizenzLizenz.Location = new System.Drawing.Point(3, 3);
            this.ribbonBarLizenzLizenz.Name = "ribbonBarLizenzLizenz";
            this.ribbonBarLizenzLizenz.Size = new System.Drawing.Size(136, 98);
            this.ribbonBarLizenzLizenz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonBarLizenzLizenz.TabIndex = 0;
            this.ribbonBarLizenzLizenz.Text = "Lizenz";
            this.ribbonBarLizenzLizenz.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzLizenz.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarLizenzLizenz.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle;
            // 
            // btnLizenzLizenz
            // 
            this.btnLizenzLizenz.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnLizenzLizenz.Image = global::Baustellensicherung.Properties.Resources.picProtectOk32;
            this.btnLizenzLizenz.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnLizenzLizenz.Name = "btnLizenzLizenz";
            this.btnLizenzLizenz.SubItemsExpandWidth = 14;
            this.btnLizenzLizenz.Text = "Lizenz deaktivieren";
            // 
            // btnLizenzVerlaengern
            // 
            this.btnLizenzVerlaengern.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnLizenzVerlaengern.Image = global::Baustellensicherung.Properties.Resources.picProtectOk32;
            this.btnLizenzVerlaengern.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnLizenzVerlaengern.Name = "btnLizenzVerlaengern";
            this.btnLizenzVerlaengern.SubItemsExpandWidth = 14;
            this.btnLizenzVerlaengern.Text = "Lizenz verlängern";
            // 
            // ribbonControl
            // 
            this.ribbonControl.AutoExpand = false;
            this.ribbonControl.AutoKeyboardExpand = false;
            this.ribbonControl.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.ribbonControl.BackgroundImage = global::Baustellensicherung.Properties.Resources.FSV_Logo_Header;
            this.ribbonControl.BackgroundImagePosition = DevComponents.DotNetBar.eBackgroundImagePosition.Tile;
            this.ribbonControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonControl.CanCustomize = false;
            this.ribbonControl.CaptionVisible = true;
            this.ribbonControl.Controls.Add(this.ribbonPanelStart);
            this.ribbonControl.Controls.Add(this.ribbonPanelInfo);
            this.ribbonControl.Controls.Add(this.ribbonPanelLizenz);
            this.ribbonControl.Controls.Add(this.ribbonPanelFSV);
            this.ribbonControl.Dock = System.Windows.Forms.DockStyle.Top;
            this.ribbonControl.EnableQatPlacement = false;
            this.ribbonControl.ForeColor = System.Drawing.Color.Black;
            this.ribbonControl.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnDatei,
            this.ribbonTabItem1,
            this.ribbonTabItemLizenz,
            this.ribbonTabItemFSV,
            this.ribbonTabItemInfo});
            this.ribbonControl.KeyTipsFont = new System.Drawing.Font("Tahoma", 7F);
            this.ribbonControl.Location = new System.Drawing.Point(5, 1);
            this.ribbonControl.Name = "ribbonControl";
            this.ribbonControl.RibbonStripFont = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ribbonControl.Size = new System.Drawing.Size(1014, 162);
            this.ribbonControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonControl.SystemText.MaximizeRibbonText = "&Maximize the Ribbon";
            this.ribbonControl.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon";
            this.ribbonControl.SystemText.QatAddItemText = "&Add to Quick Access Toolbar";
            this.ribbonControl.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>";
            this.ribbonControl.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar...";
            this.ribbonControl.SystemText.QatDialogAddButton = "&Add >>";
            this.ribbonControl.SystemText.QatDialogCancelButton = "Cancel";
            this.ribbonControl.SystemText.QatDialogCaption = "Customize Quick Access Toolbar";
            this.ribbonControl.SystemText.QatDialogCategoriesLabel = "&Choose commands from:";
            this.ribbonControl.SystemText.QatDialogOkButton = "OK";
            this.ribbonControl.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon";
            this.ribbonControl.SystemText.QatDialogRemoveButton = "&Remove";
            this.ribbonControl.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon";
            this.ribbonControl.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon";
            this.ribbonControl.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar";
            this.ribbonControl.TabGroupHeight = 14;
            this.ribbonControl.TabIndex = 18;
            this.ribbonControl.UseCustomizeDialog = false;
            // 
            // ribbonPanelStart
            // 
            this.ribbonPanelStart.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonPanelStart.Controls.Add(this.diYTest);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarBescheid);
            this.ribbonPanelStart.Controls.Add(this.diXTest);
            this.ribbonPanelStart.Controls.Add(this.ribbonBarBaustelle);
            this.ribbonPanelStart.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ribbonPanelStart.Location = new System.Drawing.Point(0, 56);
            this.ribbonPanelStart.Name = "ribbonPanelStart";
            this.ribbonPanelStart.Padding = new System.Windows.Forms.Padding(3, 0, 3, 2);
            this.ribbonPanelStart.Size = new System.Drawing.Size(1014, 106);
            this.ribbonPanelStart.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelStart.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelStart.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelStart.TabIndex = 1;
            // 
            // ribbonBarBescheid
            // 
            this.ribbonBarBescheid.AutoOverflowEnabled = true;
            this.ribbonBarBescheid.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarBescheid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarBescheid.ContainerControlProcessDialogKey = true;
            this.ribbonBarBescheid.Dock = System.Windows.Forms.DockStyle.Left;
            this.ribbonBarBescheid.DragDropSupport = true;
            this.ribbonBarBescheid.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center;
            this.ribbonBarBescheid.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnCreateBescheid});
            this.ribbonBarBescheid.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.ribbonBarBescheid.Location = new System.Drawing.Point(243, 0);
            this.ribbonBarBescheid.Name = "ribbonBarBescheid";
            this.ribbonBarBescheid.Size = new System.Drawing.Size(103, 104);
            this.ribbonBarBescheid.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonBarBescheid.TabIndex = 1;
            this.ribbonBarBescheid.Text = "Bescheid";
            this.ribbonBarBescheid.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarBescheid.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // btnCreateBescheid
            // 
            this.btnCreateBescheid.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnCreateBescheid.Image = global::Baustellensicherung.Properties.Resources.CreateBescheid48;
            this.btnCreateBescheid.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnCreateBescheid.Name = "btnCreateBescheid";
            this.btnCreateBescheid.SubItemsExpandWidth = 14;
            this.btnCreateBescheid.Text = "4. Bescheidantrag\r\ngenerieren";
            this.btnCreateBescheid.Click += new System.EventHandler(this.btnOpenBescheidForm_Click);
            // 
            // ribbonBarBaustelle
            // 
            this.ribbonBarBaustelle.AutoOverflowEnabled = true;
            this.ribbonBarBaustelle.BackgroundMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarBaustelle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarBaustelle.ContainerControlProcessDialogKey = true;
            this.ribbonBarBaustelle.Dock = System.Windows.Forms.DockStyle.Left;
            this.ribbonBarBaustelle.DragDropSupport = true;
            this.ribbonBarBaustelle.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.btnAllgemeineDaten,
            this.btnMap,
            this.btnRegelplan});
            this.ribbonBarBaustelle.ItemSpacing = 5;
            this.ribbonBarBaustelle.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.ribbonBarBaustelle.Location = new System.Drawing.Point(3, 0);
            this.ribbonBarBaustelle.Name = "ribbonBarBaustelle";
            this.ribbonBarBaustelle.Size = new System.Drawing.Size(240, 104);
            this.ribbonBarBaustelle.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonBarBaustelle.TabIndex = 0;
            this.ribbonBarBaustelle.Text = "Baustelle definieren";
            this.ribbonBarBaustelle.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonBarBaustelle.TitleStyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // btnAllgemeineDaten
            // 
            this.btnAllgemeineDaten.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnAllgemeineDaten.Checked = true;
            this.btnAllgemeineDaten.Image = global::Baustellensicherung.Properties.Resources.AllgemeineDaten48;
            this.btnAllgemeineDaten.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnAllgemeineDaten.Name = "btnAllgemeineDaten";
            this.btnAllgemeineDaten.SubItemsExpandWidth = 14;
            this.btnAllgemeineDaten.Text = "1. Allgemeine\r\nDaten";
            this.btnAllgemeineDaten.Click += new System.EventHandler(this.btnAllgemeineDaten_Click);
            // 
            // btnMap
            // 
            this.btnMap.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnMap.Image = global::Baustellensicherung.Properties.Resources.Map48;
            this.btnMap.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnMap.Name = "btnMap";
            this.btnMap.SubItemsExpandWidth = 14;
            this.btnMap.Text = "2. Örtlichkeit\r\nder Baustelle";
            this.btnMap.Click += new System.EventHandler(this.btnMap_Click);
            // 
            // btnRegelplan
            // 
            this.btnRegelplan.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnRegelplan.Image = global::Baustellensicherung.Properties.Resources.Regelplan48_2;
            this.btnRegelplan.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top;
            this.btnRegelplan.Name = "btnRegelplan";
            this.btnRegelplan.SubItemsExpandWidth = 14;
            this.btnRegelplan.Text = "3. Details und \r\nRegelpläne";
            this.btnRegelplan.Click += new System.EventHandler(this.btnRegelplan_Click);
            // 
            // ribbonPanelInfo
            // 
            this.ribbonPanelInfo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonPanelInfo.Controls.Add(this.ribbonBarInfo);
            this.ribbonPanelInfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ribbonPanelInfo.Location = new System.Drawing.Point(0, 56);
            this.ribbonPanelInfo.Name = "ribbonPanelInfo";
            this.ribbonPanelInfo.Padding = new System.Windows.Forms.Padding(3, 0, 3, 2);
            this.ribbonPanelInfo.Size = new System.Drawing.Size(1014, 106);
            this.ribbonPanelInfo.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelInfo.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelInfo.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelInfo.TabIndex = 4;
            this.ribbonPanelInfo.Visible = false;
            // 
            // ribbonPanelLizenz
            // 
            this.ribbonPanelLizenz.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonPanelLizenz.Controls.Add(this.ribbonBarLizenzTools);
            this.ribbonPanelLizenz.Controls.Add(this.ribbonBarLizenzLizenz);
            this.ribbonPanelLizenz.Controls.Add(this.ribbonBarLizenzConfig);
            this.ribbonPanelLizenz.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ribbonPanelLizenz.Location = new System.Drawing.Point(0, 56);
            this.ribbonPanelLizenz.Name = "ribbonPanelLizenz";
            this.ribbonPanelLizenz.Padding = new System.Windows.Forms.Padding(3, 0, 3, 2);
            this.ribbonPanelLizenz.Size = new System.Drawing.Size(1014, 106);
            this.ribbonPanelLizenz.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelLizenz.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelLizenz.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelLizenz.TabIndex = 2;
            this.ribbonPanelLizenz.Visible = false;
            // 
            // ribbonPanelFSV
            // 
            this.ribbonPanelFSV.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            this.ribbonPanelFSV.Controls.Add(this.ribbonBarFSV);
            this.ribbonPanelFSV.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ribbonPanelFSV.Location = new System.Drawing.Point(0, 56);
            this.ribbonPanelFSV.Name = "ribbonPanelFSV";
            this.ribbonPanelFSV.Padding = new System.Windows.Forms.Padding(3, 0, 3, 2);
            this.ribbonPanelFSV.Size = new System.Drawing.Size(1014, 106);
            this.ribbonPanelFSV.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelFSV.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelFSV.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ribbonPanelFSV.TabIndex = 3;
            this.ribbonPanelFSV.Visible = false;
            // 
            // btnDatei
            // 
            this.btnDatei.AutoExpandOnClick = true;
            this.btnDatei.BackstageTab = this.superTabControlBackstage;
            this.btnDatei.CanCustomize = false;
            this.btnDatei.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image;
            this.btnDatei.Image = ((System.Drawing.Image)(resources.GetObject("btnDatei.Image")));
            this.btnDatei.ImageFixedSize = new System.Drawing.Size(16, 16);
            this.btnDatei.ImagePaddingHorizontal = 0;
            this.btnDatei.ImagePaddingVertical = 1;
            this.btnDatei.Name = "btnDatei";
            this.btnDatei.ShowSubItems = false;
            this.btnDatei.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer5});
            this.btnDatei.Text = "Datei";
            // 
            // superTabControlBackstage
            // 
            this.superTabControlBackstage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.superTabControlBackstage.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.superTabControlBackstage.ControlBox.CloseBox.Name = "";
            this.superTabControlBackstage.ControlBox.MenuBox.Name = "";
            this.superTabControlBackstage.ControlBox.Name = "";
            this.superTabControlBackstage.ControlBox.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.superTabControlBackstage.ControlBox.MenuBox,
            this.superTabControlBackstage.ControlBox.CloseBox});
            this.superTabControlBackstage.ControlBox.Visible = false;
            this.superTabControlBackstage.Controls.Add(this.tabPnlBackstageRecentFiles);
            this.superTabControlBackstage.ForeColor = System.Drawing.Color.Black;
            this.superTabControlBackstage.ItemPadding.Left = 6;
            this.superTabControlBackstage.ItemPadding.Right = 4;
            this.superTabControlBackstage.ItemPadding.Top = 4;
            this.superTabControlBackstage.Location = new System.Drawing.Point(1, 1);
            this.superTabControlBackstage.Name = "superTabControlBackstage";
            this.superTabControlBackstage.ReorderTabsEnabled = false;
            this.superTabControlBackstage.SelectedTabFont = new System.Drawing.Font("Segoe UI", 9.75F);
            this.superTabControlBackstage.SelectedTabIndex = 6;
            this.superTabControlBackstage.Size = new System.Drawing.Size(1022, 766);
            this.superTabControlBackstage.TabAlignment = DevComponents.DotNetBar.eTabStripAlignment.Left;
            this.superTabControlBackstage.TabFont = new System.Drawing.Font("Segoe UI", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.superTabControlBackstage.TabHorizontalSpacing = 16;
            this.superTabControlBackstage.TabIndex = 20;
            this.superTabControlBackstage.Tabs.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.tabItemBackstageRecent,
            this.btnBackstageNewFile,
            this.btnBackstageOpenFile,
            this.btnBackstageSave,
            this.btnBackstageSaveAs,
            this.btnBackstageSaveDatabase,
            this.btnBackstageLoadDatabase,
            this.btnBackstageStammdaten,
            this.btnBackstageTextbausteine,
            this.btnBackstageOptions,
            this.btnBackstageClose});
            this.superTabControlBackstage.TabStyle = DevComponents.DotNetBar.eSuperTabStyle.Office2010BackstageBlue;
            this.superTabControlBackstage.TabVerticalSpacing = 8;
            // 
            // tabPnlBackstageRecentFiles
            // 
            this.tabPnlBackstageRecentFiles.BackgroundImagePosition = DevComponents.DotNetBar.eStyleBackgroundImage.BottomRight;
            this.tabPnlBackstageRecentFiles.Controls.Add(this.tlpBackstageRecent);
            this.tabPnlBackstageRecentFiles.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabPnlBackstageRecentFiles.Location = new System.Drawing.Point(236, 0);
            this.tabPnlBackstageRecentFiles.Name = "tabPnlBackstageRecentFiles";
            this.tabPnlBackstageRecentFiles.Size = new System.Drawing.Size(786, 766);
            this.tabPnlBackstageRecentFiles.TabIndex = 1;
            this.tabPnlBackstageRecentFiles.TabItem = this.tabItemBackstageRecent;
            // 
            // tlpBackstageRecent
            // 
            this.tlpBackstageRecent.BackColor = System.Drawing.Color.White;
            this.tlpBackstageRecent.ColumnCount = 1;
            this.tlpBackstageRecent.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpBackstageRecent.Controls.Add(this.lblBackstageLizenzInfo, 0, 2);
            this.tlpBackstageRecent.Controls.Add(this.labelX10, 0, 3);
            this.tlpBackstageRecent.Controls.Add(this.lblBackstageFSVHeader, 0, 0);
            this.tlpBackstageRecent.Controls.Add(this.recentDocsItemPane, 0, 5);
            this.tlpBackstageRecent.Controls.Add(this.lblBackstageRecentFiles, 0, 4);
            this.tlpBackstageRecent.Controls.Add(this.lblBackstageFSVSoftwareName, 0, 1);
            this.tlpBackstageRecent.Dock = System.Windows.Forms.DockStyle.Left;
            this.tlpBackstageRecent.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize;
            this.tlpBackstageRecent.Location = new System.Drawing.Point(0, 0);
            this.tlpBackstageRecent.Name = "tlpBackstageRecent";
            this.tlpBackstageRecent.RowCount = 6;
            this.tlpBackstageRecent.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpBackstageRecent.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpBackstageRecent.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpBackstageRecent.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpBackstageRecent.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tlpBackstageRecent.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tlpBackstageRecent.Size = new System.Drawing.Size(605, 766);
            this.tlpBackstageRecent.TabIndex = 4;
            // 
            // lblBackstageLizenzInfo
            // 
            this.lblBackstageLizenzInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblBackstageLizenzInfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblBackstageLizenzInfo.FontBold = true;
            this.lblBackstageLizenzInfo.ForeColor = System.Drawing.Color.DimGray;
            this.lblBackstageLizenzInfo.Location = new System.Drawing.Point(3, 134);
            this.lblBackstageLizenzInfo.Name = "lblBackstageLizenzInfo";
            this.lblBackstageLizenzInfo.Size = new System.Drawing.Size(599, 25);
            this.lblBackstageLizenzInfo.TabIndex = 6;
            this.lblBackstageLizenzInfo.Text = "Lizenz gültig bis: 01.01.2018";
            this.lblBackstageLizenzInfo.TextAlignment = System.Drawing.StringAlignment.Center;
            this.lblBackstageLizenzInfo.Visible = false;
            // 
            // labelX10
            // 
            this.labelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.labelX10.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelX10.ForeColor = System.Drawing.Color.DimGray;
            this.labelX10.Location = new System.Drawing.Point(3, 165);
            this.labelX10.Name = "labelX10";
            this.labelX10.Size = new System.Drawing.Size(599, 25);
            this.labelX10.TabIndex = 5;
            this.labelX10.Text = "Anmerkung: Die Regelpläne für Güterwege (GW1 bis GW7) sind eine Empfehlung in Anlehnung an die RVS!";
            this.labelX10.TextAlignment = System.Drawing.StringAlignment.Center;
            this.labelX10.Visible = false;
            // 
            // lblBackstageFSVHeader
            // 
            this.lblBackstageFSVHeader.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblBackstageFSVHeader.Image = global::Baustellensicherung.Properties.Resources.FSV_Logo_458_71;
            this.lblBackstageFSVHeader.Location = new System.Drawing.Point(3, 0);
            this.lblBackstageFSVHeader.Name = "lblBackstageFSVHeader";
            this.lblBackstageFSVHeader.Size = new System.Drawing.Size(599, 100);
            this.lblBackstageFSVHeader.TabIndex = 0;
            // 
            // recentDocsItemPane
            // 
            this.recentDocsItemPane.AutoScroll = true;
            this.recentDocsItemPane.BackColor = System.Drawing.Color.White;
            this.recentDocsItemPane.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.recentDocsItemPane.ContainerControlProcessDialogKey = true;
            this.recentDocsItemPane.Dock = System.Windows.Forms.DockStyle.Fill;
            this.recentDocsItemPane.DragDropSupport = true;
            this.recentDocsItemPane.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.recentDocsItemPane.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY";
            this.recentDocsItemPane.Location = new System.Drawing.Point(3, 232);
            this.recentDocsItemPane.Name = "recentDocsItemPane";
            this.recentDocsItemPane.ReserveLeftSpace = false;
            this.recentDocsItemPane.Size = new System.Drawing.Size(599, 531);
            this.recentDocsItemPane.TabIndex = 3;
            // 
            // lblBackstageRecentFiles
            // 
            this.lblBackstageRecentFiles.BackColor = System.Drawing.Color.White;
            this.lblBackstageRecentFiles.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Etched;
            this.lblBackstageRecentFiles.BackgroundStyle.BorderBottomColor = System.Drawing.Color.Gray;
            this.lblBackstageRecentFiles.BackgroundStyle.BorderBottomWidth = 1;
            this.lblBackstageRecentFiles.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblBackstageRecentFiles.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblBackstageRecentFiles.Font = new System.Drawing.Font("Segoe UI", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblBackstageRecentFiles.ForeColor = System.Drawing.Color.DimGray;
            this.lblBackstageRecentFiles.Location = new System.Drawing.Point(3, 196);
            this.lblBackstageRecentFiles.Name = "lblBackstageRecentFiles";
            this.lblBackstageRecentFiles.PaddingLeft = 10;
            this.lblBackstageRecentFiles.Size = new System.Drawing.Size(599, 30);
            this.lblBackstageRecentFiles.TabIndex = 2;
            this.lblBackstageRecentFiles.Text = "Zuletzt verwendete Dateien";
            // 
            // lblBackstageFSVSoftwareName
            // 
            this.lblBackstageFSVSoftwareName.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.lblBackstageFSVSoftwareName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblBackstageFSVSoftwareName.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblBackstageFSVSoftwareName.ForeColor = System.Drawing.Color.DimGray;
            this.lblBackstageFSVSoftwareName.Location = new System.Drawing.Point(3, 103);
            this.lblBackstageFSVSoftwareName.Name = "lblBackstageFSVSoftwareName";
            this.lblBackstageFSVSoftwareName.Size = new System.Drawing.Size(599, 25);
            this.lblBackstageFSVSoftwareName.TabIndex = 4;
            this.lblBackstageFSVSoftwareName.Text = "FSV - Baustellensicherung";
            this.lblBackstageFSVSoftwareName.TextAlignment = System.Drawing.StringAlignment.Center;
            // 
            // tabItemBackstageRecent
            // 
            this.tabItemBackstageRecent.AttachedControl = this.tabPnlBackstageRecentFiles;
            this.tabItemBackstageRecent.GlobalItem = false;
            this.tabItemBackstageRecent.KeyTips = "R";
            this.tabItemBackstageRecent.Name = "tabItemBackstageRecent";
            this.tabItemBackstageRecent.Text = "Zuletzt verwendet";
            // 
            // btnBackstageNewFile
            // 
            this.btnBackstageNewFile.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageNewFile.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageNewFile.Image = global::Baustellensicherung.Properties.Resources.NewFile16;
            this.btnBackstageNewFile.ImagePaddingHorizontal = 18;
            this.btnBackstageNewFile.ImagePaddingVertical = 10;
            this.btnBackstageNewFile.Name = "btnBackstageNewFile";
            this.btnBackstageNewFile.Stretch = true;
            this.btnBackstageNewFile.Text = "Neu";
            this.btnBackstageNewFile.Click += new System.EventHandler(this.btnNewBaustelle_Click);
            // 
            // btnBackstageOpenFile
            // 
            this.btnBackstageOpenFile.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageOpenFile.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageOpenFile.Image = ((System.Drawing.Image)(resources.GetObject("btnBackstageOpenFile.Image")));
            this.btnBackstageOpenFile.ImagePaddingHorizontal = 18;
            this.btnBackstageOpenFile.ImagePaddingVertical = 10;
            this.btnBackstageOpenFile.KeyTips = "O";
            this.btnBackstageOpenFile.Name = "btnBackstageOpenFile";
            this.btnBackstageOpenFile.Stretch = true;
            this.btnBackstageOpenFile.Text = "Öffnen";
            this.btnBackstageOpenFile.Click += new System.EventHandler(this.btnOpen_Click);
            // 
            // btnBackstageSave
            // 
            this.btnBackstageSave.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageSave.Image = global::Baustellensicherung.Properties.Resources.Save161;
            this.btnBackstageSave.ImagePaddingHorizontal = 18;
            this.btnBackstageSave.ImagePaddingVertical = 10;
            this.btnBackstageSave.KeyTips = "S";
            this.btnBackstageSave.Name = "btnBackstageSave";
            this.btnBackstageSave.Stretch = true;
            this.btnBackstageSave.Text = "Speichern";
            this.btnBackstageSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // btnBackstageSaveAs
            // 
            this.btnBackstageSaveAs.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageSaveAs.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageSaveAs.Image = global::Baustellensicherung.Properties.Resources.SaveAs16;
            this.btnBackstageSaveAs.ImagePaddingHorizontal = 18;
            this.btnBackstageSaveAs.ImagePaddingVertical = 10;
            this.btnBackstageSaveAs.Name = "btnBackstageSaveAs";
            this.btnBackstageSaveAs.Stretch = true;
            this.btnBackstageSaveAs.Text = "Speichern unter";
            this.btnBackstageSaveAs.Click += new System.EventHandler(this.btnSaveAs_Click);
            // 
            // btnBackstageSaveDatabase
            // 
            this.btnBackstageSaveDatabase.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageSaveDatabase.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageSaveDatabase.Image = global::Baustellensicherung.Properties.Resources.SaveDB16;
            this.btnBackstageSaveDatabase.ImagePaddingHorizontal = 18;
            this.btnBackstageSaveDatabase.ImagePaddingVertical = 10;
            this.btnBackstageSaveDatabase.Name = "btnBackstageSaveDatabase";
            this.btnBackstageSaveDatabase.Stretch = true;
            this.btnBackstageSaveDatabase.Text = "Datenbank speichern";
            this.btnBackstageSaveDatabase.Visible = false;
            this.btnBackstageSaveDatabase.Click += new System.EventHandler(this.btnSaveDB_Click);
            // 
            // btnBackstageLoadDatabase
            // 
            this.btnBackstageLoadDatabase.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageLoadDatabase.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageLoadDatabase.Image = global::Baustellensicherung.Properties.Resources.LoadDB16;
            this.btnBackstageLoadDatabase.ImagePaddingHorizontal = 18;
            this.btnBackstageLoadDatabase.ImagePaddingVertical = 10;
            this.btnBackstageLoadDatabase.Name = "btnBackstageLoadDatabase";
            this.btnBackstageLoadDatabase.Stretch = true;
            this.btnBackstageLoadDatabase.Text = "Datenbank laden";
            this.btnBackstageLoadDatabase.Visible = false;
            this.btnBackstageLoadDatabase.Click += new System.EventHandler(this.btnLoadDB_Click);
            // 
            // btnBackstageStammdaten
            // 
            this.btnBackstageStammdaten.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageStammdaten.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageStammdaten.Image = global::Baustellensicherung.Properties.Resources.Address16;
            this.btnBackstageStammdaten.ImagePaddingHorizontal = 18;
            this.btnBackstageStammdaten.ImagePaddingVertical = 10;
            this.btnBackstageStammdaten.Name = "btnBackstageStammdaten";
            this.btnBackstageStammdaten.Stretch = true;
            this.btnBackstageStammdaten.Text = "Stammdaten";
            this.btnBackstageStammdaten.Click += new System.EventHandler(this.btnStammdaten_Click);
            // 
            // btnBackstageTextbausteine
            // 
            this.btnBackstageTextbausteine.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageTextbausteine.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageTextbausteine.Image = global::Baustellensicherung.Properties.Resources.Text16;
            this.btnBackstageTextbausteine.ImagePaddingHorizontal = 18;
            this.btnBackstageTextbausteine.ImagePaddingVertical = 10;
            this.btnBackstageTextbausteine.Name = "btnBackstageTextbausteine";
            this.btnBackstageTextbausteine.Stretch = true;
            this.btnBackstageTextbausteine.Text = "Textbausteine";
            this.btnBackstageTextbausteine.Visible = false;
            this.btnBackstageTextbausteine.Click += new System.EventHandler(this.btnTextbausteineVerwaltung_Click);
            // 
            // btnBackstageOptions
            // 
            this.btnBackstageOptions.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageOptions.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageOptions.Image = ((System.Drawing.Image)(resources.GetObject("btnBackstageOptions.Image")));
            this.btnBackstageOptions.ImagePaddingHorizontal = 18;
            this.btnBackstageOptions.ImagePaddingVertical = 10;
            this.btnBackstageOptions.KeyTips = "T";
            this.btnBackstageOptions.Name = "btnBackstageOptions";
            this.btnBackstageOptions.Stretch = true;
            this.btnBackstageOptions.Text = "Optionen";
            this.btnBackstageOptions.Visible = false;
            this.btnBackstageOptions.Click += new System.EventHandler(this.btnOptions_Click);
            // 
            // btnBackstageClose
            // 
            this.btnBackstageClose.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.btnBackstageClose.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange;
            this.btnBackstageClose.Image = ((System.Drawing.Image)(resources.GetObject("btnBackstageClose.Image")));
            this.btnBackstageClose.ImagePaddingHorizontal = 18;
            this.btnBackstageClose.ImagePaddingVertical = 10;
            this.btnBackstageClose.KeyTips = "X";
            this.btnBackstageClose.Name = "btnBackstageClose";
            this.btnBackstageClose.Stretch = true;
            this.btnBackstageClose.Text = "Schließen";
            this.btnBackstageClose.Click += new System.EventHandler(this.btnBackstageClose_Click);
            // 
            // itemContainer5
            // 
            this.itemContainer5.BackgroundStyle.Class = "RibbonFileMenuContainer";
            this.itemContainer5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer5.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer5.Name = "itemContainer5";
            this.itemContainer5.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer6,
            this.itemContainer8});
            this.itemContainer5.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer5.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // itemContainer6
            // 
            this.itemContainer6.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer";
            this.itemContainer6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer6.ItemSpacing = 0;
            this.itemContainer6.Name = "itemContainer6";
            this.itemContainer6.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer7,
            this.galleryContainer1});
            this.itemContainer6.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer6.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // itemContainer7
            // 
            this.itemContainer7.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer";
            this.itemContainer7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer7.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical;
            this.itemContainer7.MinimumSize = new System.Drawing.Size(120, 0);
            this.itemContainer7.Name = "itemContainer7";
            this.itemContainer7.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.buttonItem2,
            this.buttonItem3,
            this.buttonItem4,
            this.buttonItem5,
            this.buttonItem6,
            this.buttonItem7});
            this.itemContainer7.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer7.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // buttonItem2
            // 
            this.buttonItem2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem2.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem2.Image")));
            this.buttonItem2.Name = "buttonItem2";
            this.buttonItem2.SubItemsExpandWidth = 24;
            this.buttonItem2.Text = "&New";
            // 
            // buttonItem3
            // 
            this.buttonItem3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem3.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem3.Image")));
            this.buttonItem3.Name = "buttonItem3";
            this.buttonItem3.SubItemsExpandWidth = 24;
            this.buttonItem3.Text = "&Open...";
            // 
            // buttonItem4
            // 
            this.buttonItem4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem4.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem4.Image")));
            this.buttonItem4.Name = "buttonItem4";
            this.buttonItem4.SubItemsExpandWidth = 24;
            this.buttonItem4.Text = "&Save...";
            // 
            // buttonItem5
            // 
            this.buttonItem5.BeginGroup = true;
            this.buttonItem5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem5.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem5.Image")));
            this.buttonItem5.Name = "buttonItem5";
            this.buttonItem5.SubItemsExpandWidth = 24;
            this.buttonItem5.Text = "S&hare...";
            // 
            // buttonItem6
            // 
            this.buttonItem6.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText;
            this.buttonItem6.Image = ((System.Drawing.Image)(resources.GetObject("buttonItem6.Image")));
            this.buttonItem6.Name = "buttonItem6";
            this.buttonItem6.SubItemsExpandWidth = 24;
            this.buttonItem6.Text = "&Print...";
        }
    }
}
