/*
 * Sets up the main ribbon window of a plan editor. The constructor keeps an optional start-up file
 * path and then hands the rest of the setup to SetupForm, which runs in a fixed order. That order
 * is: build the designer controls, sort the binding source, set the title and version texts, wire
 * the license buttons, set the icon and colors, wire the plan panel zoom and key handlers, reset
 * the address and date inputs, hook the message box link event, set the grid help image, and last
 * set up the recent file list. The fields fall into groups: general settings, plan panel state
 * (zoom, scaling, change flags) and map panel state (baufeld shapes, markers, overlays), plus the
 * designer-created controls.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

using SydeLio;
using Baustellensicherung.Controls;
using Baustellensicherung.Properties;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;

using GMap.NET.WindowsForms;
using GMapEnhanced;
using TalviNo;
using System.ComponentModel;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.DotNetBar.SuperGrid.Style;
using DevComponents.Editors;
using DevComponents.Editors.DateTimeAdv;
using System.Reflection;
using DevComponents.DotNetBar.Controls;
using GMap.NET;

namespace Baustellensicherung
{
	public partial class PlanGenerationForm : Office2007RibbonForm
	{
		#region Members

		/// <summary>
		/// Declared with an explicit null and assigned nowhere in this setup, so it is still null
		/// when the constructor returns.
		/// </summary>
		private Utilities.ConstructionSettings baustellenSettings = null;

		#region General
		private WaitDialog waitDialog = null;
		/// <summary>
		/// The default BaustelleLage, RechtsIn, applies until another value is assigned.
		/// </summary>
		private SydeLio.BaustelleLage lageBaustelle = SydeLio.BaustelleLage.RechtsIn;
		/// <summary>
		/// Starts at RPKeins, the value this field holds before any Regelplan is chosen.
		/// </summary>
		private SydeLio.Regelplan RPMainRegelplan = SydeLio.Regelplan.RPKeins;
		/// <summary>
		/// Starts null rather than empty, so a null check tells apart "no file name yet" from any
		/// name that has been set.
		/// </summary>
		private string saveFileName = null;
		/// <summary>
		/// Footnote checkboxes looked up by a long key. The dictionary is created empty with the
		/// form and holds nothing until entries are added.
		/// </summary>
		private Dictionary<long, CheckBoxX> dictFussnotenCheckboxes = new Dictionary<long, CheckBoxX>();
		/// <summary>
		/// Footnote labels, also keyed by long. Like the checkbox lookup, it is empty at
		/// construction.
		/// </summary>
		private Dictionary<long, LabelX> dictFussnotenLabels = new Dictionary<long, LabelX>();

		#region SetupForm
		/// <summary>
		/// Created empty with the form, so code reading it sees a list with zero entries until it
		/// is filled.
		/// </summary>
		List<SydeLio.Regelplan> lstCurrentRegelplans = new List<SydeLio.Regelplan>();
		#endregion
		#endregion
		#region PlanPanel
		/// <summary>
		/// Stays null until SetupForm loads the ZoomCursor resource into it.
		/// </summary>
		Cursor zoomCursor = null;
		Point pointMouse = new Point();
		/// <summary>
		/// Like the other plan panel flags except bCallEventHandler, this starts false.
		/// </summary>
		bool bTranslatePlan = false;
		/// <summary>
		/// Starts false, so a freshly built form begins with no changes flagged.
		/// </summary>
		bool bChangesMade = false;
		/// <summary>
		/// The default plan width and height both start at 0 and keep that value until assigned.
		/// </summary>
		int intPlanDefaultWidth = 0;
		int intPlanDefaultHeight = 0;
		/// <summary>
		/// Starts at 1.0, so any size multiplied by it is unchanged until the factor is altered.
		/// For example, a width of 400 stays 400.
		/// </summary>
		float fScaleFactor = 1.0f;
		bool bZoomMode = false;
		bool bGueterweg = false;
		/// <summary>
		/// Has no initializer, so it is null until a row is assigned.
		/// </summary>
		BaustellensicherungDataSet.RegelplanRow currentRegelplanRow;
		/// <summary>
		/// The only boolean in the plan panel group that starts true. The others are
		/// bTranslatePlan, bChangesMade, bZoomMode and bGueterweg.
		/// </summary>
		bool bCallEventHandler = true;
		#endregion
		#region MapPanel
		bool bBaufeldMode = false;
		/// <summary>
		/// The baufeld can be held as a free polygon here or as a rectangle in polygonBaufeldRect.
		/// Both start null.
		/// </summary>
		GMapPolygon polygonBaufeld = null;
		GMapPolygonRectangle polygonBaufeldRect = null;
		/// <summary>
		/// Kept apart from rightClickMarker, so the marker under a right click can differ from the
		/// active one.
		/// </summary>
		GMapEnhanced.GMapMarkerBase activeMarker = null;
		GMapEnhanced.GMapMarkerBase rightClickMarker = null;
		bool bMoveMarker = false;
		/// <summary>
		/// The start and end markers have no initializer and are null until created.
		/// </summary>
		GMapMarkerImage markerStart = null;
		GMapMarkerImage markerEnd = null;
		/// <summary>
		/// The main overlay uses the enhanced overlay type, while the baufeld markers use a plain
		/// GMapOverlay. Both start null.
		/// </summary>
		GMapOverlayEnhanced mainOverlay = null;
		GMapOverlay baufeldMarkerOverlay = null;
		/// <summary>
		/// PointLatLng is a struct, so this field always holds a value and is never null.
		/// </summary>
		PointLatLng mapClickPos = new PointLatLng();
		/// <summary>
		/// One font is created per form instance: Arial at 8 points, the default unit of this Font
		/// constructor.
		/// </summary>
		Font fontMarkerTooltip = new Font("Arial", 8f);
		/// <summary>
		/// Starts true, unlike the other map flags bBaufeldMode and bMoveMarker, which start false.
		/// </summary>
		bool bMapAddPoint = true;
		#endregion
		#endregion

		#region Controls
		private IContainer components = null;
		private DoubleBufferPanel pnlPlan;
		private Panelbackground pnlBG;
		private ComboBoxEx comboDauer;
		private Slider sliderZoom;
		private DevComponents.Editors.ComboItem ciLongDuration;
		private DevComponents.Editors.ComboItem ciShortDuration;
		private TableLayoutPanelFlickerFree tlpRegelplanSettings;
		private ContextMenuStrip contextMenu;
		private ToolStripMenuItem btnSavePlanContextMenu;
		private SaveFileDialog saveFileDialog;
		private ComboBoxEx comboLage;
		private DoubleInput diBisKM;
		private DoubleInput diVonKM;
		private DevComponents.Editors.ComboItem ciOrtsgebiet;
		private DevComponents.Editors.ComboItem ciFreiland;
		private CheckBoxX cbArbeitsstelleInAbzweigenderStrasse;
		private System.Windows.Forms.Panel pnlRegelungEinmuendungRechts;
		private CheckBoxX rbEinmuendungRechtsAmpel;
		private CheckBoxX rbEinmuendungRechtsVZ;
		private LabelX labelX2;
		private CheckBoxX cbEinmuendungRechts;
		private System.Windows.Forms.Panel pnlRegelungEinmuendungLinks;
		private CheckBoxX rbEinmuendungLinksAmpel;
		private CheckBoxX rbEinmuendungLinksVZ;
		private LabelX labelX5;
		private CheckBoxX cbEinmuendungLinks;
		private ButtonX btnResetSelection;
		private ComboBoxEx comboFussRadweg;
		private DevComponents.Editors.ComboItem ciGR2;
		private DevComponents.Editors.ComboItem ciGR4;
		private CheckBoxX cbGehUndRadweg;
		private DevComponents.Editors.ComboItem ciGR5;
		private DevComponents.Editors.ComboItem ciGR6;
		private DoubleInput diLengthBaufeld;
		private TextBoxX tbBeschreibung;
		private TextBoxX tbRoadname;
		private IntegerInput iiPLZ;
		private TextBoxX tbOrt;
		private TextBoxX tbRoadnameLeft;
		private TextBoxX tbRoadnameRight;
		private SuperTabControl tabControlMain;
		private SuperTabControlPanel tabPnlRegelplan;
		private SuperTabItem tabItemRegelplan;
		private SuperTabControlPanel tabPnlMap;
		private SuperTabItem tabItemMap;
		private ComboBoxEx cbMapType;
		private ButtonX btnZoomOut;
		private ButtonX btnZoomIn;
		/// <summary>
		/// Protected rather than private, so a derived form can reach the map control directly.
		/// </summary>
		protected GMapEnhanced.Map map;
		private LabelX lblMapZoom;
		private DevComponents.Editors.ComboItem ciGR1;
		private DevComponents.Editors.ComboItem ciGR3;
		private BaustellensicherungDataSet ds;
		private AdressenDataSet adresseDS;
		private BaustellensicherungDataSetTableAdapters.RegelplanTableAdapter regelplanTableAdapter;
		/// <summary>
		/// SetupForm sets the sort to "Nummer" on this binding source after InitializeComponent.
		/// </summary>
		private BindingSource regelplanBindingSource;
		private DateTimeInput dtiEnd;
		private DateTimeInput dtiStart;
		private LabelX labelX3;
		private IntegerInput iiHausnummerTo;
		private IntegerInput iiHausnummerFrom;
		private TextBoxX tbKreuzungTo;
		private TextBoxX tbKreuzungFrom;
		private LabelX labelX12;
		private DateTimeInput dtiArbeitszeitFrom;
		private DateTimeInput dtiArbeitszeitTo;
		private CheckBoxX cbArbeitszeitSonntag;
		private TextBoxX tbBaufuehrerTelefonArbeitsfrei;
		private TextBoxX tbBaufuehrerTelefon;
		private TextBoxX tbBaufuehrerName;
		private PanelEx pnlFussnotenHeader;
		private CheckBoxX cbFussnote1;
		private LabelX lblHelpFussnote1;
		private CheckBoxX cbFussnote6;
		private LabelX lblHelpFussnote6;
		private LabelX lblHelpFussnote11;
		private CheckBoxX cbFussnote7;
		private LabelX lblHelpFussnote7;
		private CheckBoxX cbFussnote11;
		private CheckBoxX cbFussnote12;
		private LabelX lblHelpFussnote12;
		private CheckBoxX cbFussnote13;
		private LabelX lblHelpFussnote13;
		private CheckBoxX cbFussnote16;
		private LabelX lblHelpFussnote16;
		private BaustellensicherungDataSetTableAdapters.Fussnote_RegelplanTableAdapter fussnote_RegelplanTableAdapter;
		private BaustellensicherungDataSetTableAdapters.FussnoteTableAdapter fussnoteTableAdapter;
		private PanelEx pnlRegelplanHeader;
		private LabelX lblHelpBis;
		private LabelX lblHelpVon;
		private CheckBoxX cbFussnote14;
		private LabelX lblHelpFussnote14;
		private ComboBoxEx comboFussnote14;
		private DevComponents.Editors.ComboItem comboItemFussnote14_1;
		private DevComponents.Editors.ComboItem comboItemFussnote14_2;
		private DevComponents.Editors.ComboItem comboItemFussnote14_3;
		private DevComponents.Editors.ComboItem comboItemFussnote14_4;
		private LabelX lblHelpBaufeldLaenge;
		private LabelX lblHelpStrasseBreite;
		private LabelX lblHelpBaufeldBreite;
		private LabelX labelX37;
		private DoubleInput diBreiteStrasse;
		private DoubleInput diWidthBaufeld;
		private LabelX labelX39;
		private LabelX lblHelpRestfahrbahnBreite;
		private DoubleInput diBreiteRestfahrbahn;
		private LabelX labelX42;
		private CheckBoxX cbFussnote99;
		private LabelX lblHelpFussnote99;
		private DoubleInput diYTest;
		private DoubleInput diXTest;
		private BaustellensicherungDataSetTableAdapters.TextbausteinTableAdapter textbausteinTableAdapter;
		private OpenFileDialog openFileDialog;
		private CheckBoxX cbBehelfsfahrbahn;
		private CheckBoxX cbOeffis;
		private ErrorProvider errorProvider;
		private LabelX labelX23;
		private TextBoxX tbAdditionalInfo;
		private LabelX labelX25;
		private ComboBoxEx comboWanderbaustelle;
		private DevComponents.Editors.ComboItem ciStationaer;
		private DevComponents.Editors.ComboItem ciWanderbaustelle;
		private CheckBoxX cbFussnote2;
		private LabelX lblHelpFussnote2;
		private CheckBoxX rbHochformat;
		private CheckBoxX rbQuerformat;
		private LabelX labelX26;
		private LabelX lblCurrentScale;
		private LabelX lblMassstabHeader;
		private ButtonX btnSetScale;
		private ComboBoxEx comboRoadType;
		private DevComponents.Editors.ComboItem ciLandstrasse;
		private DevComponents.Editors.ComboItem ciGueterweg;
		private ComboBoxEx comboGueterweg;
		private DevComponents.Editors.ComboItem ciGW1A;
		private DevComponents.Editors.ComboItem ciGW1B;
		private DevComponents.Editors.ComboItem ciGW2;
		private DevComponents.Editors.ComboItem ciGW3A;
		private DevComponents.Editors.ComboItem ciGW3B;
		private DevComponents.Editors.ComboItem ciGW4;
		private DevComponents.Editors.ComboItem ciGW5A;
		private DevComponents.Editors.ComboItem ciGW5B;
		private DevComponents.Editors.ComboItem ciGW6;
		private DevComponents.Editors.ComboItem ciGW7;
		private CheckBoxX cbFussnote17;
		private LabelX lblHelpFussnote17;
		private ButtonX btnMapBaufeld;
		private ButtonX btnMapClearSelection;
		private LabelX labelX7;
		private IntegerInput iiNumWorkingDays;
		private CheckBoxX cbFussnote8;
		private LabelX lblHelpFussnote8;
		private CheckBoxX cbFussnote9;
		private LabelX lblHelpFussnote9;
		private CheckBoxX cbFussnote10;
		private LabelX lblHelpFussnote10;
		private CheckBoxX cbFussnote19;
		private LabelX lblHelpFussnote19;
		private CheckBoxX cbFussnote26;
		private LabelX lblHelpFussnote26;
		private CheckBoxX cbKreisverkehr;
		private CheckBoxX cbUmleitungVorrangaenderung;
		private ComboBoxEx comboRestfahrbahn;
		private ComboBoxEx comboUmleitung;
		private DevComponents.Editors.ComboItem ciU1;
		private DevComponents.Editors.ComboItem ciU2;
		private DevComponents.Editors.ComboItem ciU3;
		private DevComponents.Editors.ComboItem ciU4;
		private DevComponents.Editors.ComboItem ciUmleitung;
		private DevComponents.Editors.ComboItem ciL5;
		private DevComponents.Editors.ComboItem ciL4;
		private DevComponents.Editors.ComboItem ciL3;
		private DevComponents.Editors.ComboItem ciL2;
		private DevComponents.Editors.ComboItem ciL1;
		private RibbonBar ribbonBarLizenzTools;
		private ButtonItem btnLizenzTestOnline;
		private ButtonItem btnLizenzTestDataDirectory;
		private RibbonBar ribbonBarLizenzConfig;
		private ButtonItem btnLizenzProxy;
		private RibbonBar ribbonBarLizenzLizenz;
		private ButtonItem btnLizenzLizenz;
		private RibbonBar ribbonBarInfo;
		private ItemContainer itemContainer3;
		private ButtonItem btnInfoHomepage;
		private ButtonItem btnInfoAGBs;
		private ButtonItem btnInfoKontakt;
		private ItemContainer itemContainer4;
		private ButtonItem btnInfoHilfe;
		private ButtonItem btnInfoInfo;
		private RibbonBar ribbonBarFSV;
		private ButtonItem btnFSVSendProblem;
		private ButtonItem btnFSVServicebereichAbo;
		private ItemContainer itemContainer1;
		private ButtonItem btnFSVNewsletter;
		private ButtonItem btnFSVShop;
		private ButtonItem btnFSVVeranstaltungen;
		private ButtonItem btnFSVPublikationen;
		private ButtonItem btnFSVRVE;
		private ButtonItem btnFSVRVS;
		private ItemContainer itemContainer2;
		private ButtonItem btnFSVWoerterbuch;
		private ButtonItem btnFSVLeistungsbeschreibung;
		private ButtonItem btnFSVAuthentischeInterpretationen;
		private ButtonItem btnFSVOrganisation;
		private SuperTabControl superTabControlBackstage;
		private SuperTabControlPanel tabPnlBackstageRecentFiles;
		private SuperTabItem tabItemBackstageRecent;
		private ButtonItem btnBackstageSave;
		private ButtonItem btnBackstageOpenFile;
		private ButtonItem btnBackstageOptions;
		private ButtonItem btnBackstageClose;
		private RibbonControl ribbonControl;
		private ApplicationButton btnDatei;
		private ItemContainer itemContainer5;
		private ItemContainer itemContainer6;
		private ItemContainer itemContainer7;
		private ButtonItem buttonItem2;
		private ButtonItem buttonItem3;
		private ButtonItem buttonItem4;
		private ButtonItem buttonItem5;
		private ButtonItem buttonItem6;
		private ButtonItem buttonItem7;
		private GalleryContainer galleryContainer1;
		private LabelItem labelItem8;
		private ButtonItem buttonItem8;
		private ButtonItem buttonItem9;
		private ButtonItem buttonItem10;
		private ButtonItem buttonItem11;
		private ItemContainer itemContainer8;
		private ButtonItem buttonItem12;
		private ButtonItem buttonItem13;
		private RibbonPanel ribbonPanelLizenz;
		private RibbonPanel ribbonPanelFSV;
		private RibbonPanel ribbonPanelInfo;
		private RibbonPanel ribbonPanelStart;
		private RibbonTabItem ribbonTabItem1;
		private RibbonTabItem ribbonTabItemLizenz;
		private RibbonTabItem ribbonTabItemFSV;
		private RibbonTabItem ribbonTabItemInfo;
		private RibbonBar ribbonBarBaustelle;
		private ButtonItem btnBackstageSaveAs;
		private ButtonItem btnBackstageNewFile;
		private ButtonItem btnBackstageSaveDatabase;
		private ButtonItem btnBackstageLoadDatabase;
		private StyleManager styleManager;
		private ItemPanel recentDocsItemPane;
		private LabelX lblBackstageRecentFiles;
		private ButtonItem btnBackstageStammdaten;
		private ButtonItem btnBackstageTextbausteine;
		private RibbonBar ribbonBarBescheid;
		private ButtonItem btnCreateBescheid;
		private ButtonItem btnAllgemeineDaten;
		private ButtonItem btnMap;
		private ButtonItem btnRegelplan;
		private SuperTabControlPanel tabPnlAllgemeineDaten;
		private SuperTabItem tabItemAllgemein;
		private TableLayoutPanelFlickerFree tlpAllgemein;
		private LabelX labelX27;
		private LabelX labelX6;
		private LabelX labelX28;
		private System.Windows.Forms.Panel pnlHelp1;
		private LabelX labelX16;
		private LabelX labelX17;
		private LabelX labelX18;
		private TableLayoutPanelFlickerFree tlpMap1;
		private TableLayoutPanelFlickerFree tableLayoutPanelFlickerFree1;
		private LabelX labelX13;
		private LabelX labelX4;
		private LabelX labelX19;
		private LabelX labelX20;
		private LabelX labelX1;
		private LabelX labelX21;
		private LabelX labelX22;
		private LabelX labelX24;
		private TableLayoutPanelFlickerFree tlpMap;
		private System.Windows.Forms.Label label1;
		private TableLayoutPanelFlickerFree tlpBackstageRecent;
		private System.Windows.Forms.Label lblBackstageFSVHeader;
		private TableLayoutPanelFlickerFree tlpMapSettings;
		private LabelX lblBackstageFSVSoftwareName;
		private ExpandablePanel exPnlBaufeld;
		private ExpandablePanel exPnlKartenausschnitt;
		private ButtonX btnBaustelleSetStart;
		private ButtonX btnBaustelleSetEnd;
		private CheckBoxX cbShowMarkerTooltips;
		private LabelX labelX8;
		private Bar barHelp;
		private LabelItem lblHelpBottom;
		private CheckBoxX rbMapBaufeldPolygon;
		private CheckBoxX rbMapBaufeldRectangle;
		private LabelX labelX9;
		private ButtonX btnMapBaufeldColor;
		private ButtonX btnDelBaufeld;
		private ToolStripMenuItem btnMapInsertPoint;
		private ToolStripMenuItem btnMapDelBaufeldPoint;
		private ContextMenuStrip contextMenuMapBaufeld;
		private PanelEx pnlRegelplanLeft;
		private SuperGridControl sgRegelplan;
		private GridColumn gridColumn2;
		private TableLayoutPanelFlickerFree tlpFussnoten;
		private CheckBoxX cbBaufeldAutoSize;
		private LabelX labelX10;
		private LabelX lblBackstageLizenzInfo;
		private ButtonItem btnLizenzVerlaengern;
		private ToolStripMenuItem btnPlanSaveBase64String;
		private LabelX lblHelpFussnote98;
		private CheckBoxX cbFussnote98;
		private TextBoxX tbFahrtrichtungRechts;
		private TextBoxX tbFahrtrichtungLinks;
		private LabelX lblHelpFussnote100;
		private CheckBoxX cbFussnote100;
		private ComboBoxEx comboFussnote100;
		#endregion

		#region Constructor and SetupForm

		/// <summary>
		/// Field initializers run before this body, so strStartUpFile already holds its initial
		/// value when the check below runs.
		/// </summary>
		public PlanGenerationForm(string filepath)
		{
			// IsNullOrEmpty is true for both null and an empty string. In either case
			// strStartUpFile keeps its initializer value.
			if (!string.IsNullOrEmpty(filepath))
			{
				this.strStartUpFile = filepath;
			}
			// Runs whether or not a path was given, so every instance goes through the same setup.
			this.SetupForm();
		}

		/// <summary>
		/// Performs the whole setup in sequence. Later steps read control fields that have no
		/// initializers, so the order of the first call matters.
		/// </summary>
		private void SetupForm()
		{
			// The control fields have no initializers, so this call must come first. Without it,
			// the binding source and the other controls used below would still be null.
			InitializeComponent();
			// Under Mono a BindingSource takes a sort only after its initialization has ended.
			this.regelplanBindingSource.Sort = "Nummer";

			string version = Assembly.GetExecutingAssembly().GetName().Version.ToString(3);
			// The title combines fixed text with the version built above. With version 2.4.1 it
			// ends in "Version: 2.4.1".
			this.Text = "Baustelle1.abs - Nordal-ABS - Absicherung von Baustellen und Straßen - Version: " + version;
			this.lblBackstageFSVSoftwareName.Text = "Nordal-ABS - Absicherung von Baustellen und Straßen V" + Utils.GetVersion(3);

			#region Lizenz
			// All five license buttons are wired here, once per form, so each click reaches its
			// handler exactly once.
			this.btnLizenzTestOnline.Click += btnLizenzTestOnline_Click;
			this.btnLizenzProxy.Click += btnLizenzProxy_Click;
			this.btnLizenzLizenz.Click += btnLizenzLizenz_Click;
			this.btnLizenzVerlaengern.Click += BtnLizenzVerlaengern_Click;
			this.btnLizenzTestDataDirectory.Click += btnLizenzTestDataDirectory_Click;
			#endregion

			// The icon is set before the color table so both are in place before the plan panel
			// handlers are attached.
			this.Icon = Utils.StandardFormIcon;
			SetupColorTable();

			#region PlanPanel
			// The cursor comes from the ZoomCursor resource and is stored in zoomCursor for later
			// use.
			this.zoomCursor = Utils.LoadCustomCursor(Resources.ZoomCursor);
			// Zoom requests from the background panel and key presses on the plan panel both go to
			// handlers on this form. Key down and key up are wired as a pair.
			this.pnlBG.OnMouseZoom += pnlBG_OnMouseZoom;
			this.pnlPlan.KeyDown += pnlPlan_KeyDown;
			this.pnlPlan.KeyUp += pnlPlan_KeyUp;
			// The slider is wired after the zoom cursor and panel handlers, at the end of the plan
			// panel block.
			this.sliderZoom.ValueChanged += sliderZoom_ValueChanged;
			#endregion

			// Both house number inputs are set to a null value object, so they start without a
			// number instead of a default one.
			this.iiHausnummerFrom.ValueObject = null;
			this.iiHausnummerTo.ValueObject = null;
			// Start and end receive the same current time, so the date range begins with zero
			// length.
			this.dtiStart.Value = DateTime.Now;
			this.dtiEnd.Value = DateTime.Now;

			// MarkupLinkClick is a static event. This handler therefore receives link clicks from
			// any MessageBoxEx shown while it stays subscribed, not only from boxes opened by this
			// form.
			MessageBoxEx.MarkupLinkClick += MessageBoxEx_MarkupLinkClick;

			// The help image goes on the first visible column, whichever column that is at this
			// point, rather than a fixed column index.
			GridColumn firstColumn = this.sgRegelplan.PrimaryGrid.Columns.FirstVisibleColumn;
			firstColumn.InfoImage = Resources.Help16;
			// The image sits middle-left and, with overlay off, beside the cell text rather than
			// over it.
			firstColumn.InfoImageAlignment = DevComponents.DotNetBar.SuperGrid.Style.Alignment.MiddleLeft;
			firstColumn.InfoImageOverlay = false;

			// Runs last, after the controls, handlers and initial values above are in place.
			SetupRecentFileList();
		}

		/// <summary>
		/// Two separate tooltip components are declared: a plain one and one with a link.
		/// </summary>
		private DevComponents.DotNetBar.SuperTooltip superTooltip;
		private DevComponents.DotNetBar.SuperTooltip superTooltipWithLink;
		/// <summary>
		/// The PLZ dataset and its table adapter are declared as fields here, apart from the other
		/// data sets.
		/// </summary>
		PLZDataSet plzDataSet;
		Baustellensicherung.PLZDataSetTableAdapters.PLZTableAdapter plzTableAdapter;
		DevComponents.Editors.ComboItem ciOrtUndFreiland;
		/// <summary>
		/// Starts as an empty string, not null. It is replaced only when the constructor receives a
		/// non-empty path.
		/// </summary>
		private string strStartUpFile = "";

		#endregion
	}
}
