/*
 * Extends the GMap.NET map control with a mouse-drawn selection rectangle, a Ctrl+left-click
 * distance measurement line, and hover and click detection on offset bar parts of
 * GMapRouteEnhanced routes. The mouse down, move and up handlers share drag flags and the corner
 * points selectionStart and selectionEnd. Each drag step assigns SelectedArea, whose setter
 * invalidates the control so OnPaintOverlays redraws. With AllowPDFSelection on, the rectangle
 * keeps the printable page's aspect ratio and is painted as a page preview whose centimetre sizes
 * come from SetSelectionSizes, so that method has to run after each format or orientation change.
 * That painting also refreshes SelectedPDFArea and raises OnSelectionChanged, which recomputes the
 * scale factor.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.Linq;

using GMap.NET;
using GMap.NET.MapProviders;
using GMap.NET.Projections;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using GMap.NET.WindowsForms.ToolTips;

namespace GMapEnhanced
{
    /// <summary>
    /// The base class draws the overlays first, and this class paints the custom scale and the
    /// selection over them in OnPaintOverlays. Offset bars are laid out through the
    /// UpdateRouteLocalPosition override. The constructor subscribes the control's own MouseMove,
    /// MouseDown, MouseUp and MouseClick events, so the handlers below run whenever the control
    /// raises those events.
    /// </summary>
    public class Map : GMapControl
    {
        #region Definitions

        /// <summary>
        /// Raised by ResetSelection and at the end of each paint of a non-empty selection while
        /// AllowPDFSelection is on, so subscribers run on every such repaint. AllowPDFSelection
        /// attaches Map_OnSelectionChanged to it, which rewrites the scale factor from the current
        /// selection.
        /// </summary>
        public event SelectionChanged OnSelectionChanged;

        /// <summary>
        /// Raised from Map_MouseMove when the cursor moves into the body of a visible,
        /// hit-test-visible part whose IsMouseOver was false. It is only raised while
        /// ShowOffsetBars is on and the map is not being dragged.
        /// </summary>
        [Category("GMap.NET")]
        public event OffsetBarPartEnter OnOffsetBarPartEnter;

        /// <summary>
        /// Raised from Map_MouseMove when the cursor moves into the start or end resize handle area
        /// of a part that supports resize handles. The third argument says which of the two areas
        /// was entered.
        /// </summary>
        [Category("GMap.NET")]
        public event OffsetBarPartResizeAreaEnter OnOffsetBarPartResizeAreaEnter;

        /// <summary>
        /// Counterpart of OnOffsetBarPartEnter. It is raised once when a part that had IsMouseOver
        /// set no longer holds the cursor outside its handle areas.
        /// </summary>
        [Category("GMap.NET")]
        public event OffsetBarPartLeave OnOffsetBarPartLeave;

        /// <summary>
        /// Counterpart of the resize area enter event. It is raised once when the cursor leaves a
        /// handle area that had been marked as hovered.
        /// </summary>
        [Category("GMap.NET")]
        public event OffsetBarPartResizeAreaLeave OnOffsetBarPartResizeAreaLeave;

        /// <summary>
        /// Raised from Map_MouseClick for every visible, hit-test-visible part whose path contains
        /// the click point, so overlapping parts each get a call for the same click. It is not
        /// raised while the map is being dragged.
        /// </summary>
        [Category("GMap.NET")]
        public event OffsetBarPartClick OnOffsetBarPartMouseClick;

        /// <summary>
        /// Records which corner or edge band of the selection the cursor rests in; None means no
        /// band. Only the button-less hover branch of Map_MouseMove sets it, and only with
        /// AllowPDFSelection on. Map_MouseDown reads it to start a resize, and the resize branches
        /// of Map_MouseMove read it to decide which side follows the mouse.
        /// </summary>
        SelectionSizeMode selectionSizeMode = SelectionSizeMode.None;

        /// <summary>
        /// Page margins in centimetres. The large margin lies on the binding edge of A4 and A3
        /// pages and the small margin on the other edges. SetSelectionSizes subtracts the margins
        /// to get the printable size, and OnPaintOverlays insets the inner rectangle by them.
        /// </summary>
        public float fLargePageMargin = 2.5f;
        public float fSmallPageMargin = 1.5f;
        /// <summary>
        /// Brush and colour are kept as a pair. The colour properties below replace the brush
        /// whenever the colour changes, and painting uses the brush.
        /// </summary>
        Brush brushSelectedPDFOuterAreaFill = new SolidBrush(Color.FromArgb(20, Color.RoyalBlue));
        Color colSelectedPDFOuterAreaFillColor = Color.FromArgb(20, Color.RoyalBlue);
        Brush brushUnselectedAreaFill = new SolidBrush(Color.FromArgb(100, Color.DarkGray));
        Color unselectedAreaFillColor = Color.FromArgb(100, Color.DarkGray);
        /// <summary>
        /// Block sizes in centimetres for the Plankopf and legend previews. Painting multiplies
        /// them by the pixels per centimetre of the selection, so the blocks grow and shrink with
        /// zoom and selection size.
        /// </summary>
        float fPlanKopfWidth = 10.5f;
        float fPlanKopfHeight = 4.9f;
        float fLegendWidth = 5f;
        float fLegendHeight = 5f;
        /// <summary>
        /// Denominator N of the map scale 1:N. Map_OnSelectionChanged overwrites it with the value
        /// measured by GetCurrentScaleOfMap. Setting ScaleFactor resizes the selection to match a
        /// new value.
        /// </summary>
        int intScaleFactor = 1000;

        /// <summary>
        /// Fonts, colours and pixel sizes for the custom scale box. With a 300 px box and 10 px
        /// left padding, DrawScale has 300 - 2 * 10 = 280 px for bar segments, and the bar row
        /// starts three bar heights (30 px) below the title.
        /// </summary>
        Font fontCustomScale = new Font("Arial", 6f);
        Font fontCustomScaleBold = new("Arial", 10f, FontStyle.Bold);
        Brush brushCustomScaleBackColor = new SolidBrush(Color.FromArgb(200, 185, 215, 255));
        Color colorCustomScaleText = Color.FromArgb(20, 65, 140);
        private int intScaleRectWidth = 300;
        private int intScaleRectHeight = 50;
        private int intScaleBarHeight = 10;
        private int intScaleLeftPadding = 10;

        Font fontTooltip = new Font("Arial", 8f);
        /// <summary>
        /// Backing field of MinZoomLevelForOffsetBars; this class only stores and returns it.
        /// </summary>
        int _minZoomOffset = 10;
        Font _ScaleFont = new(FontFamily.GenericSansSerif, 5f, FontStyle.Italic);

        /// <summary>
        /// Backing field of AllowPDFSelection. It gates the page-preview painting and the PDF
        /// branches of the mouse handlers, which handle every event the LeftMouseSelection branches
        /// do not take.
        /// </summary>
        bool bAllowPDFSel;
        /// <summary>
        /// Full paper width and height in centimetres after orientation, margins included. Only
        /// SetSelectionSizes writes them. Painting divides the selection's pixel width by
        /// fWidthInCmTotal to get pixels per centimetre, so both stay zero until a format, custom
        /// size or orientation has been set.
        /// </summary>
        float fWidthInCmTotal;
        float fHeightInCmTotal;
        Font pageSetupFont;
        Font plankopfPDFFont;
        Pen penOuterPDFSelection;
        /// <summary>
        /// Page format, custom paper size and orientation read by SetSelectionSizes. Changing any
        /// of them through its property recomputes the printable size.
        /// </summary>
        SelectionPageFormat selFormat;
        SizeF selCustomFormatSize;
        /// <summary>
        /// Cached resolution of the selection; zero means it has not been computed yet. The
        /// SelectionResolutionInDPI getter fills it lazily, and every page-preview paint overwrites
        /// it with the current value.
        /// </summary>
        int _selectionResolutionInDPI;
        SelectionPageOrientation selOrient;

        /// <summary>
        /// True from one Ctrl+left-button release until the next. While it is set, Map_MouseMove
        /// drags the end of the measure line and updates the distance text.
        /// </summary>
        public bool IsMeasuring;
        /// <summary>
        /// The measure line and its two end markers all live in topOverlay. The line keeps exactly
        /// two points, the start at index 0 and the end at index 1, and the handlers overwrite them
        /// by index.
        /// </summary>
        GMapRoute measureLine;
        GMapMarkerCircle markerStartMeasure;
        GMapMarkerCircle markerEndMeasure;
        /// <summary>
        /// Created and added in the constructor, before any overlay a caller can add. It holds only
        /// the measuring line and its markers.
        /// </summary>
        GMapOverlay topOverlay;

        bool _showOffset;
        bool _allowMeasuring;
        bool _showCustomScale;
        /// <summary>
        /// When true, a left-button drag draws a free, unconstrained selection rectangle.
        /// Left-button events then take the LeftMouseSelection branches of the down, move and up
        /// handlers instead of the PDF branches.
        /// </summary>
        bool _leftMouseSelection;

        #endregion Definitions ####################

        #region Map setup methods
        /// <summary>
        /// Mouse position in render coordinates, shared by the hover and click hit tests. The
        /// handlers copy the event point and subtract GetRenderOffset, so it matches part paths
        /// whose points UpdateRouteLocalPosition stores with the same offset removed.
        /// </summary>
        GPoint mousePosition = GPoint.Empty;
        /// <summary>
        /// Wires up the mouse handlers, builds the hidden measuring line and markers, creates the
        /// dashed pen and the scale pen, and sets the preview defaults. Format, orientation and
        /// page sizes are not set here, so the page size fields stay zero until a caller sets
        /// SelectionFormat, SelectionCustomFormatSize or SelectionOrientation.
        /// </summary>
        public Map()
        {
            MouseMove += new MouseEventHandler(Map_MouseMove);
            MouseDown += new MouseEventHandler(Map_MouseDown);
            MouseUp += new MouseEventHandler(Map_MouseUp);
            MouseClick += new MouseEventHandler(Map_MouseClick);
            // The overlay is added now so the measuring line and markers exist before any mouse
            // event can touch them.
            topOverlay = new GMapOverlay("topOverlay");
            Overlays.Add(topOverlay);

            measureLine = new GMapRoute(new List<PointLatLng>(), "measurepolyline");
            measureLine.Stroke.Color = Color.Red;
            measureLine.Stroke.Width = 2;
            // Two placeholder points make Points[0] and Points[1] exist. The handlers assign them
            // by index and never add or remove points.
            measureLine.Points.Add(new PointLatLng());
            measureLine.Points.Add(new PointLatLng());
            topOverlay.Routes.Add(measureLine);

            // The fill colour is changed by casting FillBrush to SolidBrush, which throws
            // InvalidCastException if the marker supplies another brush type. The tooltip below
            // uses the same kind of cast on Fill.
            markerStartMeasure = new GMapMarkerCircle(new PointLatLng(), 6, "");
            ((SolidBrush)markerStartMeasure.FillBrush).Color = Color.Red;
            // Only the start marker carries a tooltip. Map_MouseMove writes the running distance
            // into its text, and MarkerTooltipMode.Always keeps it shown without hovering.
            GMapToolTip t = new GMapToolTip(markerStartMeasure);
            ((SolidBrush)t.Fill).Color = Color.FromArgb(240, Color.White);
            t.Font = fontTooltip;
            t.Stroke.Color = Color.Black;
            t.Stroke.Width = 1;
            t.Format.Alignment = StringAlignment.Near;
            markerStartMeasure.ToolTip = t;
            markerStartMeasure.ToolTipMode = MarkerTooltipMode.Always;
            // Both markers start hidden and are left out of hit testing, so the base control's
            // marker hit test ignores them.
            markerStartMeasure.IsVisible = false;
            markerStartMeasure.IsHitTestVisible = false;
            topOverlay.Markers.Add(markerStartMeasure);

            markerEndMeasure = new GMapMarkerCircle(new PointLatLng(), 6, "");
            ((SolidBrush)markerEndMeasure.FillBrush).Color = Color.Red;
            markerEndMeasure.IsVisible = false;
            markerEndMeasure.IsHitTestVisible = false;
            topOverlay.Markers.Add(markerEndMeasure);

            IsMouseOverOffsetBarPart = false;

            pageSetupFont = new Font("Arial", 10f);
            // The dashed outline pen copies the colour SelectionPen has at construction; changing
            // SelectionPen later does not change it. The dash pattern draws 3 units and leaves 5
            // blank, counted in multiples of the pen width.
            penOuterPDFSelection = new Pen(SelectionPen.Color, 1);
            penOuterPDFSelection.DashStyle = DashStyle.Dash;
            penOuterPDFSelection.DashPattern = new float[] { 3.0F, 5.0F };

            penScaleOuterRect = new Pen(colorCustomScaleText, 1);

            // Default placement of the custom scale. DrawSpecificScale treats any value other than
            // BottomRight as bottom left.
            CustomScalePosition = MapScalePosition.BottomRight;

            DrawPDFPlankopf = true;
            DrawPDFLegend = true;
        }
        #endregion Map setup methods ####################

        /// <summary>
        /// Printable page size in inches and centimetres with the margins removed, written by
        /// SetSelectionSizes. GetRestrainedPoint takes its aspect ratio from the centimetre size,
        /// and the DPI and scale calculations divide by its width.
        /// </summary>
        public SizeF PDFSelectionSizeInInch { get; set; }
        public SizeF PDFSelectionSizeInCm { get; set; }
        /// <summary>
        /// Pixel size of the outer selection rectangle. Each page-preview paint and the
        /// SelectionResolutionInDPI getter write it.
        /// </summary>
        public Size SelectionSizeInPixel { get; set; }

        /// <summary>
        /// True while LeftMouseSelection is on, from a left-button press outside the selection
        /// until the next left-button release. While it is set, mouse moves stretch a new rectangle
        /// from selectionStart, and the SelectedArea setter leaves the corner points alone.
        /// </summary>
        private bool isSelectingArea = false;

        #region BooleanProperties
        /// <summary>
        /// Draw the size in cm (preview horizontal/vertical) of selection on/off
        /// </summary>
        public bool DrawPDFSizeInCM { get; set; }

        /// <summary>
        /// Draw the page number and/or format (preview standard|custom size) on/off
        /// </summary>
        public bool DrawPDFPageNumberAndFormat { get; set; }

        /// <summary>
        /// Draw the workspace and legend area (preview standard|custom size) on/off
        /// </summary>
        public bool DrawInnerPDFSelection { get; set; }

        /// <summary>
        /// Allow PDF area selection via mouse move on/off
        /// </summary>
        public bool AllowPDFSelection
        {
            get { return bAllowPDFSel; }
            // Attaching the handler on true and detaching it on false makes the scale factor track
            // the selection only while PDF selection is allowed. Detaching with a new delegate
            // works because delegates compare equal by target and method. Setting true twice adds
            // the handler twice.
            set
            {
                bAllowPDFSel = value;
                if (bAllowPDFSel)
                    OnSelectionChanged += new GMapEnhanced.SelectionChanged(Map_OnSelectionChanged);
                else
                    OnSelectionChanged -= new GMapEnhanced.SelectionChanged(Map_OnSelectionChanged);
            }
        }
        /// <summary>
        /// Background color of the selected PDF area
        /// </summary>
        public Color SelectedPDFOuterAreaFillColor
        {
            get { return colSelectedPDFOuterAreaFillColor; }
            // The brush is rebuilt only when the colour actually changes, and the old brush is
            // disposed before it is replaced.
            set
            {
                if (colSelectedPDFOuterAreaFillColor != value)
                {
                    colSelectedPDFOuterAreaFillColor = value;
                    brushSelectedPDFOuterAreaFill.Dispose();
                    brushSelectedPDFOuterAreaFill = null;
                    brushSelectedPDFOuterAreaFill = new SolidBrush(colSelectedPDFOuterAreaFillColor);
                }
            }
        }
        /// <summary>
        /// Fill not selected area or not on/off
        /// </summary>
        public bool FillUnselectedArea { get; set; }

        /// <summary>
        /// Fill Color for the unselcted area outside rectangle
        /// </summary>
        [Category("GMap.NET"), Description("Background color of the area that is not selected")]
        public Color UnselectedAreaFillColor
        {
            get { return unselectedAreaFillColor; }
            // Same pattern as the selected fill colour, with a null check before the old brush is
            // disposed.
            set
            {
                if (unselectedAreaFillColor != value)
                {
                    unselectedAreaFillColor = value;
                    if (brushUnselectedAreaFill != null)
                    {
                        brushUnselectedAreaFill.Dispose();
                        brushUnselectedAreaFill = null;
                    }
                    brushUnselectedAreaFill = new SolidBrush(unselectedAreaFillColor);
                }
            }
        }
        /// <summary>
        /// Draw file preview for planholder on/off
        /// </summary>
        public bool DrawPDFPlankopf { get; set; }

        /// <summary>
        /// Draw the three holes in layout of PDF file on/off
        /// </summary>
        public bool DrawPDFHoles { get; set; }

        /// <summary>
        /// Planholder width in cm
        /// </summary>
        public float PlanKopfWidthCm { get { return fPlanKopfWidth; } set { fPlanKopfWidth = value; } }

        /// <summary>
        /// Planholder height in cm
        /// </summary>
        public float PlaKopfHeightCm { get { return fPlanKopfHeight; } set { fPlanKopfHeight = value; } }

        /// <summary>
        /// Draw file preview for legend on/off
        /// </summary>
        public bool DrawPDFLegend { get; set; }

        /// <summary>
        /// Legend width in cm
        /// </summary>
        public float LegendWidthCm { get { return fLegendWidth; } set { fLegendWidth = value; } }

        /// <summary>
        /// Legend height in cm
        /// </summary>
        public float LegendHeightCm { get { return fLegendHeight; } set { fLegendHeight = value; } }

        /// <summary>
        /// Select A0-A4 or user defined page format
        /// <para>Also provide the selection preview page size</para>
        /// </summary>
        public SelectionPageFormat SelectionFormat
        {
            get { return selFormat; }
            // The page sizes are recomputed before invalidating, so the repaint already uses the
            // new format. Invalidate(false) repaints the control without its child controls.
            set { selFormat = value; SetSelectionSizes(); Invalidate(false); }
        }

        /// <summary>
        /// Set the user defined paper size
        /// </summary>
        public SizeF SelectionCustomFormatSize
        {
            get { return selCustomFormatSize; }
            // The custom size only takes effect while SelectionFormat is CustomSize.
            // SetSelectionSizes uses its Width as the page width in landscape and as the page
            // height in portrait.
            set { selCustomFormatSize = value; SetSelectionSizes(); Invalidate(false); }
        }

        /// <summary>
        /// Determines if the map will be zoomed to the selected rectangular area.
        /// </summary>
        public bool ZoomToSelectedArea
        {
            get; set;
        }

        [Browsable(false)]
        /// <summary>
        /// Get selected rectangular area of the map with lat/lng coordinates (top left (Lat|Lng) and bottom right (Lat|Lng))
        /// </summary>
        public RectLatLng SelectedArea
        {
            get
            {
                return selectedArea;
            }
            set
            {
                selectedArea = value;
                // Outside a new-selection drag, setting the area also resets the drag corners, so
                // later move and resize steps start from it.
                if (!isSelectingArea && !bSelectionMode)
                {
                    selectionStart = selectedArea.LocationTopLeft;
                    selectionEnd = selectedArea.LocationRightBottom;
                }
                // The repaint this causes draws the new rectangle. In page-preview mode it also
                // refreshes SelectedPDFArea and raises OnSelectionChanged.
                Invalidate();
            }
        }
        /// <summary>
        /// Page-preview painting first sets this to SelectedArea. When DrawInnerPDFSelection is on,
        /// it then replaces it with the inner rectangle inside the margins. GetCurrentScaleOfMap
        /// measures the scale along its top edge.
        /// </summary>
        [Browsable(false)]

        /// <summary>
        /// Get or set the selected rectangular area of the PDF with lat/lng coordinates (top left (Lat|Lng) and bottom right (Lat|Lng))
        /// </summary>
        public RectLatLng SelectedPDFArea { get; set; }

        /// <summary>
        /// Get the selection resolution in DPI of current settings
        /// </summary>
        public int SelectionResolutionInDPI
        {
            get
            {
                // A cached non-zero value is returned as is. The value is only computed here when
                // nothing is cached and a selection exists; otherwise the getter returns zero.
                if (_selectionResolutionInDPI == 0)
                {
                    if (!SelectedArea.IsEmpty)
                    {
                        GMap.NET.GPoint fromPointInPixel = FromLatLngToLocal(SelectedArea.LocationTopLeft);
                        GMap.NET.GPoint toPointInPixel = FromLatLngToLocal(SelectedArea.LocationRightBottom);

                        SelectedPDFArea = SelectedArea;
                        Rectangle selectionRect = new(new Point((int)fromPointInPixel.X, (int)fromPointInPixel.Y), new Size((int)toPointInPixel.X - (int)fromPointInPixel.X, (int)toPointInPixel.Y - (int)fromPointInPixel.Y));
                        int selectionHeightInPX = selectionRect.Height;
                        int selectionWidthInPX = selectionRect.Width;
                        SelectionSizeInPixel = new Size(selectionWidthInPX, selectionHeightInPX);
                        // Divides the pixels across the selection by the printable width in
                        // inches. Example: an A4 landscape selection 891 px wide has a printable
                        // width of 26.7 cm = 10.52 in, giving 891 / 10.52 = 84.7, truncated to 84
                        // DPI. The getter also sets SelectedPDFArea and SelectionSizeInPixel as
                        // side effects.
                        _selectionResolutionInDPI = (int)(selectionWidthInPX / PDFSelectionSizeInInch.Width);
                    }
                }
                return _selectionResolutionInDPI;
            }

        }

        /// <summary>
        /// Set orientation of map page (Portrait|Landscape)
        /// </summary>
        public SelectionPageOrientation SelectionOrientation
        {
            get { return selOrient; }
            set
            {
                selOrient = value;
                if (SelectedArea != RectLatLng.Empty)
                {
                    // Swaps the selection's pixel width and height while keeping its top-left
                    // corner fixed. Example: a 300 x 200 px selection with its top-left at (100,
                    // 50) gets its new bottom-right at (100 + 200, 50 + 300) = (300, 350) and
                    // becomes 200 x 300 px.
                    Point oldStartPoint = new((int)FromLatLngToLocal(SelectedArea.LocationTopLeft).X, (int)FromLatLngToLocal(SelectedArea.LocationTopLeft).Y);
                    Point oldEndPoint = new((int)FromLatLngToLocal(SelectedArea.LocationRightBottom).X, (int)FromLatLngToLocal(SelectedArea.LocationRightBottom).Y);
                    int width = oldEndPoint.X - oldStartPoint.X;
                    int height = oldEndPoint.Y - oldStartPoint.Y;
                    selectionStart = SelectedArea.LocationTopLeft;
                    selectionEnd = FromLocalToLatLng(oldStartPoint.X + height, oldStartPoint.Y + width);

                    // The rectangle is built from the top latitude, the left longitude, the width in
                    // longitude and the height in latitude.
                    double minLng = Math.Min(selectionStart.Lng, selectionEnd.Lng);
                    double maxLat = Math.Max(selectionStart.Lat, selectionEnd.Lat);

                    double maxLng = Math.Max(selectionStart.Lng, selectionEnd.Lng);
                    double minLat = Math.Min(selectionStart.Lat, selectionEnd.Lat);

                    // Assigning SelectedArea triggers a repaint, and outside a drag it also resets
                    // selectionStart and selectionEnd from the new rectangle. When no selection
                    // exists, only the stored orientation and the page sizes change.
                    SelectedArea = new RectLatLng(maxLat, minLng, maxLng - minLng, maxLat - minLat);
                }
                // SetSelectionSizes runs in both cases, so the printable size, and with it the
                // ratio used by later resize steps, follows the new orientation.
                SetSelectionSizes();
            }
        }
        #endregion BooleanProperties ####################

        #region CustomProperties
        /// <summary>
        /// Set the scale factor (10:1000)
        /// </summary>
        public int ScaleFactor
        {
            get {
                return intScaleFactor;
            }
            set
            {
                intScaleFactor = value;
                if (!SelectedArea.IsEmpty)
                {
                    // Ratio of the measured scale to the requested one. Both spans of the
                    // selection are divided by it and the top-left corner is kept. Example: a
                    // measured 1:2000 with ScaleFactor set to 1000 gives 2, so the area shrinks to
                    // half its width and half its height and the same page covers less ground.
                    double newScale = (double)GetCurrentScaleOfMap() / intScaleFactor;
                    RectLatLng newSelectedArea = new(SelectedArea.LocationTopLeft.Lat, SelectedArea.LocationTopLeft.Lng, SelectedArea.WidthLng / newScale, SelectedArea.HeightLat / newScale);
                    // The repaint caused by this assignment raises OnSelectionChanged. With
                    // AllowPDFSelection on, that overwrites intScaleFactor with the scale measured
                    // from the resized area, rounded as in GetCurrentScaleOfMap.
                    SelectedArea = newSelectedArea;
                }
            }
        }

        /// <summary>
        /// Bold font of the custom scale
        /// </summary>
        public Font CustomScaleFontBold
        {
            get { return fontCustomScaleBold; }
            set { fontCustomScaleBold = value; }
        }

        /// <summary>
        /// Is the measure line currently visible
        /// </summary>
        public bool MeasureLineVisible
        {
            // Stays true after a measurement ends, until a plain left click or setting
            // AllowMeasuring to false hides the line.
            get { return measureLine.IsVisible; }
        }

        [Category("GMap.NET"), Description("The minimum Zoomlevel to display the Offset Bars.")]
        public int MinZoomLevelForOffsetBars
        {
            get { return _minZoomOffset; }
            set { _minZoomOffset = value; }
        }

        /// <summary>
        /// The hover scan in Map_MouseMove sets this and finally leaves it equal to whether the
        /// cursor is inside the body of some part, so hovering only a resize handle leaves it
        /// false. Map_MouseUp does not start a measurement while it is true.
        /// </summary>
        [Browsable(false)]
        public bool IsMouseOverOffsetBarPart { get; set; }

        [Category("GMap.NET"), Description("Allow the displaying of colored offset bars on routes of this control.")]
        public bool ShowOffsetBars
        {
            get { return _showOffset; }
            set
            {
                // The flag also switches the offset bar layout in UpdateRouteLocalPosition and the
                // hover scan in Map_MouseMove. Invalidating makes the bars redraw or disappear at
                // once.
                _showOffset = value;
                Invalidate();
            }
        }

        [Category("GMap.NET"), Description("Allow the user to measure distances by right-clicking on the map and dragging.")]
        public bool AllowMeasuring
        {
            get { return _allowMeasuring; }
            set
            {
                _allowMeasuring = value;
                // Turning measuring off hides the line and both markers and ends any measurement
                // in progress. Turning it on shows nothing until the next Ctrl+left click.
                if (!_allowMeasuring)
                {
                    measureLine.IsVisible = false;
                    markerStartMeasure.IsVisible = false;
                    markerEndMeasure.IsVisible = false;
                    IsMeasuring = false;
                }
            }
        }

        [Category("GMap.NET"), Description("The Font for the Scale.")]
        public Font ScaleFont
        {
            get { return _ScaleFont; }
            set { _ScaleFont = value; }
        }

        [Category("GMap.NET"), Description("Show a custom scale.")]
        public bool ShowCustomScale
        {
            get { return _showCustomScale; }
            set
            {
                _showCustomScale = value;
                // Turning the custom scale on switches the base control's own scale info off.
                // Turning it off leaves that setting as it is.
                if (_showCustomScale)
                {
                    MapScaleInfoEnabled = false;
                }
                Invalidate();
            }
        }

        /// <summary>
        /// Bottom corner used by DrawSpecificScale: BottomRight puts the box on the right, and any
        /// other value puts it on the left.
        /// </summary>
        public MapScalePosition CustomScalePosition { get; set; }

        [Category("GMap.NET"), Description("Allow the selection of an area with the left mouse button only")]
        public bool LeftMouseSelection
        {
            get { return _leftMouseSelection; }
            // The mouse handlers read this property on every event, so changing it during a drag
            // switches which branch handles the next event.
            set { _leftMouseSelection = value; }
        }

        #endregion CustomProperties ####################

        #region methods
        /// <summary>
        /// Attached only while AllowPDFSelection is true. It runs at the end of each page-preview
        /// paint and from ResetSelection. After a reset the selection is empty, so
        /// GetCurrentScaleOfMap returns -1 and ScaleFactor reads -1 until a selection is painted
        /// again.
        /// </summary>
        private void Map_OnSelectionChanged()
        {
            intScaleFactor = GetCurrentScaleOfMap();
        }

        /// <summary>
        /// Returns -1 when SelectedArea is empty. Otherwise it measures SelectedPDFArea, which
        /// painting may have narrowed to the inner workspace.
        /// </summary>
        private int GetCurrentScaleOfMap()
        {
            if (SelectedArea.IsEmpty)
            {
                return (-1);
            }

            PointLatLng topLeft = SelectedPDFArea.LocationTopLeft;
            PointLatLng topRight = new PointLatLng(SelectedPDFArea.LocationTopLeft.Lat, SelectedPDFArea.LocationTopLeft.Lng + SelectedPDFArea.WidthLng);
            // GetDistance gives kilometres along the top edge. Multiplying by 100000 turns them
            // into centimetres, and dividing by the printable width in centimetres gives N of 1:N.
            // Example: 0.5 km over an A4 landscape area 26.7 cm wide gives 50000 / 26.7 = 1872
            // after truncation.
            int scale = (int)(Math.Round(GMapProviders.EmptyProvider.Projection.GetDistance(topLeft, topRight) * 100000d) / PDFSelectionSizeInCm.Width);

            // Below 1000 the scale is rounded to tens, otherwise to hundreds; Math.Round rounds
            // halves to even. Example: 1872 becomes 1900, and 847 becomes 850.
            if (scale < 1000)
            {
                scale = (int)Math.Round(scale / 10d) * 10;
            }
            else
            {
                scale = (int)Math.Round(scale / 100d) * 100;
            }
            return scale;
        }

        // Restraint point so the ration between width and height is respected and the point is changed on both width and height if necessary
        PointLatLng GetRestrainedPoint(PointLatLng startPoint, PointLatLng currentPoint, bool restrainHeight)
        {
            // Works in control pixels: the point is converted, adjusted so the rectangle from
            // startPoint keeps the printable width-to-height ratio, and converted back. With
            // restrainHeight false the mouse x is kept and the height follows from the horizontal
            // distance. With restrainHeight true the mouse y is kept and the width follows from
            // the vertical distance.
            GPoint fromPointInPixel = FromLatLngToLocal(startPoint);
            GPoint toPointInPixel = FromLatLngToLocal(currentPoint);

            double ratio;

            ratio = PDFSelectionSizeInCm.Width / PDFSelectionSizeInCm.Height;

            // Example for A4 landscape, ratio 26.7 / 17 = 1.57: with the start at (100, 100) and
            // the mouse at (400, 250), the height is 300 / 1.57 = 191 px. The mouse is below the
            // start, so the sign flips and the point returned is (400, 291). A mouse above the
            // start gives (400, -91), so the rectangle grows upwards.
            if (!restrainHeight)
            {
                int newHeight = (int)(Math.Abs((int)toPointInPixel.X - (int)fromPointInPixel.X) / ratio);
                if (toPointInPixel.Y > fromPointInPixel.Y)
                    newHeight *= -1;

                return FromLocalToLatLng((int)toPointInPixel.X, (int)fromPointInPixel.Y - newHeight);
            }
            else
            {
                // The width is always added to the right of the start, whichever side the mouse is
                // on. Example: a vertical distance of 150 px at ratio 1.57 gives 235 px, so the
                // point is (start x + 235, mouse y).
                int newWidth = (int)(Math.Abs((int)toPointInPixel.Y - (int)fromPointInPixel.Y) * ratio);

                return FromLocalToLatLng((int)fromPointInPixel.X + newWidth, (int)toPointInPixel.Y);

            }
        }

        /// <summary>
        /// Clears both areas and both corners and sets bSelectionMode. In PDF mode, bSelectionMode
        /// makes the next left drag stretch a new ratio-locked rectangle from selectionStart. The
        /// corners are cleared explicitly because the SelectedArea setter only resets them outside
        /// selection mode.
        /// </summary>
        public void ResetSelection(bool selectionmode)
        {
            bSizeSelection = false;
            bSelectionMode = selectionmode;
            SelectedArea = RectLatLng.Empty;
            SelectedPDFArea = RectLatLng.Empty;

            selectionEnd = PointLatLng.Empty;
            selectionStart = PointLatLng.Empty;

            // Raising the event here lets subscribers see the cleared state too, not only repaints
            // of a selection.
            if (OnSelectionChanged != null)
                OnSelectionChanged();
        }


        /// <summary>
        /// Turns the page format and orientation into the full paper size in fWidthInCmTotal and
        /// fHeightInCmTotal and into the printable size in PDFSelectionSizeInCm and
        /// PDFSelectionSizeInInch. The table below gives each format with its long side as width;
        /// portrait swaps the sides.
        /// </summary>
        void SetSelectionSizes()
        {
            float height = 0;
            float width = 0;
            // A format value without a case here leaves width and height at zero, and so every
            // page size derived from them is zero too.
            switch (SelectionFormat)
            {
                case SelectionPageFormat.A4:
                    width = 29.7f;
                    height = 21f;
                    break;
                case SelectionPageFormat.A3:
                    width = 42f;
                    height = 29.7f;
                    break;
                case SelectionPageFormat.A2:
                    width = 59.4f;
                    height = 42f;
                    break;
                case SelectionPageFormat.A1:
                    width = 84.1f;
                    height = 59.4f;
                    break;
                case SelectionPageFormat.A0:
                    width = 118.9f;
                    height = 84.1f;
                    break;
                case SelectionPageFormat.CustomSize:
                    width = selCustomFormatSize.Width;
                    height = selCustomFormatSize.Height;
                    break;
            }

            // Example: A4 landscape gives a 29.7 x 21 cm page, and A4 portrait gives a 21 x 29.7
            // cm page.
            if (SelectionOrientation == SelectionPageOrientation.Landscape)
            {
                fHeightInCmTotal = height;
                fWidthInCmTotal = width;
            }
            else
            {
                fHeightInCmTotal = width;
                fWidthInCmTotal = height;
            }

            float fakHeight, fakWidth;

            // The large margin comes off the short side for A4 landscape and off the long side for
            // A3 landscape, matching the edge where painting puts it. Other A formats lose two
            // small margins on each side, and custom sizes lose nothing. Example: A4 landscape
            // prints 29.7 - 3 = 26.7 by 21 - 4 = 17 cm, and A3 landscape prints 42 - 4 = 38 by
            // 29.7 - 3 = 26.7 cm.
            if (SelectionOrientation == SelectionPageOrientation.Landscape)
            {
                if (SelectionFormat == SelectionPageFormat.A4)
                {
                    fakHeight = height - (fSmallPageMargin + fLargePageMargin);
                    fakWidth = width - 2 * fSmallPageMargin;
                }
                else if (SelectionFormat == SelectionPageFormat.A3)
                {
                    fakHeight = height - 2 * fSmallPageMargin;
                    fakWidth = width - (fSmallPageMargin + fLargePageMargin);
                }
                else if (SelectionFormat == SelectionPageFormat.CustomSize)
                {
                    fakHeight = height;
                    fakWidth = width;
                }
                else
                {
                    fakHeight = height - 2 * fSmallPageMargin;
                    fakWidth = width - 2 * fSmallPageMargin;
                }
            }
            else
            {
                // Portrait uses the same margin rule with the sides swapped. Example: A4 portrait
                // prints 21 - 4 = 17 by 29.7 - 3 = 26.7 cm, with the large margin on the left
                // edge.
                if (SelectionFormat == SelectionPageFormat.A4)
                {
                    fakWidth = height - (fSmallPageMargin + fLargePageMargin);
                    fakHeight = width - 2 * fSmallPageMargin;
                }
                else if (SelectionFormat == SelectionPageFormat.A3)
                {
                    fakWidth = height - 2 * fSmallPageMargin;
                    fakHeight = width - (fSmallPageMargin + fLargePageMargin);
                }
                else if (SelectionFormat == SelectionPageFormat.CustomSize)
                {
                    fakWidth = height;
                    fakHeight = width;
                }
                else
                {
                    fakWidth = height - 2 * fSmallPageMargin;
                    fakHeight = width - 2 * fSmallPageMargin;
                }
            }

            PDFSelectionSizeInCm = new SizeF(fakWidth, fakHeight);
            // Divides by 2.539 cm per inch to convert the printable size to inches. Example: 26.7
            // cm gives 10.52 in.
            PDFSelectionSizeInInch = new SizeF(fakWidth / 2.539f, fakHeight / 2.539f);
        }

        /// <summary>
        /// The base class lays out the route's own points first. For offset-bar routes while
        /// ShowOffsetBars is on, each part's start, end and middle GPS points are then converted to
        /// local pixels with the render offset removed, the same space as the hit-test mouse
        /// position. UpdateOffsetBars runs after every part has been placed.
        /// </summary>
        public override void UpdateRouteLocalPosition(GMapRoute route)
        {
            base.UpdateRouteLocalPosition(route);

            if (ShowOffsetBars && route is GMapRouteEnhanced)
            {
                foreach (GMapOffsetBar routeOffset in ((GMapRouteEnhanced)route).OffsetBars)
                {
                    foreach (GMapOffsetBarPart part in routeOffset.Parts)
                    {
                        GPoint offset = GetRenderOffset();
                        GPoint tp = FromLatLngToLocal(part.StartGPSPoint);
                        tp.OffsetNegative(offset);
                        part.LocalStartPoint = tp;

                        tp = FromLatLngToLocal(part.EndGPSPoint);
                        tp.OffsetNegative(offset);
                        part.LocalEndPoint = tp;

                        tp = FromLatLngToLocal(part.MiddleGPSPoint);
                        tp.OffsetNegative(offset);
                        part.LocalMiddlePoint = tp;
                    }
                }
                ((GMapRouteEnhanced)route).UpdateOffsetBars();
            }
        }

        /// <summary>
        /// Lays out a route for an explicit zoom and pixel offset instead of the control's current
        /// view. Each point goes through the provider's projection at that zoom to absolute pixels
        /// and then has the offset added. Offset-bar parts are placed the same way as in the
        /// override.
        /// </summary>
        public void UpdateRouteLocalPosition(GMapRoute route, GPoint offset, int zoom)
        {
            route.LocalPoints.Clear();

            foreach (PointLatLng c in route.Points)
            {
                var lp = MapProvider.Projection.FromLatLngToPixel(c, zoom);

                lp.Offset(offset);

                route.LocalPoints.Add(lp);
            }


            // UpdateGraphicsPath builds the drawable path from LocalPoints, so it has to follow
            // the loop that refills them.
            route.UpdateGraphicsPath();


            if (ShowOffsetBars && route is GMapRouteEnhanced)
            {

                foreach (GMapOffsetBar routeOffset in ((GMapRouteEnhanced)route).OffsetBars)
                {
                    foreach (GMapOffsetBarPart part in routeOffset.Parts)
                    {

                        GPoint tp = MapProvider.Projection.FromLatLngToPixel(part.StartGPSPoint, zoom);
                        tp.Offset(offset);
                        part.LocalStartPoint = tp;

                        // set middle marker position
                        tp = MapProvider.Projection.FromLatLngToPixel(part.MiddleGPSPoint, zoom);
                        tp.Offset(offset);
                        part.LocalMiddlePoint = tp;

                        tp = MapProvider.Projection.FromLatLngToPixel(part.EndGPSPoint, zoom);
                        tp.Offset(offset);
                        part.LocalEndPoint = tp;
                    }
                }
                ((GMapRouteEnhanced)route).UpdateOffsetBars();
            }
        }

        /// <summary>
        /// Polygon version of the explicit-zoom layout. Unlike UpdatePolygonLocalPosition, it
        /// always uses the provider's projection and does not look at TypeOfProjection.
        /// </summary>
        public void UpdateRouteLocalPosition(GMapPolygon poly, GPoint offset, int zoom)
        {
            poly.LocalPoints.Clear();

            foreach (PointLatLng c in poly.Points)
            {
                var lp = MapProvider.Projection.FromLatLngToPixel(c, zoom);
                lp.Offset(offset);
                poly.LocalPoints.Add(lp);
            }


            poly.UpdateGraphicsPath();
        }

        /// <summary>
        /// Picks the conversion from the polygon's TypeOfProjection. Mercator points go through the
        /// current provider's projection; any other type goes through FromWebMercatorToPixel on the
        /// empty provider's projection cast to MercatorProjection. The offset is added to each
        /// point, and the path is rebuilt once at the end.
        /// </summary>
        public void UpdatePolygonLocalPosition(GMapPolygon poly, GPoint offset, int zoom)
        {
            poly.LocalPoints.Clear();
            if (poly.TypeOfProjection == ProjectionType.Mercator)
            {
                foreach (PointLatLng c in poly.Points)
                {
                    var lp = MapProvider.Projection.FromLatLngToPixel(c, zoom);
                    lp.Offset(offset);
                    poly.LocalPoints.Add(lp);
                }
            }
            else
            {
                foreach (PointLatLng c in poly.Points)
                {
                    GPoint lp = ((MercatorProjection)GMapProviders.EmptyProvider.Projection).FromWebMercatorToPixel(c, zoom);
                    lp.Offset(offset);
                    poly.LocalPoints.Add(lp);
                }
            }

            poly.UpdateGraphicsPath();
        }

        /// <summary>
        /// Uses the same projection choice as UpdatePolygonLocalPosition for a single marker. After
        /// the offset, the marker's own Offset is added and the result is truncated to whole
        /// pixels. Example: pixel (120.7, 80.2) with a marker offset of (-6, -6) becomes (114, 74).
        /// </summary>
        public void UpdateMarkerLocalPosition(GMapMarker marker, GPoint offset, int zoom)
        {

            GPoint pnt = GPoint.Empty;
            if (marker.TypeOfProjection == ProjectionType.Mercator)
            {
                pnt = MapProvider.Projection.FromLatLngToPixel(marker.Position, zoom);

            }
            else
            {
                pnt = ((MercatorProjection)GMapProviders.EmptyProvider.Projection).FromWebMercatorToPixel(marker.Position, zoom);
            }
            pnt.Offset(offset);
            Point p = new((int)(pnt.X + marker.Offset.X), (int)(pnt.Y + marker.Offset.Y));
            marker.LocalPosition = p;
        }

        /// <summary>
        /// True from ResetSelection(true) until the next mouse up in the PDF branch. While it is
        /// set, a left drag in PDF mode builds a new ratio-locked rectangle from selectionStart.
        /// </summary>
        bool bSelectionMode = false;

        /// <summary>
        /// True while the selection is dragged as a whole, from a press inside it until the button
        /// is released. The cursor shows SizeAll for that time.
        /// </summary>
        bool bMoveSelection = false;
        /// <summary>
        /// A plain left click without Ctrl hides a visible measuring line and ends measuring.
        /// Ctrl+clicks are left to Map_MouseUp, which starts and ends measurements.
        /// </summary>
        void Map_MouseClick(object sender, MouseEventArgs e)
        {

            if (_allowMeasuring && e.Button == MouseButtons.Left && measureLine.IsVisible && Control.ModifierKeys != Keys.Control)
            {
                measureLine.IsVisible = false;
                markerStartMeasure.IsVisible = false;
                markerEndMeasure.IsVisible = false;
                IsMeasuring = false;
            }

            // The hit test only runs when a click handler is attached and the map is not being
            // dragged. It walks every visible overlay, route, bar and part and tests the click
            // against each part's path.
            if (OnOffsetBarPartMouseClick != null && !IsDragging)
            {
                this.mousePosition.X = e.X;
                this.mousePosition.Y = e.Y;
                this.mousePosition.OffsetNegative(GetRenderOffset());

                foreach (GMapOverlay o in Overlays)
                {
                    if (o != null && o.IsVisible)
                    {
                        foreach (GMapRoute r in o.Routes)
                        {

                            if (r.IsVisible && r is GMapRouteEnhanced)
                            {
                                GMapRouteEnhanced route = (GMapRouteEnhanced)r;
                                // Clicks test HitTestVisibleEnhanced, while the hover scan in
                                // Map_MouseMove tests IsHitTestVisible.
                                if (!route.HitTestVisibleEnhanced)
                                    continue;
                                foreach (GMapOffsetBar offsetBar in route.OffsetBars)
                                {
                                    if (offsetBar.IsVisible)
                                    {
                                        foreach (GMapOffsetBarPart part in offsetBar.Parts)
                                        {
                                            if (part.IsHitTestVisible && part.IsVisible)
                                            {
                                                if (part.Path.IsVisible(this.mousePosition.X, this.mousePosition.Y))
                                                {
                                                    OnOffsetBarPartMouseClick(offsetBar, part, e);
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Backing field of SelectedArea.
        /// </summary>
        RectLatLng selectedArea;
        /// <summary>
        /// Mouse position in lat/lng at the previous move step. Each move step shifts the corners
        /// by the difference and then replaces this value, so the shifts add up to the total drag.
        /// </summary>
        PointLatLng selectionMoveStart;
        /// <summary>
        /// Corner points of the rectangle being built. They need not be top-left and bottom-right,
        /// because the handlers normalise them with Min and Max when building SelectedArea.
        /// </summary>
        PointLatLng selectionEnd;
        private PointLatLng selectionStart;
        /// <summary>
        /// Set when a press starts a resize from a hovered edge or corner band.
        /// </summary>
        bool bSizeSelection = false;

        /// <summary>
        /// Starts one of three drags. In LeftMouseSelection mode with the left button, a press
        /// starts a resize when a band is active, a move when it lands inside the selection, or a
        /// new rectangle when it lands outside and not over a marker. Every other press goes to the
        /// PDF branch, which has no button check.
        /// </summary>
        void Map_MouseDown(object sender, MouseEventArgs e)
        {
            if (LeftMouseSelection && e.Button == MouseButtons.Left)
            {
                if (!isSelectingArea)
                {
                    // A resize band takes priority over moving, even when the press is inside the
                    // selection. The band comes from the PDF hover branch of Map_MouseMove.
                    if (!SelectedArea.IsEmpty && selectionSizeMode != SelectionSizeMode.None)
                    {
                        bSizeSelection = true;
                        return;
                    }
                }
                if (SelectedArea.Contains(FromLocalToLatLng(e.X, e.Y)))
                {
                    bMoveSelection = true;
                    selectionMoveStart = FromLocalToLatLng(e.X, e.Y);
                    Cursor = Cursors.SizeAll;
                }
                else if (!IsMouseOverMarker && !isSelectingArea)
                {
                    // Starting a new rectangle clears the old one. selectionStart becomes the
                    // pressed point, and selectionEnd stays empty until the first move supplies
                    // it.
                    isSelectingArea = true;
                    SelectedArea = RectLatLng.Empty;
                    SelectedPDFArea = RectLatLng.Empty;

                    selectionEnd = PointLatLng.Empty;
                    selectionStart = FromLocalToLatLng(e.X, e.Y);
                }
            }
            else
            {
                if (bAllowPDFSel)
                {
                    // With a selection present and no new selection pending, a press starts a
                    // resize when the hover scan left a band active, or a move when it lands
                    // inside the rectangle. A press elsewhere does nothing.
                    if (!bSelectionMode && !SelectedArea.IsEmpty)
                    {
                        if (selectionSizeMode != SelectionSizeMode.None)
                        {
                            bSizeSelection = true;
                        }
                        else if (SelectedArea.Contains(FromLocalToLatLng(e.X, e.Y)))
                        {
                            bMoveSelection = true;
                            selectionMoveStart = FromLocalToLatLng(e.X, e.Y);
                            Cursor = Cursors.SizeAll;
                        }
                    }
                    else
                    {
                        // With no selection and outside selection mode, a press resets the state
                        // and anchors a new ratio-locked rectangle at the pressed point. While
                        // bSelectionMode is already set, a press changes nothing.
                        if (!bSelectionMode && AllowPDFSelection)
                        {
                            ResetSelection(true);
                            selectionStart = FromLocalToLatLng(e.X, e.Y);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Paints the optional custom scale over the base overlays, then the selection: a page
        /// preview when AllowPDFSelection is on, otherwise a plain outlined rectangle. The page
        /// preview also writes SelectedPDFArea, SelectionSizeInPixel and the cached DPI and raises
        /// OnSelectionChanged, so these values follow each repaint.
        /// </summary>
        protected override void OnPaintOverlays(Graphics g)
        {
            base.OnPaintOverlays(g);

            g.SmoothingMode = SmoothingMode.HighQuality;

            if (ShowCustomScale)
            {
                // The current zoom and the latitude of the map position set the ground resolution.
                // The scale factor text is not shown here.
                DrawScale(g, (int)Zoom, Position.Lat, intScaleBarHeight, intScaleRectWidth, intScaleRectHeight, intScaleLeftPadding, Width, Height, 10, fontCustomScaleBold, fontCustomScale, 5, CustomScalePosition, false);
            }

            #region draw selection
            if (bAllowPDFSel && !SelectedArea.IsEmpty)
            {
                GMap.NET.GPoint fromPointInPixel = FromLatLngToLocal(SelectedArea.LocationTopLeft);
                GMap.NET.GPoint toPointInPixel = FromLatLngToLocal(SelectedArea.LocationRightBottom);

                // The outer rectangle is only the starting value; the inner-selection block below
                // may narrow SelectedPDFArea to the printable workspace.
                SelectedPDFArea = SelectedArea;
                Rectangle selectionRect = new(new Point((int)fromPointInPixel.X, (int)fromPointInPixel.Y), new Size((int)toPointInPixel.X - (int)fromPointInPixel.X, (int)toPointInPixel.Y - (int)fromPointInPixel.Y));

                int sel_minx = (int)fromPointInPixel.X;
                int sel_miny = (int)fromPointInPixel.Y;

                int sel_maxx = (int)toPointInPixel.X;
                int sel_maxy = (int)toPointInPixel.Y;

                // define size in pixel
                int selectionHeightInPX = selectionRect.Height;
                int selectionWidthInPX = selectionRect.Width;
                SelectionSizeInPixel = new Size(selectionWidthInPX, selectionHeightInPX);
                _selectionResolutionInDPI = (int)(selectionWidthInPX / PDFSelectionSizeInInch.Width);

                // calculate resolution per cm
                // Pixels per centimetre come from the outer selection width over the full paper
                // width, not the printable width. All margins, holes and blocks below are scaled
                // by this value. Example: 891 px over 29.7 cm gives 30 px/cm.
                float fOneCmWidthResolution = selectionWidthInPX / fWidthInCmTotal;
                

                #region Fill or not unavailable area also outer area
                if (FillUnselectedArea)
                {
                    // The path holds both the selection rectangle and the whole control. With
                    // FillMode.Alternate, the even-odd rule fills only what lies inside the
                    // control and outside the selection, so the selected part of the map stays
                    // unshaded.
                    GraphicsPath outerOuterRegion = new();
                    PointF[] outerOuterRegionPoints = new PointF[4];
                    outerOuterRegionPoints[0] = new PointF(sel_minx, sel_miny);
                    outerOuterRegionPoints[1] = new PointF(sel_minx + (sel_maxx - sel_minx), sel_miny);
                    outerOuterRegionPoints[2] = new PointF(sel_minx + (sel_maxx - sel_minx), sel_miny + (sel_maxy - sel_miny));
                    outerOuterRegionPoints[3] = new PointF(sel_minx, sel_miny + (sel_maxy - sel_miny));
                    outerOuterRegion.AddPolygon(outerOuterRegionPoints);

                    outerOuterRegionPoints = new PointF[4];
                    outerOuterRegionPoints[0] = new PointF(0, 0);
                    outerOuterRegionPoints[1] = new PointF(Width, 0);
                    outerOuterRegionPoints[2] = new PointF(Width, Height);
                    outerOuterRegionPoints[3] = new PointF(0, Height);
                    outerOuterRegion.AddPolygon(outerOuterRegionPoints);

                    outerOuterRegion.FillMode = FillMode.Alternate;
                    g.FillPath(brushUnselectedAreaFill, outerOuterRegion);
                    outerOuterRegion.Dispose();
                    g.DrawRectangle(SelectionPen, sel_minx, sel_miny, sel_maxx - sel_minx, sel_maxy - sel_miny);
                }
                else
                {
                    // Without the outside shading, the selection itself gets a light translucent
                    // fill and the dashed outline.
                    g.FillRectangle(brushSelectedPDFOuterAreaFill, selectionRect);
                    g.DrawRectangle(penOuterPDFSelection, selectionRect);
                }
                #endregion

                #region draw holes for pdf selection
                if (DrawPDFHoles)
                {
                    // Holes are 0.5 cm circles and are skipped when they would be smaller than one
                    // pixel. Only A4 and A3 layouts get holes. Example: at 30 px per cm they are
                    // 15 px wide, with their rectangle corners 10.5 cm and 18.5 cm along the
                    // binding edge and 1 cm in from it.
                    SizeF foldHoleSize = new(0.5f * fOneCmWidthResolution, 0.5f * fOneCmWidthResolution);
                    if (foldHoleSize.Height >= 1 && foldHoleSize.Width >= 1)
                    {

                        // holes on the top edge
                        if ((SelectionFormat == SelectionPageFormat.A4 && SelectionOrientation == SelectionPageOrientation.Landscape) || (SelectionFormat == SelectionPageFormat.A3 && SelectionOrientation == SelectionPageOrientation.Portrait))
                        {
                            PointF point1 = new(selectionRect.Left + 10.5f * fOneCmWidthResolution, selectionRect.Top + 1 * fOneCmWidthResolution);
                            PointF point2 = new(selectionRect.Left + 18.5f * fOneCmWidthResolution, selectionRect.Top + 1 * fOneCmWidthResolution);
                            RectangleF re1 = new(point1, foldHoleSize);
                            g.DrawEllipse(penOuterPDFSelection, re1);

                            re1 = new RectangleF(point2, foldHoleSize);
                            g.DrawEllipse(penOuterPDFSelection, re1);

                        } // holes on the left edge
                        else if ((SelectionFormat == SelectionPageFormat.A4 && SelectionOrientation == SelectionPageOrientation.Portrait) || (SelectionFormat == SelectionPageFormat.A3 && SelectionOrientation == SelectionPageOrientation.Landscape))
                        {
                            PointF point1 = new(selectionRect.Left + 1 * fOneCmWidthResolution, selectionRect.Top + 10.5f * fOneCmWidthResolution);
                            PointF point2 = new(selectionRect.Left + 1 * fOneCmWidthResolution, selectionRect.Top + 18.5f * fOneCmWidthResolution);
                            RectangleF re1 = new(point1, foldHoleSize);
                            g.DrawEllipse(penOuterPDFSelection, re1);

                            re1 = new(point2, foldHoleSize);
                            g.DrawEllipse(penOuterPDFSelection, re1);

                        }
                    }
                }
                #endregion


                // Insets the outer rectangle by the margins, draws the workspace and records its
                // lat/lng as SelectedPDFArea. innerEndPoint is the workspace's bottom-right and
                // innerLastPoint its bottom-left; they anchor the Plankopf and legend blocks.
                // Example: A4 landscape at 30 px per cm is inset 75 px at the top and 45 px on the
                // other edges.
                if (DrawInnerPDFSelection)
                {
                    Point innerStartPoint = new();
                    Point innerEndPoint = new();
                    Point innerLastPoint = new();

                    // large margin on the top edge
                    if ((SelectionFormat == SelectionPageFormat.A4 && SelectionOrientation == SelectionPageOrientation.Landscape) || (SelectionFormat == SelectionPageFormat.A3 && SelectionOrientation == SelectionPageOrientation.Portrait))
                    {
                        innerStartPoint = new Point(selectionRect.Left + (int)(fSmallPageMargin * fOneCmWidthResolution),
                            selectionRect.Top + (int)(fLargePageMargin * fOneCmWidthResolution));

                        innerEndPoint = new Point(selectionRect.Right - (int)(fSmallPageMargin * fOneCmWidthResolution),
                            selectionRect.Bottom - (int)(fSmallPageMargin * fOneCmWidthResolution));

                        innerLastPoint = new Point(selectionRect.Left + (int)(fSmallPageMargin * fOneCmWidthResolution),
                            selectionRect.Bottom - (int)(fSmallPageMargin * fOneCmWidthResolution));

                        // Calc 4 corners and calc workspace
                        PointLatLng pointInWS = FromLocalToLatLng(innerStartPoint.X, innerStartPoint.Y);
                        PointLatLng bottomRightInWS = FromLocalToLatLng(innerEndPoint.X, innerEndPoint.Y);
                        // FromLTRB takes the left longitude, top latitude, right longitude and
                        // bottom latitude, so the inner rectangle's top-left and bottom-right
                        // corners map directly onto it.
                        SelectedPDFArea = RectLatLng.FromLTRB(pointInWS.Lng, pointInWS.Lat, bottomRightInWS.Lng, bottomRightInWS.Lat);

                        g.FillRectangle(SelectedAreaFill, innerStartPoint.X, innerStartPoint.Y, innerEndPoint.X - innerStartPoint.X, innerEndPoint.Y - innerStartPoint.Y);
                        g.DrawRectangle(SelectionPen, innerStartPoint.X, innerStartPoint.Y, innerEndPoint.X - innerStartPoint.X, innerEndPoint.Y - innerStartPoint.Y);

                    }// large margin on the left edge
                    else if ((SelectionFormat == SelectionPageFormat.A4 && SelectionOrientation == SelectionPageOrientation.Portrait) || (SelectionFormat == SelectionPageFormat.A3 && SelectionOrientation == SelectionPageOrientation.Landscape))
                    {
                        innerStartPoint = new Point(selectionRect.Left + (int)(fLargePageMargin * fOneCmWidthResolution),
                            selectionRect.Top + (int)(fSmallPageMargin * fOneCmWidthResolution));

                        innerEndPoint = new Point(selectionRect.Right - (int)(fSmallPageMargin * fOneCmWidthResolution),
                            selectionRect.Bottom - (int)(fSmallPageMargin * fOneCmWidthResolution));

                        innerLastPoint = new Point(selectionRect.Left + (int)(fLargePageMargin * fOneCmWidthResolution),
                            selectionRect.Bottom - (int)(fSmallPageMargin * fOneCmWidthResolution));

                        // Calc 4 corners and calc workspace
                        PointLatLng pointInWS = FromLocalToLatLng(innerStartPoint.X, innerStartPoint.Y);
                        PointLatLng bottomRightInWS = FromLocalToLatLng(innerEndPoint.X, innerEndPoint.Y);
                        SelectedPDFArea = RectLatLng.FromLTRB(pointInWS.Lng, pointInWS.Lat, bottomRightInWS.Lng, bottomRightInWS.Lat);

                        g.FillRectangle(SelectedAreaFill, innerStartPoint.X, innerStartPoint.Y, innerEndPoint.X - innerStartPoint.X, innerEndPoint.Y - innerStartPoint.Y);
                        g.DrawRectangle(SelectionPen, innerStartPoint.X, innerStartPoint.Y, innerEndPoint.X - innerStartPoint.X, innerEndPoint.Y - innerStartPoint.Y);

                    }// other page formats
                    else
                    {
                        // Every other format and orientation, custom sizes included, is inset by
                        // the small margin on all four edges.
                        innerStartPoint = new Point(selectionRect.Left + (int)(fSmallPageMargin * fOneCmWidthResolution),
                            selectionRect.Top + (int)(fSmallPageMargin * fOneCmWidthResolution));

                        innerEndPoint = new Point(selectionRect.Right - (int)(fSmallPageMargin * fOneCmWidthResolution),
                            selectionRect.Bottom - (int)(fSmallPageMargin * fOneCmWidthResolution));

                        innerLastPoint = new Point(selectionRect.Left + (int)(fSmallPageMargin * fOneCmWidthResolution),
                            selectionRect.Bottom - (int)(fSmallPageMargin * fOneCmWidthResolution));

                        // Calc 4 corners and calc workspace
                        PointLatLng pointInWS = FromLocalToLatLng(innerStartPoint.X, innerStartPoint.Y);
                        PointLatLng bottomRightInWS = FromLocalToLatLng(innerEndPoint.X, innerEndPoint.Y);
                        SelectedPDFArea = RectLatLng.FromLTRB(pointInWS.Lng, pointInWS.Lat, bottomRightInWS.Lng, bottomRightInWS.Lat);

                        g.FillRectangle(SelectedAreaFill, innerStartPoint.X, innerStartPoint.Y, innerEndPoint.X - innerStartPoint.X, innerEndPoint.Y - innerStartPoint.Y);
                        g.DrawRectangle(SelectionPen, innerStartPoint.X, innerStartPoint.Y, innerEndPoint.X - innerStartPoint.X, innerEndPoint.Y - innerStartPoint.Y);
                    }

                    #region draw plankopf and legend values
                    if (DrawPDFPlankopf)
                    {
                        
                        int borderInPixel = 4;

                        // define plankopf values in pixel
                        int planWidthPX = (int)(fOneCmWidthResolution * fPlanKopfWidth);
                        int planHeightPX = (int)(fOneCmWidthResolution * fPlanKopfHeight);
                        // Converts the block size from centimetres to pixels, with a gap of 0.3 cm
                        // rounded up to whole pixels. Example: at 30 px per cm the default 10.5 x
                        // 4.9 cm block is 315 x 147 px with a 9 px gap.
                        int planDistancePX = (int)Math.Ceiling(fOneCmWidthResolution * 0.3f);

                        Rectangle selectionPlanKopf = new(innerEndPoint.X - planWidthPX - planDistancePX, innerEndPoint.Y - planHeightPX - planDistancePX, planWidthPX, planHeightPX);

                        // The block is drawn only when it is smaller than the whole selection in
                        // both directions.
                        if (selectionPlanKopf.Height < selectionRect.Height && selectionPlanKopf.Width < selectionRect.Width)
                        {
                            g.FillRectangle(new SolidBrush(Color.FromArgb(60, Color.RoyalBlue)), selectionPlanKopf);
                            g.DrawRectangle(SelectionPen, selectionPlanKopf);
                            // A header line is drawn a quarter of the way down the block, since
                            // the height is divided by borderInPixel = 4. The "Plankopf" label is
                            // centred in that header strip.
                            g.DrawLine(SelectionPen, selectionPlanKopf.Left, selectionPlanKopf.Top + selectionPlanKopf.Height / borderInPixel, selectionPlanKopf.Right, selectionPlanKopf.Top + selectionPlanKopf.Height / borderInPixel);

                            // The font size is a sixth of the block height, with a minimum of 1.
                            // Example: a 147 px block gives 24.5. The label is drawn only if its
                            // measured height plus 6 px fits inside the block.
                            float fontSize = selectionPlanKopf.Height / (borderInPixel * 1.5f);
                            if (fontSize < 1)
                                fontSize = 1;
                            plankopfPDFFont = new Font("Arial", fontSize);
                            SizeF stringSize = g.MeasureString("Plankopf", plankopfPDFFont);
                            if (stringSize.Height + 6 < selectionPlanKopf.Height)
                            {
                                int xpos = selectionPlanKopf.Left + selectionPlanKopf.Width / 2 - (int)(stringSize.Width / 2);
                                int ypos = selectionPlanKopf.Top + selectionPlanKopf.Height / (borderInPixel * 2) - (int)(stringSize.Height / 2);
                                g.DrawString("Plankopf", plankopfPDFFont, SelectionPen.Brush, xpos, ypos);
                            }
                        }
                    }
                    if (DrawPDFLegend)
                    {
                        
                        int borderInPixel = 4;

                        // define legend values in pixel
                        int width = (int)(fOneCmWidthResolution * fLegendWidth);
                        int height = (int)(fOneCmWidthResolution * fLegendHeight);
                        int distance = (int)Math.Ceiling(fOneCmWidthResolution * 0.3f);

                        // The legend sits 0.3 cm (rounded up) to the right of and above the
                        // workspace's bottom-left corner. Example: at 30 px per cm the default 5 x
                        // 5 cm legend is 150 x 150 px.
                        Rectangle selectionLegend = new(innerLastPoint.X + distance, innerLastPoint.Y - height - distance, width, height);

                        if (selectionLegend.Height < selectionRect.Height && selectionLegend.Width < selectionRect.Width)
                        {
                            g.FillRectangle(new SolidBrush(Color.FromArgb(60, Color.RoyalBlue)), selectionLegend);
                            g.DrawRectangle(SelectionPen, selectionLegend);
                            // The line one centimetre above the bottom splits the legend into a
                            // label area and a one-centimetre strip for the scale text.
                            g.DrawLine(SelectionPen, selectionLegend.Left, selectionLegend.Bottom - (int)fOneCmWidthResolution, selectionLegend.Right, selectionLegend.Bottom - (int)fOneCmWidthResolution);

                            // The font size is the label area's height divided by 6, with a
                            // minimum of 1, and the second label uses half of it. Example: a 150
                            // px legend at 30 px per cm gives (150 - 30) / 6 = 20 for "Legende"
                            // and 10 for "Maßstab". Each label is drawn only if its measured
                            // height fits with room to spare.
                            float fontSize = (selectionLegend.Height - (int)fOneCmWidthResolution) / (float)(borderInPixel + 2);
                            if (fontSize < 1)
                                fontSize = 1;
                            plankopfPDFFont = new Font("Arial", fontSize);
                            SizeF stringSize = g.MeasureString("Legende", plankopfPDFFont);
                            int xpos, ypos;
                            if (stringSize.Height + 6 < selectionLegend.Height - (int)fOneCmWidthResolution)
                            {
                                xpos = selectionLegend.Left + selectionLegend.Width / 2 - (int)(stringSize.Width / 2);
                                ypos = selectionLegend.Top + (selectionLegend.Height - (int)fOneCmWidthResolution) / 2 - (int)(stringSize.Height / 2);
                                g.DrawString("Legende", plankopfPDFFont, SelectionPen.Brush, xpos, ypos);
                            }

                            fontSize = fontSize * 0.5f;
                            plankopfPDFFont = new Font("Arial", fontSize);
                            stringSize = g.MeasureString("Maßstab", plankopfPDFFont);
                            if (stringSize.Height + 2 < (int)fOneCmWidthResolution)
                            {
                                xpos = selectionLegend.Left + selectionLegend.Width / 2 - (int)(stringSize.Width / 2);
                                ypos = selectionLegend.Bottom - (int)(fOneCmWidthResolution / 2f) - (int)(stringSize.Height / 2);
                                g.DrawString("Maßstab", plankopfPDFFont, SelectionPen.Brush, xpos, ypos);
                            }
                        }
                    }
                    #endregion
                }

                // draw size of resource and result in cm
                if (DrawPDFSizeInCM)
                {
                    // These are the full paper dimensions with margins included, not the printable
                    // ones. ToString uses the current culture, so the decimal separator can be a
                    // comma. Example: A4 landscape shows "29.7cm" and "21cm".
                    string strWidth = Math.Round(fWidthInCmTotal, 1).ToString() + "cm";
                    string strHeight = Math.Round(fHeightInCmTotal, 1).ToString() + "cm";
                    SizeF strSize1 = g.MeasureString(strWidth, pageSetupFont);
                    if (strSize1.Width < selectionRect.Width && strSize1.Height < selectionRect.Height)
                    {
                        // Both labels are drawn only when the width label fits inside the
                        // selection. The width label is centred above the top edge, and the height
                        // label sits right of the right edge, centred vertically.
                        g.DrawString(strWidth, pageSetupFont, SelectionPen.Brush, (fromPointInPixel.X + selectionRect.Width / 2 - strSize1.Width / 2), fromPointInPixel.Y - (strSize1.Height / 2 + 10));
                        SizeF strSize2 = g.MeasureString(strHeight, pageSetupFont);
                        g.DrawString(strHeight, pageSetupFont, SelectionPen.Brush, toPointInPixel.X + 5, fromPointInPixel.Y + selectionRect.Height / 2 - strSize2.Height / 2);
                    }
                }

                // Draw the pagenumber and format
                if (DrawPDFPageNumberAndFormat)
                {
                    // The text always shows page number 1 with the format's enum name, for example
                    // "Seite 1 (A4)". It is centred horizontally, with its bottom at the vertical
                    // centre of the selection.
                    String pageInfo = "Seite 1 (" + SelectionFormat.ToString() + ")";
                    SizeF strSize1 = g.MeasureString(pageInfo, pageSetupFont);
                    if (strSize1.Width < selectionRect.Width && strSize1.Height < selectionRect.Height)
                    {
                        int xpos = (int)fromPointInPixel.X + selectionRect.Width / 2 - (int)(strSize1.Width / 2);
                        int ypos = (int)fromPointInPixel.Y + selectionRect.Height / 2 - (int)strSize1.Height;
                        g.DrawString(pageInfo, pageSetupFont, SelectionPen.Brush, xpos, ypos);
                    }
                }

                // Raised on every paint of a page preview after SelectedPDFArea has been
                // refreshed, so Map_OnSelectionChanged measures the area just drawn.
                if (OnSelectionChanged != null)
                    OnSelectionChanged();
            }
            #endregion
            else if (!SelectedArea.IsEmpty)
            {
                #region draw selection
                // Without page preview the selection is drawn as it is, either with the outside
                // shading or with the SelectedAreaFill brush. No sizes, DPI or events are updated
                // on this path.
                GMap.NET.GPoint fromPointInPixel = FromLatLngToLocal(SelectedArea.LocationTopLeft);
                GMap.NET.GPoint toPointInPixel = FromLatLngToLocal(SelectedArea.LocationRightBottom);
                
                int sel_minx = (int)fromPointInPixel.X;
                int sel_miny = (int)fromPointInPixel.Y;

                int sel_maxx = (int)toPointInPixel.X;
                int sel_maxy = (int)toPointInPixel.Y;

                #region Fill or not unavailable area also outer area
                if (FillUnselectedArea)
                {
                    GraphicsPath outerOuterRegion = new();
                    PointF[] outerOuterRegionPoints = new PointF[4];
                    outerOuterRegionPoints[0] = new PointF(sel_minx, sel_miny);
                    outerOuterRegionPoints[1] = new PointF(sel_minx + (sel_maxx - sel_minx), sel_miny);
                    outerOuterRegionPoints[2] = new PointF(sel_minx + (sel_maxx - sel_minx), sel_miny + (sel_maxy - sel_miny));
                    outerOuterRegionPoints[3] = new PointF(sel_minx, sel_miny + (sel_maxy - sel_miny));
                    outerOuterRegion.AddPolygon(outerOuterRegionPoints);

                    outerOuterRegionPoints = new PointF[4];
                    outerOuterRegionPoints[0] = new PointF(0, 0);
                    outerOuterRegionPoints[1] = new PointF(Width, 0);
                    outerOuterRegionPoints[2] = new PointF(Width, Height);
                    outerOuterRegionPoints[3] = new PointF(0, Height);
                    outerOuterRegion.AddPolygon(outerOuterRegionPoints);

                    outerOuterRegion.FillMode = FillMode.Alternate;
                    g.FillPath(brushUnselectedAreaFill, outerOuterRegion);
                    outerOuterRegion.Dispose();
                    g.DrawRectangle(SelectionPen, sel_minx, sel_miny, sel_maxx - sel_minx, sel_maxy - sel_miny);
                }
                else
                {
                    g.DrawRectangle(SelectionPen, sel_minx, sel_miny, sel_maxx - sel_minx, sel_maxy - sel_miny);
                    g.FillRectangle(SelectedAreaFill, sel_minx, sel_miny, sel_maxx - sel_minx, sel_maxy - sel_miny);
                }
                #endregion

                #endregion
            }
        }

        /// <summary>
        /// Draw a custom actual scale of map on current canvas
        /// </summary>
        /// <param name="g">Graphics</param>
        /// <param name="zoom">Zoomlevel</param>
        /// <param name="lat">Latitude</param>
        /// <param name="scaleBarHeight">Scale height in pixel</param>
        /// <param name="scaleWidth">Scale width in pixel</param>
        /// <param name="scaleHeight">Scale heigtht ind pixel</param>
        /// <param name="scaleLeftPadding">Scale padding in pixel</param>
        /// <param name="canvasWidth">Canvas width in pixel</param>
        /// <param name="canvasHeight">Canvas height in pixel</param>
        /// <param name="padding">Scale positioning padding</param>
        /// <param name="fontBold">Font for scale boundary values</param>
        /// <param name="fontStandard">Font for scale labels</param>
        /// <param name="tickLineLength">Scale black line height in pixel</param>
        public void DrawScale(Graphics g, int zoom, double lat, int scaleBarHeight, int scaleWidth, int scaleHeight, int scaleLeftPadding, int canvasWidth, int canvasHeight, int padding, Font fontBold, Font fontStandard, int tickLineLength, MapScalePosition position, bool showScaleFactor)
        {

            // GetGroundResolution gives metres per pixel for the zoom and latitude. Each candidate
            // step below gets its pixel length from it.
            double groundResolution = MapProvider.Projection.GetGroundResolution(zoom, lat);

            // Each candidate step lists its ground length in metres, the ground resolution, the
            // label unit and the label value per segment, from 10 m up to 10000 km.
            List<ScaleBarSettings> settings = new()
            {
                new(10, groundResolution, "m", 10),
                new(25, groundResolution, "m", 25),
                new(50, groundResolution, "m", 50),
                new(100, groundResolution, "m", 100),
                new(250, groundResolution, "m", 250),
                new(500, groundResolution, "m", 500),
                new(1000, groundResolution, "km", 1),
                new(2000, groundResolution, "km", 2),
                new(5000, groundResolution, "km", 5),
                new(10000, groundResolution, "km", 10),
                new(25000, groundResolution, "km", 25),
                new(50000, groundResolution, "km", 50),
                new(100000, groundResolution, "km", 100),
                new(250000, groundResolution, "km", 250),
                new(500000, groundResolution, "km", 500),
                new(1000000, groundResolution, "km", 1000),
                new(2500000, groundResolution, "km", 2500),
                new(5000000, groundResolution, "km", 5000),
                new(10000000, groundResolution, "km", 10000)
            };

            int availableWidth = scaleWidth - 2 * scaleLeftPadding;

            // Steps are tried from shortest to longest, and the first one that fits one to six
            // whole segments into the available width is drawn. Example: at 2.4 m per pixel and
            // 280 px, 10, 25 and 50 m give 70, 28 and 14 segments and are skipped, while 100 m
            // gives 41 px and 280 / 41 = 6 segments. If no step fits, nothing is drawn.
            foreach (var setting in settings.OrderBy(x => x.ScaleInMeters))
            {
                // Steps shorter than one pixel truncate to zero and are skipped, which also avoids
                // a division by zero.
                if (setting.PixelWidth <= 0) continue;
                int count = availableWidth / setting.PixelWidth;
                if (count <= 0 || count > 6) continue;

                DrawSpecificScale(g, setting.PixelWidth, availableWidth, setting.TotalDimension, setting.Unit, scaleBarHeight, scaleWidth, scaleHeight, canvasWidth, canvasHeight, padding, fontBold, fontStandard, tickLineLength, position, showScaleFactor);
                break;

            }
        }


        #region Custom properties

        /// <summary>
        /// ScaleRectanglePen color
        /// </summary>
        private Pen penScaleOuterRect;

        /// <summary>
        /// Set the Pen for scale drawing
        /// <para>ScaleRectangleColor</para>
        /// </summary>
        public Pen ScaleRectanglePen
        {
            // One pen draws the box outline, the bar segments and the tick lines, and its Brush
            // draws the text and the filled segments.
            get { return penScaleOuterRect; }
            set
            {
                penScaleOuterRect = value;
            }
        }

        #endregion Custom properties ####################

        #region Helper methods for scale drawing
        /// <summary>
        /// Draws the box, a centred title, and availableWidth / resLength bar segments centred in
        /// the available width, with a tick and a value label at each segment boundary. Example: 6
        /// segments of 41 px use 246 of 280 px, so the bar shifts 17 px further right and is
        /// labelled 0 m, 100 m, up to 600 m.
        /// </summary>
        private void DrawSpecificScale(Graphics g, int resLength, int availableWidth, int totalDimenson, string unit, int scaleBarHeight, int scaleWidth, int scaleHeight, int canvasWidth, int canvasHeight, int padding, Font fontBold, Font fontStandard, int tickLineLength, MapScalePosition scalePos, bool showScaleFactor)
        {

            // paint scale rectangle
            Point pScale = new();
            // The box keeps padding pixels from the right and bottom edges, or from the left and
            // bottom edges for any other position.
            if (scalePos == MapScalePosition.BottomRight)
            {
                pScale = new Point(canvasWidth - (scaleWidth + padding), canvasHeight - (scaleHeight + padding));
            }
            else
            {
                pScale = new Point(padding, canvasHeight - (scaleHeight + padding));
            }
            Rectangle rect = new(pScale, new Size(scaleWidth, scaleHeight));
            g.FillRectangle(brushCustomScaleBackColor, rect);
            g.DrawRectangle(penScaleOuterRect, rect);

            // draw top single scale label
            SizeF textSize = new();
            Point p = new();

            string toptext = "Maßstab";
            if (showScaleFactor)
            {
                toptext += String.Format(" 1 : {0}", ScaleFactor);
            }

            textSize = g.MeasureString(toptext, fontBold);
            // The title is centred horizontally 3 px below the box top. With showScaleFactor it
            // reads "Maßstab 1 : N" using the current ScaleFactor.
            p = new Point(pScale.X + (rect.Width - (int)textSize.Width) / 2, pScale.Y + 3);

            g.DrawString(toptext, fontBold, penScaleOuterRect.Brush, p);
            // The bar row starts padding pixels in from the box's left edge and three bar heights
            // below the title's top, leaving room for the title and the value labels above the
            // bar.
            p = new Point(pScale.X + padding, p.Y + (3 * scaleBarHeight)); // after top label 3 lines scale height

            // paint the strokes
            int iterations = availableWidth / resLength;

            Size lineSize = new(resLength, scaleBarHeight);
            // Half of the width left over after the whole segments shifts the bar, so it is
            // centred in the available width.
            p.X += (availableWidth - (resLength * iterations)) / 2;

            for (int iteration = 0; iteration < iterations; iteration++)
            {
                Rectangle r = new(p, lineSize);
                // Even segments are filled and odd ones are only outlined, which gives the
                // alternating bar.
                if (iteration % 2 == 0)
                {
                    g.FillRectangle(penScaleOuterRect.Brush, r);
                }
                else
                {
                    g.DrawRectangle(penScaleOuterRect, r);
                }
                // Each tick rises tickLineLength pixels above the bar's top, and its label is
                // centred on the tick just above it. The value is the segment index times the
                // per-segment value.
                g.DrawLine(penScaleOuterRect, p, new Point(p.X, p.Y - tickLineLength)); // scaleBar top tick lines

                int total = iteration * totalDimenson;
                textSize = g.MeasureString(total.ToString() + " " + unit, fontStandard);
                g.DrawString(total.ToString() + " " + unit, fontStandard, penScaleOuterRect.Brush, new Point(p.X - (int)textSize.Width / 2, p.Y - (tickLineLength + (int)textSize.Height)));
                p = new Point(p.X + resLength, p.Y);
            }
            
            // draw last mark
            g.DrawLine(penScaleOuterRect, p, new Point(p.X, p.Y - tickLineLength));

            // The loop only labels segment starts, so the closing tick and the total length are
            // drawn here at the bar's right end.
            int lastNumber = iterations * totalDimenson;
            textSize = g.MeasureString(lastNumber.ToString() + " " + unit, fontStandard);
            g.DrawString(lastNumber.ToString() + " " + unit, fontStandard, penScaleOuterRect.Brush, new Point(p.X - (int)textSize.Width / 2, p.Y - (tickLineLength + (int)textSize.Height)));
        }
        #endregion Helper methods for scale drawing ####################

        /// <summary>
        /// Handles three things in order: offset bar hover tracking, the running measurement, and
        /// the selection drag or hover. Left-button moves in LeftMouseSelection mode go to the free
        /// selection branch; all other moves go to the PDF branch.
        /// </summary>
        private void Map_MouseMove(object sender, MouseEventArgs e)
        {
            if (IsDragging == false && ShowOffsetBars)
            {
                this.mousePosition.X = e.X;
                this.mousePosition.Y = e.Y;
                this.mousePosition.OffsetNegative(GetRenderOffset());

                // Records whether any part body scanned so far holds the cursor. When a later part
                // loses the hover, the cursor is then left unchanged instead of being reset to
                // Default. At the end of the scan this value becomes IsMouseOverOffsetBarPart.
                bool tempMouseOOB = false;

                foreach (GMapOverlay o in Overlays)
                {
                    if (o != null && o.IsVisible)
                    {
                        foreach (GMapRoute r in o.Routes)
                        {
                            if (r.IsVisible && r is GMapRouteEnhanced)
                            {
                                GMapRouteEnhanced route = (GMapRouteEnhanced)r;
                                if (route.IsHitTestVisible)
                                {
                                    foreach (GMapOffsetBar offsetBar in route.OffsetBars)
                                    {
                                        if (offsetBar.IsVisible)
                                        {
                                            foreach (GMapOffsetBarPart part in offsetBar.Parts)
                                            {
                                                if (part.IsHitTestVisible && part.IsVisible)
                                                {
                                                    // For parts with resize handles, the start handle is
                                                    // checked first, then the end handle, then the body,
                                                    // and the body counts only when neither handle holds
                                                    // the cursor. ForceDrawEndResizeHandle turns off
                                                    // hover tracking of the start handle, and
                                                    // ForceDrawStartResizeHandle that of the end handle.
                                                    // Enter and leave fire only when the matching hover
                                                    // flag changes.
                                                    if (part.SupportResizeHandles)
                                                    {
                                                        GraphicsPath gp = part.Path;
                                                        bool startResizeHandleContains = part.LocalResizeHandleStartArea.Contains((int)this.mousePosition.X, (int)this.mousePosition.Y);
                                                        bool endResizeHandleContains = part.LocalResizeHandleEndArea.Contains((int)this.mousePosition.X, (int)this.mousePosition.Y);
                                                        if (startResizeHandleContains && !part.ForceDrawEndResizeHandle)
                                                        {
                                                            this.IsMouseOverOffsetBarPart = true;
                                                            if (part.IsMouseOverStartResizeHandle == false)
                                                            {
                                                                part.IsMouseOverStartResizeHandle = true;
                                                                if (part.ChangeCursorOnPartEnter)
                                                                {
                                                                    this.Cursor = Cursors.Hand;
                                                                }
                                                                if (OnOffsetBarPartResizeAreaEnter != null)
                                                                {
                                                                    OnOffsetBarPartResizeAreaEnter(offsetBar, part, ResizeHandleAreaType.StartArea);
                                                                }
                                                                Invalidate();
                                                            }
                                                        }
                                                        else if (!startResizeHandleContains && !part.ForceDrawEndResizeHandle && part.IsMouseOverStartResizeHandle == true)
                                                        {
                                                            part.IsMouseOverStartResizeHandle = false;
                                                            if (part.ChangeCursorOnPartEnter)
                                                            {
                                                                this.Cursor = Cursors.Default;
                                                            }
                                                            if (OnOffsetBarPartResizeAreaLeave != null)
                                                            {
                                                                OnOffsetBarPartResizeAreaLeave(offsetBar, part, ResizeHandleAreaType.StartArea);
                                                            }
                                                            Invalidate();
                                                        }
                                                        // Komplementaer
                                                        if (!startResizeHandleContains && endResizeHandleContains && !part.ForceDrawStartResizeHandle)
                                                        {
                                                            this.IsMouseOverOffsetBarPart = true;
                                                            endResizeHandleContains = true;
                                                            if (part.IsMouseOverEndResizeHandle == false)
                                                            {
                                                                part.IsMouseOverEndResizeHandle = true;
                                                                if (part.ChangeCursorOnPartEnter)
                                                                {
                                                                    this.Cursor = Cursors.Hand;
                                                                }
                                                                if (OnOffsetBarPartResizeAreaEnter != null)
                                                                {
                                                                    OnOffsetBarPartResizeAreaEnter(offsetBar, part, ResizeHandleAreaType.EndArea);
                                                                }
                                                                Invalidate();
                                                            }
                                                        }
                                                        else if (!startResizeHandleContains && !endResizeHandleContains && !part.ForceDrawStartResizeHandle && part.IsMouseOverEndResizeHandle == true)
                                                        {
                                                            part.IsMouseOverEndResizeHandle = false;
                                                            if (part.ChangeCursorOnPartEnter)
                                                            {
                                                                this.Cursor = Cursors.Default;
                                                            }
                                                            if (OnOffsetBarPartResizeAreaLeave != null)
                                                            {
                                                                OnOffsetBarPartResizeAreaLeave(offsetBar, part, ResizeHandleAreaType.EndArea);
                                                            }
                                                            Invalidate();
                                                        }
                                                        // either inside offsetBarPart or not, more important to remove MouseOver if inside
                                                        if (!startResizeHandleContains && !endResizeHandleContains && gp.IsVisible(this.mousePosition.X, this.mousePosition.Y))
                                                        {
                                                            this.IsMouseOverOffsetBarPart = true;
                                                            tempMouseOOB = true;
                                                            if (part.IsMouseOver == false)
                                                            {
                                                                if (part.ChangeCursorOnPartEnter)
                                                                {
                                                                    this.Cursor = Cursors.Hand;
                                                                }
                                                                part.IsMouseOver = true;
                                                                part.TooltipStartPoint = new PointF(this.mousePosition.X, this.mousePosition.Y);
                                                                if (OnOffsetBarPartEnter != null)
                                                                {
                                                                    OnOffsetBarPartEnter(offsetBar, part);
                                                                }
                                                                Invalidate();
                                                            }
                                                        }
                                                        else if (!startResizeHandleContains && !endResizeHandleContains && part.IsMouseOver == true)
                                                        {
                                                            if (!tempMouseOOB)
                                                            {
                                                                this.Cursor = Cursors.Default;
                                                            }
                                                            part.IsMouseOver = false;
                                                            if (OnOffsetBarPartLeave != null)
                                                            {
                                                                OnOffsetBarPartLeave(offsetBar, part);
                                                            }
                                                            Invalidate();
                                                        }
                                                    }
                                                    else
                                                    {
                                                        this.mousePosition.X = e.X;
                                                        this.mousePosition.Y = e.Y;
                                                        this.mousePosition.OffsetNegative(GetRenderOffset());
                                                        // A part without resize handles is hovered only when
                                                        // its path has more than two points and contains the
                                                        // cursor.
                                                        if (part.Path.PointCount > 2 && part.Path.IsVisible(this.mousePosition.X, this.mousePosition.Y))
                                                        {
                                                            this.IsMouseOverOffsetBarPart = true;
                                                            tempMouseOOB = true;
                                                            if (part.IsMouseOver == false)
                                                            {
                                                                if (part.ChangeCursorOnPartEnter)
                                                                {
                                                                    this.Cursor = Cursors.Hand;
                                                                }
                                                                part.IsMouseOver = true;
                                                                part.TooltipStartPoint = new PointF(this.mousePosition.X, this.mousePosition.Y);
                                                                if (OnOffsetBarPartEnter != null)
                                                                {
                                                                    OnOffsetBarPartEnter(offsetBar, part);
                                                                }
                                                                Invalidate();
                                                            }
                                                        }
                                                        else if (part.IsMouseOver)
                                                        {
                                                            if (!tempMouseOOB)
                                                            {
                                                                this.Cursor = Cursors.Default;
                                                            }
                                                            part.IsMouseOver = false;
                                                            if (OnOffsetBarPartLeave != null)
                                                            {
                                                                OnOffsetBarPartLeave(offsetBar, part);
                                                            }
                                                            Invalidate();
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
                // Replaces any true values set for handle hovers during the scan, so the flag
                // reflects body hovers only.
                this.IsMouseOverOffsetBarPart = tempMouseOOB;
            }

            // The end marker and the line's second point follow the mouse. Their local positions
            // are recomputed here, so the line is drawn at the new point.
            if (IsMeasuring)
            {
                PointLatLng point = FromLocalToLatLng(e.X, e.Y);
                markerEndMeasure.Position = point;
                measureLine.Points[1] = point;
                UpdateMarkerLocalPosition(markerEndMeasure);
                UpdateRouteLocalPosition(measureLine);

                // The distance is in kilometres. Under 1 km it is shown in metres with one
                // decimal, otherwise in kilometres with two. Example: 0.4567 km shows "Distanz:
                // 456.7 m" and 2.3456 km shows "Distanz: 2.35 km", with a comma in cultures that
                // use one.
                double dist = measureLine.Distance;
                if (dist < 1.0)
                {
                    dist = dist * 1000; // Angabe in Metern
                    this.markerStartMeasure.ToolTipText = String.Format("Distanz: {0:0.0} m", dist);
                }
                else
                {
                    this.markerStartMeasure.ToolTipText = String.Format("Distanz: {0:0.00} km", dist);
                }
            }

            if (LeftMouseSelection && e.Button == MouseButtons.Left)
            {
                // A new free rectangle runs from the press point to the mouse in any direction.
                // Example: a start at (48.2, 16.3) and the mouse at (48.1, 16.5) give top 48.2,
                // left 16.3, about 0.2 wide and 0.1 high.
                if (isSelectingArea && !selectionStart.IsEmpty)
                {
                    selectionEnd = FromLocalToLatLng(e.X, e.Y);

                    // The rectangle is top latitude, left longitude, width in longitude and height
                    // in latitude, which works whichever way the drag went.
                    double minLng = Math.Min(selectionStart.Lng, selectionEnd.Lng);
                    double maxLat = Math.Max(selectionStart.Lat, selectionEnd.Lat);
                    double maxLng = Math.Max(selectionStart.Lng, selectionEnd.Lng);
                    double minLat = Math.Min(selectionStart.Lat, selectionEnd.Lat);

                    SelectedArea = new RectLatLng(maxLat, minLng, maxLng - minLng, maxLat - minLat);
                }
                else if (bMoveSelection)
                {
                    PointLatLng point = FromLocalToLatLng(e.X, e.Y);

                    // Both corners shift by the mouse's lat/lng change since the previous event.
                    // selectionMoveStart then takes the new position, so the next step adds only
                    // the new change.
                    double latDif = point.Lat - selectionMoveStart.Lat;
                    double lngDif = point.Lng - selectionMoveStart.Lng;

                    selectionStart.Lat += latDif;
                    selectionStart.Lng += lngDif;

                    selectionEnd.Lat += latDif;
                    selectionEnd.Lng += lngDif;


                    double minLng = Math.Min(selectionStart.Lng, selectionEnd.Lng);
                    double maxLat = Math.Max(selectionStart.Lat, selectionEnd.Lat);
                    double maxLng = Math.Max(selectionStart.Lng, selectionEnd.Lng);
                    double minLat = Math.Min(selectionStart.Lat, selectionEnd.Lat);

                    selectionMoveStart = point;

                    SelectedArea = new RectLatLng(maxLat, minLng, maxLng - minLng, maxLat - minLat);
                }
                else if (bSizeSelection)
                {
                    // Free resize: a hovered corner takes the mouse point, and a hovered edge
                    // takes only the mouse's latitude or longitude. The result is rebuilt with Min
                    // and Max, so dragging an edge past the opposite one flips the rectangle
                    // instead of giving it a negative size, and the corners are stored back
                    // normalised.
                    PointLatLng topLeft = SelectedArea.LocationTopLeft;
                    PointLatLng rightBottom = SelectedArea.LocationRightBottom;
                    PointLatLng point = FromLocalToLatLng(e.X, e.Y);

                    switch (selectionSizeMode)
                    {
                        case SelectionSizeMode.TopLeft:
                            topLeft = point;
                            break;
                        case SelectionSizeMode.TopRight:
                            topLeft.Lat = point.Lat;
                            rightBottom.Lng = point.Lng;
                            break;
                        case SelectionSizeMode.BottomLeft:
                            topLeft.Lng = point.Lng;
                            rightBottom.Lat = point.Lat;
                            break;
                        case SelectionSizeMode.BottomRight:
                            rightBottom = point;
                            break;
                        case SelectionSizeMode.Top:
                            topLeft.Lat = point.Lat;
                            break;
                        case SelectionSizeMode.Right:
                            rightBottom.Lng = point.Lng;
                            break;
                        case SelectionSizeMode.Bottom:
                            rightBottom.Lat = point.Lat;
                            break;
                        case SelectionSizeMode.Left:
                            topLeft.Lng = point.Lng;
                            break;
                        default:
                            break;
                    }

                    double minLng = Math.Min(topLeft.Lng, rightBottom.Lng);
                    double maxLat = Math.Max(topLeft.Lat, rightBottom.Lat);

                    double maxLng = Math.Max(topLeft.Lng, rightBottom.Lng);
                    double minLat = Math.Min(topLeft.Lat, rightBottom.Lat);

                    selectionStart = new PointLatLng(maxLat, minLng);
                    selectionEnd = new PointLatLng(minLat, maxLng);

                    SelectedArea = new RectLatLng(maxLat, minLng, maxLng - minLng, maxLat - minLat);
                }
            }
            else
            {
                if (bAllowPDFSel)
                {
                    if (e.Button == MouseButtons.Left)
                    {
                        #region selectionmode
                        // While the left button is held in page mode, a pending new selection
                        // takes priority, then a move, then a resize.
                        if (bSelectionMode && !selectionStart.IsEmpty)
                        {
                            PointLatLng point = FromLocalToLatLng(e.X, e.Y);
                            // GetRestrainedPoint keeps the mouse's horizontal position and derives
                            // the vertical one from the page ratio, so the rectangle always has
                            // the printable page's shape.
                            selectionEnd = GetRestrainedPoint(selectionStart, point, false);

                            double minLng = Math.Min(selectionStart.Lng, selectionEnd.Lng);
                            double maxLat = Math.Max(selectionStart.Lat, selectionEnd.Lat);
                            double maxLng = Math.Max(selectionStart.Lng, selectionEnd.Lng);
                            double minLat = Math.Min(selectionStart.Lat, selectionEnd.Lat);

                            SelectedArea = new RectLatLng(maxLat, minLng, maxLng - minLng, maxLat - minLat);
                        }
                        #endregion
                        #region move selection
                        else if (bMoveSelection)
                        {
                            PointLatLng point = FromLocalToLatLng(e.X, e.Y);

                            // Same whole-rectangle shift as in free mode. The page ratio is kept
                            // because both corners move by the same amounts.
                            double latDif = point.Lat - selectionMoveStart.Lat;
                            double lngDif = point.Lng - selectionMoveStart.Lng;

                            selectionStart.Lat += latDif;
                            selectionStart.Lng += lngDif;

                            selectionEnd.Lat += latDif;
                            selectionEnd.Lng += lngDif;

                            double minLng = Math.Min(selectionStart.Lng, selectionEnd.Lng);
                            double maxLat = Math.Max(selectionStart.Lat, selectionEnd.Lat);
                            double maxLng = Math.Max(selectionStart.Lng, selectionEnd.Lng);
                            double minLat = Math.Min(selectionStart.Lat, selectionEnd.Lat);

                            selectionMoveStart = point;
                            SelectedArea = new RectLatLng(maxLat, minLng, maxLng - minLng, maxLat - minLat);
                        }
                        #endregion
                        #region size selection
                        else if (bSizeSelection)
                        {
                            // Ratio-locked resize: the corner opposite the dragged side is the
                            // anchor, and GetRestrainedPoint places the moving corner. Top and
                            // Bottom pass restrainHeight true, so the mouse sets the height and
                            // the width grows to the right of the anchor. Left and Right behave
                            // like the TopLeft and BottomRight corners.
                            PointLatLng topLeft = SelectedArea.LocationTopLeft;
                            PointLatLng rightBottom = SelectedArea.LocationRightBottom;
                            PointLatLng point = FromLocalToLatLng(e.X, e.Y);
                            PointLatLng ws1 = PointLatLng.Empty;
                            PointLatLng ws2 = PointLatLng.Empty;

                            switch (selectionSizeMode)
                            {
                                case SelectionSizeMode.TopLeft:
                                    topLeft = GetRestrainedPoint(rightBottom, point, false);
                                    break;
                                case SelectionSizeMode.TopRight:
                                    // For TopRight the bottom-left corner is the anchor, and the
                                    // returned point supplies the new top latitude and right
                                    // longitude.
                                    ws1 = new PointLatLng(rightBottom.Lat, topLeft.Lng);

                                    ws2 = GetRestrainedPoint(ws1, point, false);

                                    topLeft.Lat = ws2.Lat;
                                    rightBottom.Lng = ws2.Lng;
                                    break;
                                case SelectionSizeMode.BottomLeft:
                                    // For BottomLeft the top-right corner is the anchor, and the
                                    // returned point supplies the new left longitude and bottom
                                    // latitude.
                                    ws1 = new PointLatLng(topLeft.Lat, rightBottom.Lng);

                                    ws2 = GetRestrainedPoint(ws1, point, false);

                                    topLeft.Lng = ws2.Lng;
                                    rightBottom.Lat = ws2.Lat;
                                    break;
                                case SelectionSizeMode.BottomRight:
                                    rightBottom = GetRestrainedPoint(topLeft, point, false);
                                    break;
                                case SelectionSizeMode.Top:
                                    ws1 = new PointLatLng(rightBottom.Lat, topLeft.Lng);
                                    ws2 = GetRestrainedPoint(ws1, point, true);
                                    topLeft.Lat = ws2.Lat;
                                    rightBottom.Lng = ws2.Lng;
                                    break;
                                case SelectionSizeMode.Right:
                                    rightBottom = GetRestrainedPoint(topLeft, point, false);
                                    break;
                                case SelectionSizeMode.Bottom:
                                    rightBottom = GetRestrainedPoint(topLeft, point, true);
                                    break;
                                case SelectionSizeMode.Left:
                                    topLeft = GetRestrainedPoint(rightBottom, point, false);
                                    break;
                                default:
                                    break;
                            }

                            double minLng = Math.Min(topLeft.Lng, rightBottom.Lng);
                            double maxLat = Math.Max(topLeft.Lat, rightBottom.Lat);

                            double maxLng = Math.Max(topLeft.Lng, rightBottom.Lng);
                            double minLat = Math.Min(topLeft.Lat, rightBottom.Lat);

                            selectionStart = new PointLatLng(maxLat, minLng);
                            selectionEnd = new PointLatLng(minLat, maxLng);

                            SelectedArea = new RectLatLng(maxLat, minLng, maxLng - minLng, maxLat - minLat);
                        }
                        #endregion
                    }
                    else // change cursor if mouse at the corners
                    {
                        if (!SelectedArea.IsEmpty)
                        {
                            // With no button pressed, the cursor is compared with 6 px bands
                            // around the selection's corners and edges, corners first. The first
                            // match sets the cursor shape and selectionSizeMode, which the next
                            // mouse down turns into a resize. Example: a top-left corner at (100,
                            // 50) gives a box covering x 94 to 105 and y 44 to 55.
                            int radius = 6;

                            Point point1 = new((int)FromLatLngToLocal(SelectedArea.LocationTopLeft).X, (int)FromLatLngToLocal(SelectedArea.LocationTopLeft).Y);
                            Rectangle rec1 = new(point1.X - radius, point1.Y - radius, 2 * radius, 2 * radius);

                            Point point2 = new((int)FromLatLngToLocal(new PointLatLng(SelectedArea.Top, SelectedArea.Right)).X, (int)FromLatLngToLocal(new PointLatLng(SelectedArea.Top, SelectedArea.Right)).Y);
                            Rectangle rec2 = new(point2.X - radius, point2.Y - radius, 2 * radius, 2 * radius);

                            Point point3 = new((int)FromLatLngToLocal(new PointLatLng(SelectedArea.Bottom, SelectedArea.Left)).X, (int)FromLatLngToLocal(new PointLatLng(SelectedArea.Bottom, SelectedArea.Left)).Y);
                            Rectangle rec3 = new(point3.X - radius, point3.Y - radius, 2 * radius, 2 * radius);

                            Point point4 = new((int)FromLatLngToLocal(SelectedArea.LocationRightBottom).X, (int)FromLatLngToLocal(SelectedArea.LocationRightBottom).Y);
                            Rectangle rec4 = new(point4.X - radius, point4.Y - radius, 2 * radius, 2 * radius);

                            if (rec1.Contains(e.X, e.Y))
                            {
                                Cursor = Cursors.SizeNWSE;
                                selectionSizeMode = SelectionSizeMode.TopLeft;
                            }
                            else if (rec2.Contains(e.X, e.Y))
                            {
                                Cursor = Cursors.SizeNESW;
                                selectionSizeMode = SelectionSizeMode.TopRight;
                            }
                            else if (rec3.Contains(e.X, e.Y))
                            {
                                Cursor = Cursors.SizeNESW;
                                selectionSizeMode = SelectionSizeMode.BottomLeft;
                            }
                            else if (rec4.Contains(e.X, e.Y))
                            {
                                Cursor = Cursors.SizeNWSE;
                                selectionSizeMode = SelectionSizeMode.BottomRight;
                            }
                            else if (e.X > point1.X && e.X < point2.X && e.Y < point1.Y + radius && e.Y > point1.Y - radius)
                            {
                                Cursor = Cursors.SizeNS;
                                selectionSizeMode = SelectionSizeMode.Top;
                            }
                            else if (e.X > point2.X - radius && e.X < point2.X + radius && e.Y > point2.Y && e.Y < point3.Y)
                            {
                                Cursor = Cursors.SizeWE;
                                selectionSizeMode = SelectionSizeMode.Right;
                            }
                            else if (e.X > point1.X && e.X < point2.X && e.Y < point3.Y + radius && e.Y > point3.Y - radius)
                            {
                                Cursor = Cursors.SizeNS;
                                selectionSizeMode = SelectionSizeMode.Bottom;
                            }
                            else if (e.X > point1.X - radius && e.X < point1.X + radius && e.Y > point2.Y && e.Y < point3.Y)
                            {
                                Cursor = Cursors.SizeWE;
                                selectionSizeMode = SelectionSizeMode.Left;
                            }
                            else
                            {
                                // Outside every band the mode is cleared, so the next press moves
                                // the selection or does nothing instead of resizing it.
                                Cursor = Cursors.Default;
                                selectionSizeMode = SelectionSizeMode.None;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Ends drags. In LeftMouseSelection mode with the left button, it ends a new-rectangle or
        /// move drag and zooms to fit when ZoomToSelectedArea is on. Otherwise the PDF branch ends
        /// a pending new selection and a move. The measurement handling that follows applies in
        /// both cases.
        /// </summary>
        void Map_MouseUp(object sender, MouseEventArgs e)
        {
            if (LeftMouseSelection && e.Button == MouseButtons.Left)
            {
                if (isSelectingArea)
                {
                    isSelectingArea = false;
                }
                if (bMoveSelection)
                {
                    bMoveSelection = false;
                    Cursor = Cursors.Default;
                }
                // Both corners are set after a finished new rectangle, a move or a resize, so the
                // zoom to fit can follow any of these, not only a newly drawn rectangle.
                if (!selectionEnd.IsEmpty && !selectionStart.IsEmpty)
                {
                    if (!this.SelectedArea.IsEmpty && ZoomToSelectedArea)
                    {
                        this.SetZoomToFitRect(SelectedArea);
                    }
                }
            }
            else
            {
                if (bAllowPDFSel)
                {
                    #region selectionmode
                    if (bSelectionMode)
                    {
                        bSelectionMode = false;
                    }
                    #endregion

                    #region moveselection
                    if (bMoveSelection)
                    {
                        bMoveSelection = false;
                        Cursor = Cursors.Default;
                    }
                    #endregion
                }

            }


            // A Ctrl+left release starts a measurement when there is no selection, no measurement
            // is running, and nothing under the mouse is claimed by the base control or the hover
            // scan. Both points, both markers and the tooltip start at the release point. The
            // return keeps the block below from ending the measurement on the same release.
            if (_allowMeasuring && !IsMouseOverOffsetBarPart)
            {
                if (SelectedArea.IsEmpty && e.Button == MouseButtons.Left && Control.ModifierKeys == Keys.Control && !IsMeasuring && !IsDragging && !IsMouseOverMarker)
                {
                    PointLatLng point = FromLocalToLatLng(e.X, e.Y);
                    measureLine.Points[0] = point;
                    measureLine.Points[1] = point;
                    this.markerStartMeasure.Position = point;
                    this.markerStartMeasure.ToolTipText = "Distanz: 0 m";
                    this.markerEndMeasure.Position = point;
                    this.markerStartMeasure.IsVisible = true;
                    this.markerEndMeasure.IsVisible = true;
                    measureLine.IsVisible = true;
                    IsMeasuring = true;
                    return;
                }
            }

            if (_allowMeasuring)
            {
                // The next Ctrl+left release ends the measurement and fixes the end point. The
                // line and markers stay visible until a plain left click or setting AllowMeasuring
                // to false hides them.
                if (e.Button == MouseButtons.Left && Control.ModifierKeys == Keys.Control && IsMeasuring)
                {
                    PointLatLng point = FromLocalToLatLng(e.X, e.Y);
                    markerEndMeasure.Position = point;
                    measureLine.Points[1] = point;
                    IsMeasuring = false;
                }
            }
        }
        #endregion
    }

    #region EventClasses

    /// <summary>
    /// Handler signatures for the offset bar events: routeBar is the bar being scanned,
    /// routeBarPart is the part hit, and resizeType names the handle area.
    /// </summary>
    [Serializable]
    public delegate void OffsetBarPartEnter(GMapOffsetBar routeBar, GMapOffsetBarPart routeBarPart);
    [Serializable]
    public delegate void OffsetBarPartLeave(GMapOffsetBar routeBar, GMapOffsetBarPart routeBarPart);
    [Serializable]
    public delegate void OffsetBarPartResizeAreaEnter(GMapOffsetBar routeBar, GMapOffsetBarPart routeBarPart, ResizeHandleAreaType resizeType);
    [Serializable]
    public delegate void OffsetBarPartResizeAreaLeave(GMapOffsetBar routeBar, GMapOffsetBarPart routeBarPart, ResizeHandleAreaType resizeType);
    [Serializable]
    public delegate void OffsetBarPartClick(GMapOffsetBar routeBar, GMapOffsetBarPart routeBarPart, MouseEventArgs mouseEventArgs);
    #endregion EventClasses ####################

    #region Helper classes
    /// <summary>
    /// One candidate scale step for DrawScale. It holds the ground length the step represents, its
    /// label unit and per-segment label value, and its pixel length at a given ground resolution.
    /// </summary>
    public class ScaleBarSettings
    {
        public double ScaleInMeters { get; }
        public int TotalDimension { get; }
        public int PixelWidth { get; }
        public string Unit { get; }

        public ScaleBarSettings(double scaleInMeters, double groundResolution, string unit, int totalDimension)
        {
            ScaleInMeters = scaleInMeters;
            TotalDimension = totalDimension;
            // Truncated to whole pixels. Example: 250 m at 2.4 m per pixel gives 104 px, while a
            // step shorter than one pixel gives 0, which DrawScale skips.
            PixelWidth = (int)(ScaleInMeters / groundResolution);
            Unit = unit;
        }
    }
    #endregion Helper classes ####################
}
