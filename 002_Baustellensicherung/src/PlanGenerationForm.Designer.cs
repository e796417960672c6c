using DevComponents.DotNetBar;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.Editors;
using DevComponents.Editors.DateTimeAdv;
using DevComponents.Editors.ValueEditor;
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Baustellensicherung.Controls;
using GMapEnhanced;
using TalviNo;
using Panelbackground = Baustellensicherung.Controls.Panelbackground;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm
    {
        #region Vom Windows Form-Designer generierter Code

        //HINWEIS: Der folgende Platzhalter-Methodenaufruf ist für den Windows Form-Designer erforderlich.
        //Die Methode kann mit dem Windows Form-Designer modifiziert werden.
        //Verwenden Sie nicht den Code-Editor zur Bearbeitung.
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            DevComponents.DotNetBar.SuperGrid.Style.Background background1 = new DevComponents.DotNetBar.SuperGrid.Style.Background();
            DevComponents.DotNetBar.SuperGrid.Style.Background background2 = new DevComponents.DotNetBar.SuperGrid.Style.Background();
            sliderZoom = new DevComponents.DotNetBar.Controls.Slider();
            contextMenu = new System.Windows.Forms.ContextMenuStrip(components);
            btnSavePlanContextMenu = new System.Windows.Forms.ToolStripMenuItem();
            btnPlanSaveBase64String = new System.Windows.Forms.ToolStripMenuItem();
            saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            comboItemFussnote14_1 = new DevComponents.Editors.ComboItem();
            comboItemFussnote14_2 = new DevComponents.Editors.ComboItem();
            comboItemFussnote14_3 = new DevComponents.Editors.ComboItem();
            comboItemFussnote14_4 = new DevComponents.Editors.ComboItem();
            ciL1 = new DevComponents.Editors.ComboItem();
            ciL2 = new DevComponents.Editors.ComboItem();
            ciL3 = new DevComponents.Editors.ComboItem();
            ciL4 = new DevComponents.Editors.ComboItem();
            ciL5 = new DevComponents.Editors.ComboItem();
            ciUmleitung = new DevComponents.Editors.ComboItem();
            ciU1 = new DevComponents.Editors.ComboItem();
            ciU2 = new DevComponents.Editors.ComboItem();
            ciU3 = new DevComponents.Editors.ComboItem();
            ciU4 = new DevComponents.Editors.ComboItem();
            ciLongDuration = new DevComponents.Editors.ComboItem();
            ciShortDuration = new DevComponents.Editors.ComboItem();
            ciGR1 = new DevComponents.Editors.ComboItem();
            ciGR2 = new DevComponents.Editors.ComboItem();
            ciGR3 = new DevComponents.Editors.ComboItem();
            ciGR4 = new DevComponents.Editors.ComboItem();
            ciGR5 = new DevComponents.Editors.ComboItem();
            ciGR6 = new DevComponents.Editors.ComboItem();
            ciOrtsgebiet = new DevComponents.Editors.ComboItem();
            ciFreiland = new DevComponents.Editors.ComboItem();
            ciOrtUndFreiland = new DevComponents.Editors.ComboItem();
            ciStationaer = new DevComponents.Editors.ComboItem();
            ciWanderbaustelle = new DevComponents.Editors.ComboItem();
            ciLandstrasse = new DevComponents.Editors.ComboItem();
            ciGueterweg = new DevComponents.Editors.ComboItem();
            ciGW1A = new DevComponents.Editors.ComboItem();
            ciGW1B = new DevComponents.Editors.ComboItem();
            ciGW2 = new DevComponents.Editors.ComboItem();
            ciGW3A = new DevComponents.Editors.ComboItem();
            ciGW3B = new DevComponents.Editors.ComboItem();
            ciGW4 = new DevComponents.Editors.ComboItem();
            ciGW5A = new DevComponents.Editors.ComboItem();
            ciGW5B = new DevComponents.Editors.ComboItem();
            ciGW6 = new DevComponents.Editors.ComboItem();
            ciGW7 = new DevComponents.Editors.ComboItem();
            btnResetSelection = new DevComponents.DotNetBar.ButtonX();
            sgRegelplan = new DevComponents.DotNetBar.SuperGrid.SuperGridControl();
            gridColumn2 = new DevComponents.DotNetBar.SuperGrid.GridColumn();
            regelplanBindingSource = new System.Windows.Forms.BindingSource(components);
            ds = new BaustellensicherungDataSet();
            iiNumWorkingDays = new DevComponents.Editors.IntegerInput();
            lblHelpRestfahrbahnBreite = new DevComponents.DotNetBar.LabelX();
            lblHelpStrasseBreite = new DevComponents.DotNetBar.LabelX();
            lblHelpBaufeldBreite = new DevComponents.DotNetBar.LabelX();
            lblHelpBaufeldLaenge = new DevComponents.DotNetBar.LabelX();
            lblHelpBis = new DevComponents.DotNetBar.LabelX();
            lblHelpVon = new DevComponents.DotNetBar.LabelX();
            cbArbeitszeitSonntag = new DevComponents.DotNetBar.Controls.CheckBoxX();
            dtiArbeitszeitTo = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            dtiArbeitszeitFrom = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            iiHausnummerTo = new DevComponents.Editors.IntegerInput();
            iiHausnummerFrom = new DevComponents.Editors.IntegerInput();
            dtiEnd = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            dtiStart = new DevComponents.Editors.DateTimeAdv.DateTimeInput();
            iiPLZ = new DevComponents.Editors.IntegerInput();
            tbAdditionalInfo = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbBeschreibung = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbOrt = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbBaufuehrerTelefonArbeitsfrei = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbBaufuehrerTelefon = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbBaufuehrerName = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbKreuzungTo = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbKreuzungFrom = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbRoadname = new DevComponents.DotNetBar.Controls.TextBoxX();
            diBreiteRestfahrbahn = new DevComponents.Editors.DoubleInput();
            diBreiteStrasse = new DevComponents.Editors.DoubleInput();
            diWidthBaufeld = new DevComponents.Editors.DoubleInput();
            diLengthBaufeld = new DevComponents.Editors.DoubleInput();
            diBisKM = new DevComponents.Editors.DoubleInput();
            diVonKM = new DevComponents.Editors.DoubleInput();
            labelX42 = new DevComponents.DotNetBar.LabelX();
            labelX39 = new DevComponents.DotNetBar.LabelX();
            labelX37 = new DevComponents.DotNetBar.LabelX();
            labelX12 = new DevComponents.DotNetBar.LabelX();
            labelX25 = new DevComponents.DotNetBar.LabelX();
            labelX23 = new DevComponents.DotNetBar.LabelX();
            labelX7 = new DevComponents.DotNetBar.LabelX();
            labelX3 = new DevComponents.DotNetBar.LabelX();
            tabControlMain = new DevComponents.DotNetBar.SuperTabControl();
            tabPnlAllgemeineDaten = new DevComponents.DotNetBar.SuperTabControlPanel();
            tlpAllgemein = new TableLayoutPanelFlickerFree();
            labelX27 = new DevComponents.DotNetBar.LabelX();
            labelX6 = new DevComponents.DotNetBar.LabelX();
            labelX28 = new DevComponents.DotNetBar.LabelX();
            pnlHelp1 = new System.Windows.Forms.Panel();
            labelX16 = new DevComponents.DotNetBar.LabelX();
            labelX17 = new DevComponents.DotNetBar.LabelX();
            labelX18 = new DevComponents.DotNetBar.LabelX();
            tabItemAllgemein = new DevComponents.DotNetBar.SuperTabItem();
            tabPnlRegelplan = new DevComponents.DotNetBar.SuperTabControlPanel();
            pnlBG = new Panelbackground();
            pnlPlan = new DoubleBufferPanel();
            pnlRegelplanHeader = new DevComponents.DotNetBar.PanelEx();
            pnlRegelplanLeft = new DevComponents.DotNetBar.PanelEx();
            tlpRegelplanSettings = new TableLayoutPanelFlickerFree();
            tlpFussnoten = new TableLayoutPanelFlickerFree();
            cbFussnote99 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            cbFussnote19 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            cbFussnote17 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote19 = new DevComponents.DotNetBar.LabelX();
            cbFussnote16 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote17 = new DevComponents.DotNetBar.LabelX();
            comboFussnote14 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            cbFussnote14 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            cbFussnote13 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote14 = new DevComponents.DotNetBar.LabelX();
            cbFussnote10 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote13 = new DevComponents.DotNetBar.LabelX();
            cbFussnote12 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote10 = new DevComponents.DotNetBar.LabelX();
            cbFussnote11 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote12 = new DevComponents.DotNetBar.LabelX();
            cbFussnote9 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote11 = new DevComponents.DotNetBar.LabelX();
            cbFussnote8 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote9 = new DevComponents.DotNetBar.LabelX();
            cbFussnote7 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote8 = new DevComponents.DotNetBar.LabelX();
            cbFussnote6 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote7 = new DevComponents.DotNetBar.LabelX();
            cbFussnote2 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote1 = new DevComponents.DotNetBar.LabelX();
            cbFussnote1 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote2 = new DevComponents.DotNetBar.LabelX();
            lblHelpFussnote6 = new DevComponents.DotNetBar.LabelX();
            lblHelpFussnote16 = new DevComponents.DotNetBar.LabelX();
            lblHelpFussnote26 = new DevComponents.DotNetBar.LabelX();
            cbFussnote26 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote99 = new DevComponents.DotNetBar.LabelX();
            lblHelpFussnote98 = new DevComponents.DotNetBar.LabelX();
            cbFussnote98 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblHelpFussnote100 = new DevComponents.DotNetBar.LabelX();
            cbFussnote100 = new DevComponents.DotNetBar.Controls.CheckBoxX();
            comboFussnote100 = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            comboRestfahrbahn = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            cbUmleitungVorrangaenderung = new DevComponents.DotNetBar.Controls.CheckBoxX();
            comboUmleitung = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            comboDauer = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            comboFussRadweg = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            pnlRegelungEinmuendungLinks = new System.Windows.Forms.Panel();
            rbEinmuendungLinksAmpel = new DevComponents.DotNetBar.Controls.CheckBoxX();
            rbEinmuendungLinksVZ = new DevComponents.DotNetBar.Controls.CheckBoxX();
            labelX5 = new DevComponents.DotNetBar.LabelX();
            tbRoadnameLeft = new DevComponents.DotNetBar.Controls.TextBoxX();
            pnlFussnotenHeader = new DevComponents.DotNetBar.PanelEx();
            cbArbeitsstelleInAbzweigenderStrasse = new DevComponents.DotNetBar.Controls.CheckBoxX();
            pnlRegelungEinmuendungRechts = new System.Windows.Forms.Panel();
            rbEinmuendungRechtsAmpel = new DevComponents.DotNetBar.Controls.CheckBoxX();
            rbEinmuendungRechtsVZ = new DevComponents.DotNetBar.Controls.CheckBoxX();
            labelX2 = new DevComponents.DotNetBar.LabelX();
            tbRoadnameRight = new DevComponents.DotNetBar.Controls.TextBoxX();
            cbEinmuendungRechts = new DevComponents.DotNetBar.Controls.CheckBoxX();
            cbEinmuendungLinks = new DevComponents.DotNetBar.Controls.CheckBoxX();
            cbGehUndRadweg = new DevComponents.DotNetBar.Controls.CheckBoxX();
            cbBehelfsfahrbahn = new DevComponents.DotNetBar.Controls.CheckBoxX();
            cbOeffis = new DevComponents.DotNetBar.Controls.CheckBoxX();
            comboLage = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            comboWanderbaustelle = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            comboRoadType = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            comboGueterweg = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            cbKreisverkehr = new DevComponents.DotNetBar.Controls.CheckBoxX();
            tbFahrtrichtungRechts = new DevComponents.DotNetBar.Controls.TextBoxX();
            tbFahrtrichtungLinks = new DevComponents.DotNetBar.Controls.TextBoxX();
            tabItemRegelplan = new DevComponents.DotNetBar.SuperTabItem();
            tabPnlMap = new DevComponents.DotNetBar.SuperTabControlPanel();
            tlpMapSettings = new TableLayoutPanelFlickerFree();
            labelX8 = new DevComponents.DotNetBar.LabelX();
            lblMapZoom = new DevComponents.DotNetBar.LabelX();
            cbMapType = new DevComponents.DotNetBar.Controls.ComboBoxEx();
            btnZoomOut = new DevComponents.DotNetBar.ButtonX();
            exPnlBaufeld = new DevComponents.DotNetBar.ExpandablePanel();
            cbBaufeldAutoSize = new DevComponents.DotNetBar.Controls.CheckBoxX();
            rbMapBaufeldPolygon = new DevComponents.DotNetBar.Controls.CheckBoxX();
            btnDelBaufeld = new DevComponents.DotNetBar.ButtonX();
            btnMapBaufeldColor = new DevComponents.DotNetBar.ButtonX();
            rbMapBaufeldRectangle = new DevComponents.DotNetBar.Controls.CheckBoxX();
            labelX9 = new DevComponents.DotNetBar.LabelX();
            btnMapBaufeld = new DevComponents.DotNetBar.ButtonX();
            cbShowMarkerTooltips = new DevComponents.DotNetBar.Controls.CheckBoxX();
            btnBaustelleSetEnd = new DevComponents.DotNetBar.ButtonX();
            btnBaustelleSetStart = new DevComponents.DotNetBar.ButtonX();
            exPnlKartenausschnitt = new DevComponents.DotNetBar.ExpandablePanel();
            btnMapClearSelection = new DevComponents.DotNetBar.ButtonX();
            btnSetScale = new DevComponents.DotNetBar.ButtonX();
            lblCurrentScale = new DevComponents.DotNetBar.LabelX();
            rbQuerformat = new DevComponents.DotNetBar.Controls.CheckBoxX();
            lblMassstabHeader = new DevComponents.DotNetBar.LabelX();
            labelX26 = new DevComponents.DotNetBar.LabelX();
            rbHochformat = new DevComponents.DotNetBar.Controls.CheckBoxX();
            btnZoomIn = new DevComponents.DotNetBar.ButtonX();
            tlpMap = new TableLayoutPanelFlickerFree();
            label1 = new System.Windows.Forms.Label();
            labelX13 = new DevComponents.DotNetBar.LabelX();
            labelX4 = new DevComponents.DotNetBar.LabelX();
            labelX21 = new DevComponents.DotNetBar.LabelX();
            labelX22 = new DevComponents.DotNetBar.LabelX();
            labelX24 = new DevComponents.DotNetBar.LabelX();
            map = new GMapEnhanced.Map();
            tableLayoutPanelFlickerFree1 = new TableLayoutPanelFlickerFree();
            tlpMap1 = new TableLayoutPanelFlickerFree();
            labelX19 = new DevComponents.DotNetBar.LabelX();
            labelX20 = new DevComponents.DotNetBar.LabelX();
            labelX1 = new DevComponents.DotNetBar.LabelX();
            tabItemMap = new DevComponents.DotNetBar.SuperTabItem();
            diYTest = new DevComponents.Editors.DoubleInput();
            diXTest = new DevComponents.Editors.DoubleInput();
            barHelp = new DevComponents.DotNetBar.Bar();
            lblHelpBottom = new DevComponents.DotNetBar.LabelItem();
            superTooltip = new DevComponents.DotNetBar.SuperTooltip();
            openFileDialog = new System.Windows.Forms.OpenFileDialog();
            errorProvider = new System.Windows.Forms.ErrorProvider(components);
            superTooltipWithLink = new DevComponents.DotNetBar.SuperTooltip();
            ribbonBarInfo = new DevComponents.DotNetBar.RibbonBar();
            itemContainer3 = new DevComponents.DotNetBar.ItemContainer();
            btnInfoHomepage = new DevComponents.DotNetBar.ButtonItem();
            btnInfoAGBs = new DevComponents.DotNetBar.ButtonItem();
            btnInfoKontakt = new DevComponents.DotNetBar.ButtonItem();
            itemContainer4 = new DevComponents.DotNetBar.ItemContainer();
            btnInfoHilfe = new DevComponents.DotNetBar.ButtonItem();
            btnInfoInfo = new DevComponents.DotNetBar.ButtonItem();
            ribbonBarFSV = new DevComponents.DotNetBar.RibbonBar();
            btnFSVSendProblem = new DevComponents.DotNetBar.ButtonItem();
            btnFSVServicebereichAbo = new DevComponents.DotNetBar.ButtonItem();
            itemContainer1 = new DevComponents.DotNetBar.ItemContainer();
            btnFSVNewsletter = new DevComponents.DotNetBar.ButtonItem();
            btnFSVShop = new DevComponents.DotNetBar.ButtonItem();
            btnFSVVeranstaltungen = new DevComponents.DotNetBar.ButtonItem();
            btnFSVPublikationen = new DevComponents.DotNetBar.ButtonItem();
            btnFSVRVE = new DevComponents.DotNetBar.ButtonItem();
            btnFSVRVS = new DevComponents.DotNetBar.ButtonItem();
            itemContainer2 = new DevComponents.DotNetBar.ItemContainer();
            btnFSVWoerterbuch = new DevComponents.DotNetBar.ButtonItem();
            btnFSVLeistungsbeschreibung = new DevComponents.DotNetBar.ButtonItem();
            btnFSVAuthentischeInterpretationen = new DevComponents.DotNetBar.ButtonItem();
            btnFSVOrganisation = new DevComponents.DotNetBar.ButtonItem();
            ribbonBarLizenzTools = new DevComponents.DotNetBar.RibbonBar();
            btnLizenzTestOnline = new DevComponents.DotNetBar.ButtonItem();
            btnLizenzTestDataDirectory = new DevComponents.DotNetBar.ButtonItem();
            ribbonBarLizenzConfig = new DevComponents.DotNetBar.RibbonBar();
            btnLizenzProxy = new DevComponents.DotNetBar.ButtonItem();
            ribbonBarLizenzLizenz = new DevComponents.DotNetBar.RibbonBar();
            btnLizenzLizenz = new DevComponents.DotNetBar.ButtonItem();
            btnLizenzVerlaengern = new DevComponents.DotNetBar.ButtonItem();
            ribbonControl = new DevComponents.DotNetBar.RibbonControl();
            ribbonPanelStart = new DevComponents.DotNetBar.RibbonPanel();
            ribbonBarBescheid = new DevComponents.DotNetBar.RibbonBar();
            btnCreateBescheid = new DevComponents.DotNetBar.ButtonItem();
            ribbonBarBaustelle = new DevComponents.DotNetBar.RibbonBar();
            btnAllgemeineDaten = new DevComponents.DotNetBar.ButtonItem();
            btnMap = new DevComponents.DotNetBar.ButtonItem();
            btnRegelplan = new DevComponents.DotNetBar.ButtonItem();
            ribbonPanelInfo = new DevComponents.DotNetBar.RibbonPanel();
            ribbonPanelLizenz = new DevComponents.DotNetBar.RibbonPanel();
            ribbonPanelFSV = new DevComponents.DotNetBar.RibbonPanel();
            btnDatei = new DevComponents.DotNetBar.ApplicationButton();
            superTabControlBackstage = new DevComponents.DotNetBar.SuperTabControl();
            tabPnlBackstageRecentFiles = new DevComponents.DotNetBar.SuperTabControlPanel();
            tlpBackstageRecent = new TableLayoutPanelFlickerFree();
            lblBackstageLizenzInfo = new DevComponents.DotNetBar.LabelX();
            labelX10 = new DevComponents.DotNetBar.LabelX();
            lblBackstageFSVHeader = new System.Windows.Forms.Label();
            recentDocsItemPane = new DevComponents.DotNetBar.ItemPanel();
            lblBackstageRecentFiles = new DevComponents.DotNetBar.LabelX();
            lblBackstageFSVSoftwareName = new DevComponents.DotNetBar.LabelX();
            tabItemBackstageRecent = new DevComponents.DotNetBar.SuperTabItem();
            btnBackstageNewFile = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageOpenFile = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageSave = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageSaveAs = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageSaveDatabase = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageLoadDatabase = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageStammdaten = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageTextbausteine = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageOptions = new DevComponents.DotNetBar.ButtonItem();
            btnBackstageClose = new DevComponents.DotNetBar.ButtonItem();
            itemContainer5 = new DevComponents.DotNetBar.ItemContainer();
            itemContainer6 = new DevComponents.DotNetBar.ItemContainer();
            itemContainer7 = new DevComponents.DotNetBar.ItemContainer();
            buttonItem2 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem3 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem4 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem5 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem6 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem7 = new DevComponents.DotNetBar.ButtonItem();
            galleryContainer1 = new DevComponents.DotNetBar.GalleryContainer();
            labelItem8 = new DevComponents.DotNetBar.LabelItem();
            buttonItem8 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem9 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem10 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem11 = new DevComponents.DotNetBar.ButtonItem();
            itemContainer8 = new DevComponents.DotNetBar.ItemContainer();
            buttonItem12 = new DevComponents.DotNetBar.ButtonItem();
            buttonItem13 = new DevComponents.DotNetBar.ButtonItem();
            ribbonTabItem1 = new DevComponents.DotNetBar.RibbonTabItem();
            ribbonTabItemLizenz = new DevComponents.DotNetBar.RibbonTabItem();
            ribbonTabItemFSV = new DevComponents.DotNetBar.RibbonTabItem();
            ribbonTabItemInfo = new DevComponents.DotNetBar.RibbonTabItem();
            styleManager = new DevComponents.DotNetBar.StyleManager(components);
            btnMapInsertPoint = new System.Windows.Forms.ToolStripMenuItem();
            btnMapDelBaufeldPoint = new System.Windows.Forms.ToolStripMenuItem();
            contextMenuMapBaufeld = new System.Windows.Forms.ContextMenuStrip(components);
            adresseDS = new AdressenDataSet();
            regelplanTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.RegelplanTableAdapter();
            fussnote_RegelplanTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.Fussnote_RegelplanTableAdapter();
            fussnoteTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.FussnoteTableAdapter();
            textbausteinTableAdapter = new Baustellensicherung.BaustellensicherungDataSetTableAdapters.TextbausteinTableAdapter();
            plzDataSet = new PLZDataSet();
            plzTableAdapter = new Baustellensicherung.PLZDataSetTableAdapters.PLZTableAdapter();
            contextMenu.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(regelplanBindingSource)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(ds)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(iiNumWorkingDays)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(dtiArbeitszeitTo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(dtiArbeitszeitFrom)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(iiHausnummerTo)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(iiHausnummerFrom)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(dtiEnd)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(dtiStart)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(iiPLZ)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(diBreiteRestfahrbahn)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(diBreiteStrasse)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(diWidthBaufeld)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(diLengthBaufeld)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(diBisKM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(diVonKM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(tabControlMain)).BeginInit();
            tabControlMain.SuspendLayout();
            tabPnlAllgemeineDaten.SuspendLayout();
            tlpAllgemein.SuspendLayout();
            pnlHelp1.SuspendLayout();
            tabPnlRegelplan.SuspendLayout();
            pnlBG.SuspendLayout();
            pnlRegelplanLeft.SuspendLayout();
            tlpRegelplanSettings.SuspendLayout();
            tlpFussnoten.SuspendLayout();
            pnlRegelungEinmuendungLinks.SuspendLayout();
            pnlRegelungEinmuendungRechts.SuspendLayout();
            tabPnlMap.SuspendLayout();
            tlpMapSettings.SuspendLayout();
            exPnlBaufeld.SuspendLayout();
            exPnlKartenausschnitt.SuspendLayout();
            tlpMap.SuspendLayout();
            tableLayoutPanelFlickerFree1.SuspendLayout();
            tlpMap1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(diYTest)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(diXTest)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(barHelp)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(errorProvider)).BeginInit();
            ribbonControl.SuspendLayout();
            ribbonPanelStart.SuspendLayout();
            ribbonPanelInfo.SuspendLayout();
            ribbonPanelLizenz.SuspendLayout();
            ribbonPanelFSV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(superTabControlBackstage)).BeginInit();
            superTabControlBackstage.SuspendLayout();
            tabPnlBackstageRecentFiles.SuspendLayout();
            tlpBackstageRecent.SuspendLayout();
            contextMenuMapBaufeld.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(adresseDS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(plzDataSet)).BeginInit();
            SuspendLayout();
            // 
            // sliderZoom
            // 
            sliderZoom.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            sliderZoom.BackColor = System.Drawing.Color.Transparent;
            sliderZoom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            sliderZoom.FocusCuesEnabled = false;
            sliderZoom.Location = new System.Drawing.Point(798, 481);
            sliderZoom.Maximum = 1000;
            sliderZoom.Minimum = 100;
            sliderZoom.Name = "sliderZoom";
            sliderZoom.Size = new System.Drawing.Size(193, 18);
            sliderZoom.Step = 10;
            sliderZoom.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2013;
            sliderZoom.TabIndex = 8;
            sliderZoom.Text = "Zoom:";
            sliderZoom.Value = 100;
            sliderZoom.ValueChanged += sliderZoom_ValueChanged;
            // 
            // contextMenu
            // 
            contextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { btnSavePlanContextMenu, btnPlanSaveBase64String });
            contextMenu.Name = "contextMenu";
            contextMenu.Size = new System.Drawing.Size(251, 48);
            // 
            // btnSavePlanContextMenu
            // 
            btnSavePlanContextMenu.Image = Properties.Resources.Save24;
            btnSavePlanContextMenu.Name = "btnSavePlanContextMenu";
            btnSavePlanContextMenu.Size = new System.Drawing.Size(250, 22);
            btnSavePlanContextMenu.Text = "Plan als PNG speichern...";
            btnSavePlanContextMenu.Click += btnSavePlan_Click;
            // 
            // btnPlanSaveBase64String
            // 
            btnPlanSaveBase64String.Name = "btnPlanSaveBase64String";
            btnPlanSaveBase64String.Size = new System.Drawing.Size(250, 22);
            btnPlanSaveBase64String.Text = "Plan als Base64 String speichern...";
            btnPlanSaveBase64String.Click += btnPlanSaveBase64String_Click;
            // 
            //           saveFileDialog
            // 
            this.saveFileDialog.Filter = "JPEG-Datei|*.jpg|PNG-Datei|*.png";
            this.saveFileDialog.Title = "Plan als Bild speichern";
            // 
            // comboItemFussnote14_1
            // 
            this.comboItemFussnote14_1.Image = global::Baustellensicherung.Properties.Resources.Querrinne24;
            this.comboItemFussnote14_1.Text = "Querrinne oder Aufwölbung";
            this.comboItemFussnote14_1.TextLineAlignment = System.Drawing.StringAlignment.Center;
            // 
            // comboItemFussnote14_2
            // 
            this.comboItemFussnote14_2.Image = global::Baustellensicherung.Properties.Resources.Schleudergefahr24;
            this.comboItemFussnote14_2.Text = "Schleudergefahr";
            this.comboItemFussnote14_2.TextLineAlignment = System.Drawing.StringAlignment.Center;
            // 
            // comboItemFussnote14_3
            // 
            this.comboItemFussnote14_3.Image = global::Baustellensicherung.Properties.Resources.Steinschlag24;
            this.comboItemFussnote14_3.Text = "Steinschlag";
            this.comboItemFussnote14_3.TextLineAlignment = System.Drawing.StringAlignment.Center;
            // 
            // comboItemFussnote14_4
            // 
            this.comboItemFussnote14_4.Image = global::Baustellensicherung.Properties.Resources.AndereGefahren24;
            this.comboItemFussnote14_4.Text = "Andere Gefahren";
            this.comboItemFussnote14_4.TextLineAlignment = System.Drawing.StringAlignment.Center;
            // 
            // ciL1
            // 
            this.ciL1.Text = "Arbeitsstelle ohne Einengung des Fahrstreifen";
            // 
            // ciL2
            // 
            this.ciL2.Text = "Arbeiten mit geringer Einengung";
            // 
            // ciL3
            // 
            this.ciL3.Text = "Sperre eines Fahrstreifens: Regelung mittels VZ (max. 50 m Länge)";
            // 
            // ciL4
            // 
            this.ciL4.Text = "Sperre eines Fahrstreifens: Regelung mittels VLSA (max. 500 m Länge)";
            // 
            // ciL5
            // 
            this.ciL5.Text = "Arbeiten unter Verkehr";
            // 
            // ciUmleitung
            // 
            this.ciUmleitung.Text = "Sperre eines Fahrstreifens bzw. der Fahrbahn - Umleitung erforderlich";
            // 
            // ciU1
            // 
            this.ciU1.Text = "Sperre der Fahrbahn - Umleitung über Ersatzfahrbahn";
            // 
            // ciU2
            // 
            this.ciU2.Text = "Umleitungsstrecke mit Einbahnregelung";
            // 
            // ciU3
            // 
            this.ciU3.Text = "Umleitungsstrecke nicht bevorrangt";
            // 
            // ciU4
            // 
            this.ciU4.Text = "Umleitungstrecke mit Vorrang";
            // 
            // ciLongDuration
            // 
            this.ciLongDuration.Text = "Längere Dauer";
            // 
            // ciShortDuration
            // 
            this.ciShortDuration.Text = "Kürzere Dauer";
            // 
            // ciGR1
            // 
            this.ciGR1.Text = "Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle in der Mitte";
            // 
            // ciGR2
            // 
            this.ciGR2.Text = "Einengung der G/R Anlage - Verkehrsführung auf Bestand, Baustelle am Rand";
            // 
            // ciGR3
            // 
            this.ciGR3.Text = "Trennung der G/R Anlage - Radfahrer innerhalb Absperrung";
            // 
            // ciGR4
            // 
            this.ciGR4.Text = "Trennung der G/R Anlage - Radfahrer im Mischverkehr";
            // 
            // ciGR5
            // 
            this.ciGR5.Text = "Verlegung der G/R Anlage auf die Fahrbahn";
            // 
            // ciGR6
            // 
            this.ciGR6.Text = "Sperre und Umleitung der G/R Anlage";
            // 
            // ciOrtsgebiet
            // 
            this.ciOrtsgebiet.Text = "Ortsgebiet";
            // 
            // ciFreiland
            // 
            this.ciFreiland.Text = "Freiland";
            // 
            // ciOrtUndFreiland
            // 
            this.ciOrtUndFreiland.Text = "Freiland und Ortsgebiet";
            // 
            // ciStationaer
            // 
            this.ciStationaer.Text = "Stationäre Baustelle";
            // 
            // ciWanderbaustelle
            // 
            this.ciWanderbaustelle.Text = "Nicht stationäre Baustelle (\"Wanderbaustelle\")";
            // 
            // ciLandstrasse
            // 
            this.ciLandstrasse.Text = "Landesstraße oder Gemeindestraße";
            // 
            // ciGueterweg
            // 
            this.ciGueterweg.Text = "Güterweg";
            // 
            // ciGW1A
            // 
            this.ciGW1A.Text = "Neue Trasse am Straßenende";
            // 
            // ciGW1B
            // 
            this.ciGW1B.Text = "Neue abzweigende Trasse";
            // 
            // ciGW2
            // 
            this.ciGW2.Text = "Ausbau am Bestand";
            // 
            // ciGW3A
            // 
            this.ciGW3A.Text = "Sperre des Baufeldes: lokale Umleitung";
            // 
            // ciGW3B
            // 
            this.ciGW3B.Text = "Sperre des Baufeldes: provisorische Verbreiterung";
            // 
            // ciGW4
            // 
            this.ciGW4.Text = "Sperre des Baufeldes: überörtliche Umleitung";
            // 
            // ciGW5A
            // 
            this.ciGW5A.Text = "Seitliche Einengung: Tagesbaustelle";
            // 
            // ciGW5B
            // 
            this.ciGW5B.Text = "Seitliche Einengung: Längere Dauer";
            // 
            // ciGW6
            // 
            this.ciGW6.Text = "Fahrbahnsanierungen: Arbeiten unter Verkehr";
            // 
            // ciGW7
            // 
            this.ciGW7.Text = "Fahrbahnsanierungen: Kurzzeitige Vollsperren";
            // 
            // btnResetSelection
            // 
            btnResetSelection.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton;
            btnResetSelection.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground;
            btnResetSelection.FocusCuesEnabled = false;
            btnResetSelection.Image = Properties.Resources.Edit16;
            btnResetSelection.Location = new System.Drawing.Point(72, 110);
            btnResetSelection.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            btnResetSelection.Name = "btnResetSelection";
            btnResetSelection.Size = new System.Drawing.Size(142, 23);
            btnResetSelection.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2013;
            btnResetSelection.TabIndex = 0;
            btnResetSelection.Text = "Eingabe zurücksetzen";
            btnResetSelection.Click += btnResetSelection_Click;
            // 
            // sgRegelplan
            // 
            sgRegelplan.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            sgRegelplan.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed;
            sgRegelplan.ForeColor = System.Drawing.Color.Black;
            sgRegelplan.LicenseKey = "SUPERGRID-LICENSE-KEY";
            sgRegelplan.Location = new System.Drawing.Point(6, 5);
            sgRegelplan.Margin = new System.Windows.Forms.Padding(0);
            sgRegelplan.Name = "sgRegelplan";
            // 
            // 
            // 
            sgRegelplan.PrimaryGrid.AllowEdit = false;
            sgRegelplan.PrimaryGrid.AutoGenerateColumns = false;
            sgRegelplan.PrimaryGrid.ColumnAutoSizeMode = DevComponents.DotNetBar.SuperGrid.ColumnAutoSizeMode.Fill;
            sgRegelplan.PrimaryGrid.ColumnHeader.RowHeight = 20;
            sgRegelplan.PrimaryGrid.ColumnHeaderClickBehavior = DevComponents.DotNetBar.SuperGrid.ColumnHeaderClickBehavior.NoSort;
            gridColumn2.DataPropertyName = "Kuerzel";
            gridColumn2.HeaderText = "Erforderliche Regelpläne";
            gridColumn2.Name = "Kuerzel";
            sgRegelplan.PrimaryGrid.Columns.Add(gridColumn2);
            sgRegelplan.PrimaryGrid.DataSource = regelplanBindingSource;
            background1.Color1 = System.Drawing.Color.White;
            background1.Color2 = System.Drawing.Color.White;
            sgRegelplan.PrimaryGrid.DefaultVisualStyles.ColumnHeaderStyles.Default.Background = background1;
            sgRegelplan.PrimaryGrid.DefaultVisualStyles.ColumnHeaderStyles.Default.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
            background2.Color1 = System.Drawing.Color.White;
            sgRegelplan.PrimaryGrid.DefaultVisualStyles.ColumnHeaderStyles.MouseOver.Background = background2;
            sgRegelplan.PrimaryGrid.FocusCuesEnabled = false;
            sgRegelplan.PrimaryGrid.InitialSelection = DevComponents.DotNetBar.SuperGrid.RelativeSelection.First;
            sgRegelplan.PrimaryGrid.MultiSelect = false;
            sgRegelplan.PrimaryGrid.SelectionGranularity = DevComponents.DotNetBar.SuperGrid.SelectionGranularity.Row;
            sgRegelplan.PrimaryGrid.ShowRowHeaders = false;
            sgRegelplan.Size = new System.Drawing.Size(275, 100);
            sgRegelplan.TabIndex = 17;
            sgRegelplan.Text = "superGridControl1";
            // 
            // regelplanBindingSource
            // 
            regelplanBindingSource.DataMember = "Regelplan";
            regelplanBindingSource.DataSource = ds;
            // 
            // ds
            // 
            ds.DataSetName = "BaustellensicherungDataSet";
            ds.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // iiNumWorkingDays
            // 
            // 
            // 
            // 
            iiNumWorkingDays.AllowEmptyState = false;
            iiNumWorkingDays.BackgroundStyle.Class = "DateTimeInputBackground";
            iiNumWorkingDays.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            iiNumWorkingDays.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            iiNumWorkingDays.Location = new System.Drawing.Point(127, 170);
            iiNumWorkingDays.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            iiNumWorkingDays.MinValue = 1;
            iiNumWorkingDays.Name = "iiNumWorkingDays";
            iiNumWorkingDays.ShowUpDown = true;
            iiNumWorkingDays.Size = new System.Drawing.Size(80, 20);
            iiNumWorkingDays.TabIndex = 23;
            iiNumWorkingDays.Value = 1;
            // 
            // lblHelpRestfahrbahnBreite
            // 
            lblHelpRestfahrbahnBreite.Anchor = System.Windows.Forms.AnchorStyles.None;
            // 
            // 
            // 
            lblHelpRestfahrbahnBreite.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            lblHelpRestfahrbahnBreite.Image = Properties.Resources.Help16;
            lblHelpRestfahrbahnBreite.Location = new System.Drawing.Point(321, 8);
            lblHelpRestfahrbahnBreite.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            lblHelpRestfahrbahnBreite.Name = "lblHelpRestfahrbahnBreite";
            // 
            // 
            // 
            this.superTooltip.SetSuperTooltip(lblHelpRestfahrbahnBreite, new DevComponents.DotNetBar.SuperTooltipInfo("Restfahrbahnbreite", "", "Die verbleibende Breite der Fahrbahn im Baustellenbereich in Meter.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow, true, false, new System.Drawing.Size(0, 0)));
            lblHelpRestfahrbahnBreite.Size = new System.Drawing.Size(17, 18);
            lblHelpRestfahrbahnBreite.TabIndex = 18;
            // 
            // lblHelpStrasseBreite
            // 
            lblHelpStrasseBreite.Anchor = System.Windows.Forms.AnchorStyles.None;
            // 
            // 
            // 
            lblHelpStrasseBreite.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            lblHelpStrasseBreite.Image = Properties.Resources.Help16;
            lblHelpStrasseBreite.Location = new System.Drawing.Point(111, 8);
            lblHelpStrasseBreite.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            lblHelpStrasseBreite.Name = "lblHelpStrasseBreite";
            // 
            // 
            // 
            this.superTooltip.SetSuperTooltip(lblHelpStrasseBreite, new DevComponents.DotNetBar.SuperTooltipInfo("Straßenbreite", "", "Die Gesamtbreite der Straße im Baustellenbereich in Meter.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow, true, false, new System.Drawing.Size(0, 0)));
            lblHelpStrasseBreite.Size = new System.Drawing.Size(18, 18);
            lblHelpStrasseBreite.TabIndex = 18;
            // 
            // lblHelpBaufeldBreite
            // 
            lblHelpBaufeldBreite.Anchor = System.Windows.Forms.AnchorStyles.None;
            lblHelpBaufeldBreite.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            lblHelpBaufeldBreite.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            lblHelpBaufeldBreite.Image = Properties.Resources.Help16;
            lblHelpBaufeldBreite.Location = new System.Drawing.Point(104, 58);
            lblHelpBaufeldBreite.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            lblHelpBaufeldBreite.Name = "lblHelpBaufeldBreite";
            // 
            // 
            // 
            this.superTooltip.SetSuperTooltip(lblHelpBaufeldBreite, new DevComponents.DotNetBar.SuperTooltipInfo("Breite des Baufeldes", "", "Eingabe der Breite des gesamten Baufeldes (INKL. Leiteinrichtungen) in Meter.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow, true, false, new System.Drawing.Size(0, 0)));
            lblHelpBaufeldBreite.Size = new System.Drawing.Size(18, 18);
            lblHelpBaufeldBreite.TabIndex = 18;
            // 
            // lblHelpBaufeldLaenge
            // 
            lblHelpBaufeldLaenge.Anchor = System.Windows.Forms.AnchorStyles.None;
            lblHelpBaufeldLaenge.BackColor = System.Drawing.Color.White;
            // 
            // 
            // 
            lblHelpBaufeldLaenge.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            lblHelpBaufeldLaenge.Image = Properties.Resources.Help16;
            lblHelpBaufeldLaenge.Location = new System.Drawing.Point(106, 32);
            lblHelpBaufeldLaenge.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            lblHelpBaufeldLaenge.Name = "lblHelpBaufeldLaenge";
            // 
            // 
            // 
            this.superTooltip.SetSuperTooltip(lblHelpBaufeldLaenge, new DevComponents.DotNetBar.SuperTooltipInfo("Länge des Baufeldes", "", "Eingabe der Länge des gesamten Baufeldes (OHNE Verziehungen) in Meter.", null, null, DevComponents.DotNetBar.eTooltipColor.Yellow, true, false, new System.Drawing.Size(0, 0)));
            lblHelpBaufeldLaenge.Size = new System.Drawing.Size(18, 18);
            lblHelpBaufeldLaenge.TabIndex = 18;
            // 
            // lblHelpBis
            // 
            lblHelpBis.Anchor = System.Windows.Forms.AnchorStyles.None;
            // 
            // 
            // 
            this.superTooltipWithLink.SetSuperTooltip(lblHelpBis, new DevComponents.DotNetBar.SuperTooltipInfo("Information zum Anfang der Baustelle", "Internet-Link: <a href = \"http://www.geoland.at\">www.geoland.at</a>", "Freie Eingabe.\r\nZ.B.: Markanter Punkt oder Gebäude  (Tankstelle,...), Kreuzung, Geographische Koordinaten (abrufbar z.B.: bei Geoland), etc.", null, Properties.Resources.Link16, DevComponents.DotNetBar.eTooltipColor.Yellow, true, true, new System.Drawing.Size(250, 120)));
            lblHelpBis.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            lblHelpBis.Image = Properties.Resources.Help16;
            lblHelpBis.Location = new System.Drawing.Point(796, 8);
            lblHelpBis.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            lblHelpBis.Name = "lblHelpBis";
            lblHelpBis.Size = new System.Drawing.Size(18, 18);
            lblHelpBis.TabIndex = 18;
            // 
            // lblHelpVon
            // 
            lblHelpVon.Anchor = System.Windows.Forms.AnchorStyles.None;
            // 
            // 
            // 
            this.superTooltipWithLink.SetSuperTooltip(lblHelpVon, new DevComponents.DotNetBar.SuperTooltipInfo("Information zum Anfang der Baustelle", "Internet-Link: <a href = \"http://www.geoland.at\">www.geoland.at</a>", "Freie Eingabe.\r\nZ.B.: Markanter Punkt oder Gebäude  (Tankstelle,...), Kreuzung, Geographische Koordinaten (abrufbar z.B.: bei Geoland), etc.", null, Properties.Resources.Link16, DevComponents.DotNetBar.eTooltipColor.Yellow, true, true, new System.Drawing.Size(250, 120)));
            lblHelpVon.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            lblHelpVon.Image = Properties.Resources.Help16;
            lblHelpVon.Location = new System.Drawing.Point(591, 8);
            lblHelpVon.Margin = new System.Windows.Forms.Padding(0, 2, 0, 0);
            lblHelpVon.Name = "lblHelpVon";
            lblHelpVon.Size = new System.Drawing.Size(18, 18);
            lblHelpVon.TabIndex = 18;
            // 
            // cbArbeitszeitSonntag
            // 
            cbArbeitszeitSonntag.AutoSize = true;
            cbArbeitszeitSonntag.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            cbArbeitszeitSonntag.FocusCuesEnabled = false;
            cbArbeitszeitSonntag.Location = new System.Drawing.Point(3, 6);
            cbArbeitszeitSonntag.Name = "cbArbeitszeitSonntag";
            cbArbeitszeitSonntag.Size = new System.Drawing.Size(237, 15);
            cbArbeitszeitSonntag.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2013;
            cbArbeitszeitSonntag.TabIndex = 19;
            cbArbeitszeitSonntag.Text = "Arbeit an Samstagen, Sonn- und Feiertagen";
            cbArbeitszeitSonntag.CheckedChanged += SetChangesMade;
            // 
            // dtiArbeitszeitTo
            // 
            // 
            // 
            // 
            dtiArbeitszeitTo.AllowEmptyState = false;
            dtiArbeitszeitTo.BackgroundStyle.Class = "DateTimeInputBackground";
            dtiArbeitszeitTo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            dtiArbeitszeitTo.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            dtiArbeitszeitTo.ButtonDropDown.Visible = true;
            dtiArbeitszeitTo.DateTimeSelectorVisibility = DevComponents.Editors.DateTimeAdv.eDateTimeSelectorVisibility.TimeSelector;
            dtiArbeitszeitTo.Format = DevComponents.Editors.eDateTimePickerFormat.Custom;
            errorProvider.SetIconAlignment(dtiArbeitszeitTo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            dtiArbeitszeitTo.IsPopupCalendarOpen = false;
            dtiArbeitszeitTo.Location = new System.Drawing.Point(127, 232);
            dtiArbeitszeitTo.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            // 
            // 
            // 
            dtiArbeitszeitTo.MinDate = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            // 
            // 
            // 
            dtiArbeitszeitTo.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            dtiArbeitszeitTo.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            // 
            // 
            // 
            dtiArbeitszeitTo.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2;
            dtiArbeitszeitTo.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            dtiArbeitszeitTo.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground;
            dtiArbeitszeitTo.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            dtiArbeitszeitTo.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder;
            dtiArbeitszeitTo.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            dtiArbeitszeitTo.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            dtiArbeitszeitTo.MonthCalendar.DisplayMonth = new System.DateTime(2013, 5, 1, 0, 0, 0, 0);
            dtiArbeitszeitTo.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday;
            // 
            // 
            // 
            dtiArbeitszeitTo.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            dtiArbeitszeitTo.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            dtiArbeitszeitTo.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            dtiArbeitszeitTo.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            dtiArbeitszeitTo.MonthCalendar.TodayButtonVisible = true;
            dtiArbeitszeitTo.MonthCalendar.Visible = false;
            dtiArbeitszeitTo.Name = "dtiArbeitszeitTo";
            dtiArbeitszeitTo.Size = new System.Drawing.Size(80, 20);
            dtiArbeitszeitTo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2013;
            dtiArbeitszeitTo.TabIndex = 18;
            dtiArbeitszeitTo.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Hour24;
            dtiArbeitszeitTo.Value = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            dtiArbeitszeitTo.ValueChanged += SetChangesMade;
            dtiArbeitszeitTo.Enter += resetErrorOnFocus_Enter;
            // 
            // dtiArbeitszeitFrom
            // 
            // 
            // 
            // 
            dtiArbeitszeitFrom.AllowEmptyState = false;
            dtiArbeitszeitFrom.BackgroundStyle.Class = "DateTimeInputBackground";
            dtiArbeitszeitFrom.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // 
            // 
            dtiArbeitszeitFrom.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown;
            dtiArbeitszeitFrom.ButtonDropDown.Visible = true;
            dtiArbeitszeitFrom.DateTimeSelectorVisibility = DevComponents.Editors.DateTimeAdv.eDateTimeSelectorVisibility.TimeSelector;
            dtiArbeitszeitFrom.Format = DevComponents.Editors.eDateTimePickerFormat.Custom;
            errorProvider.SetIconAlignment(dtiArbeitszeitFrom, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            dtiArbeitszeitFrom.IsPopupCalendarOpen = false;
            dtiArbeitszeitFrom.Location = new System.Drawing.Point(127, 201);
            dtiArbeitszeitFrom.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            // 
            // 
            // 
            dtiArbeitszeitFrom.MinDate = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            // 
            // 
            // 
            dtiArbeitszeitFrom.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            dtiArbeitszeitFrom.MonthCalendar.CalendarDimensions = new System.Drawing.Size(1, 1);
            // 
            // 
            // 
            dtiArbeitszeitFrom.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground2;
            dtiArbeitszeitFrom.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90;
            dtiArbeitszeitFrom.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground;
            dtiArbeitszeitFrom.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid;
            dtiArbeitszeitFrom.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder;
            dtiArbeitszeitFrom.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1;
            dtiArbeitszeitFrom.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            dtiArbeitszeitFrom.MonthCalendar.DisplayMonth = new System.DateTime(2013, 5, 1, 0, 0, 0, 0);
            dtiArbeitszeitFrom.MonthCalendar.FirstDayOfWeek = System.DayOfWeek.Monday;
            // 
            // 
            // 
            dtiArbeitszeitFrom.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2;
            dtiArbeitszeitFrom.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90;
            dtiArbeitszeitFrom.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground;
            dtiArbeitszeitFrom.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            dtiArbeitszeitFrom.MonthCalendar.TodayButtonVisible = true;
            dtiArbeitszeitFrom.MonthCalendar.Visible = false;
            dtiArbeitszeitFrom.Name = "dtiArbeitszeitFrom";
            dtiArbeitszeitFrom.Size = new System.Drawing.Size(80, 20);
            dtiArbeitszeitFrom.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2013;
            dtiArbeitszeitFrom.TabIndex = 17;
            dtiArbeitszeitFrom.TimeSelectorTimeFormat = DevComponents.Editors.DateTimeAdv.eTimeSelectorFormat.Hour24;
            dtiArbeitszeitFrom.Value = new System.DateTime(2013, 1, 1, 0, 0, 0, 0);
            dtiArbeitszeitFrom.ValueChanged += SetChangesMade;
            dtiArbeitszeitFrom.Enter += resetErrorOnFocus_Enter;
            // 
            // iiHausnummerTo
            // 
            iiHausnummerTo.Anchor = System.Windows.Forms.AnchorStyles.Left;
            // 
            // 
            // 
            iiHausnummerTo.BackgroundStyle.Class = "DateTimeInputBackground";
            iiHausnummerTo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            iiHausnummerTo.ButtonClear.Visible = true;
            iiHausnummerTo.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2;
            errorProvider.SetIconAlignment(iiHausnummerTo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            iiHausnummerTo.Location = new System.Drawing.Point(490, 6);
            iiHausnummerTo.Margin = new System.Windows.Forms.Padding(3, 5, 3, 5);
            iiHausnummerTo.MaxValue = 9999;
            iiHausnummerTo.MinValue = 1;
            iiHausnummerTo.Name = "iiHausnummerTo";
            iiHausnummerTo.ShowUpDown = true;
            iiHausnummerTo.Size = new System.Drawing.Size(65, 20);
            iiHausnummerTo.TabIndex = 10;
            iiHausnummerTo.Value = 1;
            iiHausnummerTo.ValueObjectChanged += SetChangesMade;
            iiHausnummerTo.Enter += resetErrorOnFocus_Enter;
            // 
            // iiHausnummerFrom
            // 
            iiHausnummerFrom.Anchor = System.Windows.Forms.AnchorStyles.Left;
            // 
            // 
            // 
            iiHausnummerFrom.BackgroundStyle.Class = "DateTimeInputBackground";
            InitializeComponentPart2();
            InitializeComponentPart3();
            InitializeComponentPart4();
            InitializeComponentPart5();
            InitializeComponentPart6();
            InitializeComponentPart7();
        }


        #endregion
    }
}
