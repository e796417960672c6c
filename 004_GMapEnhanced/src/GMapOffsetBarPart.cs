using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using GMap.NET;
using GMap.NET.WindowsForms;

namespace GMapEnhanced
{
    /*
     * This part contains the classes for each offset segment that belongs to a 
     * offset bar that belongs to a route that belongs to a map overlay within the GMap
     * control.
     * 
     * Tag – You can use this property to store any extra information that you need within
     * the part class.
     * IsHitTestVisible – If set to true then this part can receive hit tests. Used to detect
     * when the mouse is touching this part of the offset bar.
     * StartGPSPoint – The GPS point of the start of the part.
     * EndGPSPoint – The GPS point of the end of the part.
     * StartIndex and EndIndex – The point indexes where this part begins within
     * the associated route instance.
     * IsVisible – If set to false then this part will not be drawn by GMap.
     * LocalStartPoint, LocalEndPoint – These point coordinates are where the route between
     * the GPS coordinates start and end points is within the current map. These are set by
     * GMap when it draws the part.
     * PreviousPart, NextPart – Pointers to the part that comes before and after this part in the
     * offset bar. Originally there were no pointers to other parts but when I implemented the
     * editable offset bar part rectangles I needed some way of attaching the adjacent parts to
     * each other so that when a user drags the edge of the part I know which part(s) to update
     * the start (PreviousPart) or end (NextPart) GPS. Note that these pointers are not used if
     * DrawUsingRouteConnectedEndPoints is set to true since the previous part’s EndGPSPoint
     * and LocalEndPoint will always be the same as this part’s StartGPSPoint and
     * LocalStartPoint, and vice versa. They are set internally by the OffsetBar class when
     * has its Parts List changed.
     * LocalResizeHandleRectangle – This rectangle is the area in the client to draw the resize
     * handle when the mouse is over the part and it is visible.
     * LocalResizeHandleStartArea, LocalResizeHandleEndArea – These rectangles are used
     * to figure out if the mouse is hitting either the start or end of the offset bar part on certain
     * mouse events.
     * LocalPathCenterPoint – Rough calculation of where to draw the text on screen within the
     * hidden path.
     * LocalTextStartPoint – The starting point for the text coordinates calculated the last time
     * the bar was drawn. Useful for checking if the bar has moved or changed in zoom level.
     * AutoScaleFont – If set to true then the last AutoScaleTextFont will be used if the text is
     * too long for the width of the path.
     * AutoScaleTextFont – This is the latest font generated when the text is too long for the
     * bar’s width. It uses this font until the text is a lesser length or the bar changes zoom.
     * ResizeHandleWidth – The resize handle drawing rectangle’s width and height.
     * ForceDrawStartResizeHandle – If set to true the part’s resize handle will be drawn at the
     * beginning of this part when the map visibility of the bar changes even if it is not visible on
     * the map. If the resize handle is visible at the end of a part then the resize handle start
     * method will not be used.
     * ForceDrawEndResizeHandle – If set to true the part’s resize handle will be drawn at the
     * end of this part when the map visibility of the bar changes even if it is not visible on the
     * map. If the resize handle is visible at the beginning of a part then the resize handle end
     * method will not be used.
     * DrawResizeHandlesOnMouseEnter – If set to true the bar part will start drawing the resize
     * handles for itself (if the start or end points of the part are within the map’s viewable
     * bounds) when the mouse enters the part; it will stop when the mouse leaves the part.
     * IsMouseOver, IsMouseOverStartResizeHandle, IsMouseOverEndResizeHandle – You
     * can read from these bool properties to see if the mouse is hovering over the part, the start
     * or end resize handle. Originally these were meant to be read-only properties but I decided
     * to make them read/write since it could be useful even if it is not meant to be.
     * LocalMiddlePoint – This is the middle of the offset bar part and it’s used to locate the text
     * in the middle of the part.
     * ToolTip – This is a class that inherits from GMapBaseToolTip.
     * ToolTipText – Is the tool tip string that can be set.
     * PenLine – The lines that make up the FillText will be drawn with this pen. You are
     * allowed to set its Color (Red = route from redpath: pen object) and Width (34 =
     * route from redpath: pen object) properties but in this demo I only set the comparable
     * BrushFill property (Red = route from redpath: brush object) as GMapOverlayEnhanced
     * will set the respective pen for you so it always matches the fill color.
     * PenOutline – This pen will be used to draw the outline of the offset bar part.
     * PenResizeHandleOutline – This pen will be used to draw the resize handle outline.
    
     * BrushFill – The part of the bar that holds the text will be filled in with this brush. If
     * BrushFill is of class SolidBrush then its Color property will always match PenLine’s
     * Color. If BrushFill is a HatchBrush
     * the foreground color is applied as that brush’s color and its background color will be set
     * to Color.Transparent.
     * BrushResizeHandle – If the resize handle needs to be drawn this brush will be used.
     * ToolTipMode – Used to configure when the tooltip should be shown. 
     * TextFont – The font to be used with the text.
     * TextBrush – Is the brush used to fill in the text. The default is Black.
     */
    public class GMapOffsetBarPart : IDisposable
    {
        #region Properties

        #region Private Properties

        // constructor parameters need to be stored to use with adjacent part logic
        private PointLatLng pStart;
        /// <summary>
        /// Filled in by the route's SetStartEnd call whenever StartGPSPoint or EndGPSPoint changes,
        /// so it holds the default until one of those setters runs with a new value.
        /// </summary>
        public PointLatLng MiddleGPSPoint;
        /// <summary>
        /// The constructor stores start and end straight into these fields, bypassing the setters,
        /// so StartIndex and EndIndex come only from the from/to arguments and MiddleIndex stays 0
        /// until a setter runs.
        /// </summary>
        private PointLatLng pEnd;
        public Rectangle LocalResizeHandleStartArea;
        public Rectangle LocalResizeHandleEndArea;
        private String _text;                 // text for the bar
        private Brush _textBrush;             // text's brush
        private bool bAutoscaleFont;
        public PointF TooltipStartPoint;
        private GraphicsPath _path;           // measurements and pathing
        private bool _isMouseOver;
        private bool _isMouseOverResizeHandleStart;
        private bool _isMouseOverResizeHandleEnd;
        public MarkerTooltipMode ToolTipMode = MarkerTooltipMode.OnMouseOver;
        public GMapToolTipOffsetBar ToolTip;
        private String toolTipText;
        private GMapOffsetBar bar;
        /// <summary>
        /// When the text is too long for the part then a new font will be generated for
        /// drawing that is smaller and this is the instance set to the new font if it is
        /// needed until the next time the zoom value changes.
        /// </summary>
        public Font AutoScaleTextFont;

        #endregion


        #region Public Properties

        /// <summary>
        /// Allows the developer to set custom attributes onto the part.
        /// For example if the part is part of a Route and is a special Start or End part like at
        /// Berkeley but in the middle of a route then it could have an enum like “Start” or
        /// “EndPoint” and in the drawing functions the text could be different or the part could be
        /// re-located so that only half of the part is drawn.
        /// </summary>
        public object Tag { get; set; }
        /// <summary>
        /// Extra slots like Tag, but Dispose clears only Tag, so whatever these hold keeps its
        /// reference after disposal.
        /// </summary>
        public object Tag2 { get; set; }
        public object Tag3 { get; set; }
        /// <summary>
        /// Is the mouse hit check taken into account?
        /// </summary>
        public bool IsHitTestVisible { get; set; }
        /// <summary>
        /// Should we skip drawing this offset part?
        /// </summary>
        public bool IsVisible { get; set; }
        /// <summary>
        /// Where this part is located in the PointList that belongs
        /// to the parent route.
        /// </summary>
        public int StartIndex { get; set; }
        /// <summary>
        /// Set only by the GPS point setters from the route lookup; the constructors never assign
        /// it.
        /// </summary>
        public int MiddleIndex { get; set; }
        public int EndIndex { get; set; }
        /// <summary>
        /// If set lets you change the position of the point where this part starts
        /// in the route this part belongs to.
        /// </summary>
        public PointLatLng StartGPSPoint
        {
            get
            {
                return pStart;
            }
            set
            {
                // Assigning the same point again skips the route lookup, so the indexes are
                // recomputed only on a real change.
                if (value != pStart)
                {
                    pStart = value;
                    int indexResultStart = -1;
                    int indexResultEnd = -1;
                    int indexMiddle = -1;		// points need to be updated
                    PointLatLng routePointStart = new PointLatLng();
                    PointLatLng routePointEnd = new PointLatLng();
                    // Needs bar and bar.Route to be set, so this setter throws if the part was
                    // built with a null bar. The route start/end points returned here are thrown
                    // away; only the middle point and the three indexes are kept.
                    bar.Route.SetStartEnd(
                        pStart,
                        pEnd,
                        ref routePointStart,
                        ref routePointEnd,
                        ref MiddleGPSPoint,
                        ref indexResultStart,
                        ref indexResultEnd,
                        ref indexMiddle,
                        bar.BarPosition,
                        false);

                    // All three indexes are overwritten together, including any -1 the lookup
                    // leaves in place, so they always describe the same lookup.
                    StartIndex = indexResultStart;
                    MiddleIndex = indexMiddle;
                    EndIndex = indexResultEnd;
                }
            }
        }
        
        /// <summary>
        /// If set lets you change the position of the point where this part ends
        /// in the route this part belongs to.
        /// </summary>
        public PointLatLng EndGPSPoint
        {
            get
            {
                return pEnd;
            }
            set
            {
                // Same guard as the start setter: an unchanged point leaves the indexes and
                // MiddleGPSPoint as they were.
                if (value != pEnd)
                {
                    pEnd = value;

                    int indexResultStart = -1;
                    int indexResultEnd = -1;
                    int indexMiddle = -1;		// points need to be updated
                    PointLatLng routePointStart = new PointLatLng();
                    PointLatLng routePointEnd = new PointLatLng();
                    // Both ends are always passed together, so moving one end still recomputes the
                    // indexes for the whole part.
                    bar.Route.SetStartEnd(
                        pStart,
                        pEnd,
                        ref routePointStart,
                        ref routePointEnd,
                        ref MiddleGPSPoint,
                        ref indexResultStart,
                        ref indexResultEnd,
                        ref indexMiddle,
                        bar.BarPosition,
                        false);

                    StartIndex = indexResultStart;
                    MiddleIndex = indexMiddle;
                    EndIndex = indexResultEnd;
                }
            }
        }
        /// <summary>
        /// The map client x,y coordinate display info of where the route starts.
        /// </summary>
        public GPoint LocalStartPoint { get; set; }
        /// <summary>
        /// The map client x,y coordinate display info of where the route ends.
        /// </summary>
        public GPoint LocalEndPoint { get; set; }
        /// <summary>
        /// Where the middle of the part would be if only the fill text is drawn and
        /// the middle point is where the string would be centered horizontally. This
        /// point info is based off the measurement of text and is used to locate the
        /// FillText variable to be drawn on the client so that it is inside a border
        /// wrapped around it.
        /// </summary>
        internal GPoint LocalMiddlePoint { get; set; }
        /// <summary>
        /// Width of the rectangles that make up the start/end resize handle areas.
        /// </summary>
        public int ResizeHandleWidth
        {
            get
            {
                return intRectWidth;
            }
            set
            {
                // Changing the width resizes both handle areas at once but keeps their X and Y, so
                // the handles stay square with their top-left corner where it was.
                intRectWidth = value;

                // update the square rectangles
                this.LocalResizeHandleStartArea.Width = this.intRectWidth;
                this.LocalResizeHandleStartArea.Height = this.intRectWidth;
                this.LocalResizeHandleEndArea.Width = this.intRectWidth;
                this.LocalResizeHandleEndArea.Height = this.intRectWidth;
            }
        }
        /// <summary>
        /// If set then the start resize handle of the part will always be drawn
        /// when GMap.NET updates the display in UpdateRouteLocalPostion().
        /// If the end of this offset part has a resize handle drawn at the end
        /// then the start resize handle will not be drawn.
        /// </summary>
        public bool ForceDrawStartResizeHandle { get; set; }
        /// <summary>
        /// If set then the end resize handle of the part will always be drawn
        /// when GMap.NET updates the display in UpdateRouteLocalPostion().
        /// If the end of this offset part has a resize handle drawn at the start
        /// then the end resize handle will not be drawn.
        /// </summary>
        public bool ForceDrawEndResizeHandle { get; set; }
        /// <summary>
        /// If set to true then GMap.NET will draw the parts resize handle(s) when
        /// UpdateRouteLocalPosition() is called if this part is visible and the 
        /// x,y start/end client points are not outside the viewable area of the map.
        /// </summary>
        public bool SupportResizeHandles { get; set; }
        /// <summary>
        /// If set then when the mouse moves position to within the part as long
        /// as the start or end of the part is within the map's client drawing range
        /// the start and/or end resize handle areas will be drawn. If the handle
        /// is drawn and the mouse goes outside of the rectangle that bounds the
        /// part's area then the handle(s) will be erased automatically.
        /// </summary>
        public bool DrawResizeHandlesOnMouseEnter { get; set; }
        /// <summary>
        /// If set then when the mouse is on the part rectangle and the mouse actions belong
        /// to this class the cursor on screen is changed. This is usually the cross-hatch
        /// move icon.
        /// </summary>
        public bool ChangeCursorOnPartEnter { get; set; }
        /// <summary>
        /// These properties are used to find the preceding and following parts when you
        /// drag the start and/or end of a bar part and to move the adjacent part end/
        /// start at the same time in order to allow you to chain the parts together in an
        /// offset bar. It also hides part segments that are the same GPS lat/lng due to the
        /// end points of the parts being connected to the start/end points of other parts.
        /// The offset bar class will take care of setting these pointers and updating the
        /// part point setters when they are set.
        /// </summary>
        public GMapOffsetBarPart PreviousPart { get; set; }
        public GMapOffsetBarPart NextPart { get; set; }
        /// <summary>
        /// This is the Fill Text string displayed in the part when it is drawn. If the text
        /// width is less than the width of the Part's client drawing area it will hide some
        /// or all of the Fill Text. If the GMBP.AutoScaleFont = true and the string is
        /// too long then the text will have a different size font generated for it until the
        /// next time the zoom property is changed. 
        /// </summary>
        public string Text
        {
            get
            {
                return _text;
            }
            set
            {
                _text = value;
                // A first assignment of any text, even null, fills in Arial 8 and a black brush
                // when none is set, so the drawing code can rely on both being present afterwards.
                if (this.TextFont == null)
                {
                    this.TextFont = new System.Drawing.Font("Arial", 8);
                }

                if (this.TextBrush == null)
                {
                    this.TextBrush = new SolidBrush(Color.Black);
                }
            }
        }
        /// <summary>
        /// Used to draw the text on the map. By default this is a black brush.
        /// </summary>
        public Brush TextBrush
        {
            get
            {
                return _textBrush;
            }
            set
            {
                _textBrush = value;
            }
        }
        /// <summary>
        /// Is the font used to draw the fill text if autoscaling, etc.
        /// </summary>
        public Font TextFont { get; set; }
        /// <summary>
        /// If set to true then the AutoScaleTextFont is used when the text is too long
        /// for the part.
        /// </summary>
        public bool AutoScaleFont
        {
            get
            {
                return bAutoscaleFont;
            }
            set
            {
                // Switching autoscaling on or off still creates an Arial 8 fallback font if none
                // exists; the constructor's false assignment does this too, so AutoScaleTextFont
                // is never null on a new part.
                bAutoscaleFont = value;
                // use default sizes this.AutoScaleTextFont if null
                if (this.AutoScaleTextFont == null)
                {
                    AutoScaleTextFont = new Font("Arial", 8);
                }
            }
        }
        /// <summary>
        /// This is where the center of the measured path’s size is at as an approximation. This
        /// also takes the middle height if there is more than one line to draw the text within. By
        /// default this is loaded with a point half the width of the path plus the starting point’s
        /// x coordinate and the same for the y coordinate.
        /// </summary>
        public PointF LocalPathCenterPoint { get; set; }
        /// <summary>
        /// This is the starting PointF for drawing the text that is comparable to the
        /// route start point. This is used to check if the text is going to be an
        /// appropriate length for the part and route local x/y positions.
        /// It is especially useful for checking if the map has been scrolled or zoomed
        /// when the part text might have been too long. Thus the function
        /// RefreshOffsetBarVariables() will know when to re-autoscale the font to make the
        /// text fit.
        /// </summary>
        public PointF LocalTextStartPoint { get; set; }
        /// <summary>
        /// The hidden road segment between two client Points. This is where the text to
        /// be displayed will be measured and placed in a GraphicsPath instance. The
        /// GraphicsPath gets drawn using the brush colors and can be offset or
        /// truncated if too long to fit into the limits of the line width. A “part”
        /// is basically a GPS line from start to be used to draw the road of the route and this
        /// “part” also holds measurement data so we know where to put the text in the offset bar.
        /// </summary>
        public GraphicsPath Path
        {
            get
            {
                return _path;
            }
        }
        /// <summary>
        /// If set to true then this part's bounding rectangle has the mouse moved within it.
        /// Note that the route endpoints are not taken into account and the path's bounding
        /// rectangle is what is being checked by GMap.NET for the enter event to be fired.
        /// </summary>
        public bool IsMouseOver
        {
            get { return _isMouseOver; }
            set
            {
                _isMouseOver = value;
                ((GMapOverlayEnhanced)bar.Route.Overlay).MapControl.IsMouseOverOffsetBarPart = value;
            }
        }
        /// <summary>
        /// If set to true then the mouse is hovering over the resize handle rectangle for the
        /// start of the part.
        /// </summary>
        public bool IsMouseOverStartResizeHandle
        {
            get { return _isMouseOverResizeHandleStart; }
            set
            {
                _isMouseOverResizeHandleStart = value;
                ((GMapOverlayEnhanced)bar.Route.Overlay).MapControl.IsMouseOverOffsetBarPart = value;
            }
        }
        /// <summary>
        /// If set to true then the mouse is hovering over the resize handle rectangle for the
        /// end of the part.
        /// </summary>
        public bool IsMouseOverEndResizeHandle
        {
            get { return _isMouseOverResizeHandleEnd; }
            set
            {
                _isMouseOverResizeHandleEnd = value;
                ((GMapOverlayEnhanced)bar.Route.Overlay).MapControl.IsMouseOverOffsetBarPart = value;
            }
        }
        /// <summary>
        /// This is the color and size of the pen that is used to draw the route's
        /// outline within the offset bar area. In this demo the "Size" property cannot
        /// be changed but you can change the "Color" property which will synchronize
        /// the fill color of the BrushFill to match the Route color.
        /// In the GMapEnhancedDemo when you choose the column Color: the cell
        /// in the datagrid it both affects the route color and the PenLine's Color
        /// property. Then the BrushFill's Color property if it is a SolidBrush.
        /// </summary>
        public Pen PenLine { get; set; }
        /// <summary>
        /// The color and size of this pen determines how the outline of the part bounding
        /// border and resize handle is going to look. This can be a dash, etc.
        /// </summary>
        public Pen PenOutline { get; set; }
        /// <summary>
        /// This is the big thick offset rectangle the route will be drawn inside of when it
        /// is rendered to the overlay in GMap.NET. In this demo only the Color property
        /// of SolidBrush can be used; it will set the PenLine's Color property to match
        /// the same color since the route will use the PenLine to draw the road. This
        /// enforces the offset bar to have its fill color "part of" the route's overall color.
        /// In GMapEnhancedDemo transparency and dashed lines are not used nor is the
        /// Hatch feature of a GDI HatchBrush.
        /// </summary>
        public Brush BrushFill { get; set; }
        /// <summary>
        /// Returns Color.Empty or either the BrushFill = brush parameter’s SolidBrush Color or
        /// the HatchBrush foreground color so it can be read by the datagrid cell
        /// automatically.
        /// </summary>
        public Color BrushFillColor
        {
            get
            {
                Color c = Color.Empty;
                // Any other brush type reports Color.Empty.
                if (BrushFill is SolidBrush)
                {
                    c = ((SolidBrush)BrushFill).Color;
                }
                else if (BrushFill is HatchBrush)
                {
                    c = ((HatchBrush)BrushFill).ForegroundColor;
                }

                return c;
            }
            set
            {
                // A SolidBrush is recoloured in place. A HatchBrush cannot be recoloured, so it is
                // replaced with the same hatch style, the new foreground colour and a transparent
                // background, and the old brush is not disposed here.
                if (BrushFill is SolidBrush)
                {
                    ((SolidBrush)BrushFill).Color = value;
                }
                else if (BrushFill is HatchBrush)
                {
                    BrushFill = new HatchBrush(((HatchBrush)BrushFill).HatchStyle, value, Color.Transparent);
                }

                // PenLine always takes the new colour, even when the fill is neither solid nor
                // hatched, which keeps the route line matched to the bar fill.
                PenLine.Color = value;
            }
        }
        /// <summary>
        /// The pen that will always be used to draw the outline of a part's resize handle
        /// on the map's overlay.
        /// </summary>
        public Pen PenResizeHandleOutline { get; set; }
        /// <summary>
        /// The brush that will always be used to draw the part's resize handle. This handle
        /// is the area that a part's start and/or end points of the offset route bar are
        /// used to resize the bar to the left and right in an effort to re-position either the
        /// start and/or end sides of the part with regards to the route that the part belongs
        /// to.
        /// </summary>
        public SolidBrush BrushResizeHandle { get; set; }
        /// <summary>
        /// This is a tooltip derived from GMapBaseToolTip
        /// </summary>
        public string ToolTipText
        {
            get
            {
                return toolTipText;
            }
            set
            {
                // The tooltip object is created the first time the text is set, so a part that
                // never gets tooltip text has no tooltip to render.
                if (ToolTip == null)
                {
                    ToolTip = new GMapToolTipOffsetBar(this);
                }
                toolTipText = value;
            }
        }
        /// <summary>
        /// Underlying pointer to the offset bar class that owns this part.
        /// </summary>
        public GMapOffsetBar OffsetBarParent
        {
            get
            {
                return bar;
            }
        }

        #endregion

        #endregion


        #region Constructors

        /// <summary>
        /// Private width variable that defines the resize handle squares' dimensions.
        /// </summary>
        private int intRectWidth = 16;
        /// <summary>
        /// Minimal constructor.
        /// </summary>
        /// <param name="b">The parent offset bar class instance.</param>
        /// <param name="start">The gps starting coordinate.</param>
        /// <param name="end">The gps ending coordinate.</param>
        /// <param name="from">The point index the gps Start is at in the route's point list.</param>
        /// <param name="to">The point index the gps End is at in the route's point list.</param>
        public GMapOffsetBarPart(GMapOffsetBar b, PointLatLng start, PointLatLng end, int from, int to)
        {
            this.bar = b;

            this.pStart = start;
            this.pEnd = end;

            this.StartIndex = from;
            this.EndIndex = to;

            // by default it is a 1 width black border
            this.PenOutline = new Pen(Color.Black);
            // by default it is a blue body
            this.BrushFill = new SolidBrush(Color.Blue);
            // by default it is a 1 width blue pen
            this.PenLine = new Pen(Color.Blue);

            // by default it is a semi-transparent white handle
            this.BrushResizeHandle = new SolidBrush(Color.FromArgb(180, Color.White));
            // by default it is 1 width black border
            this.PenResizeHandleOutline = new Pen(Color.Black);

            // Created here so Path is never null before drawing; Dispose sets it back to null.
            this._path = new GraphicsPath();
            // do not scale text by default
            this.AutoScaleFont = false;

            // do not take mouse hits into account by default
            this.IsHitTestVisible = false;
            // Parts are drawn by default but ignore the mouse until IsHitTestVisible is switched
            // on.
            this.IsVisible = true;

            // initialize basic variables
            this.LocalResizeHandleStartArea = new Rectangle(0, 0, this.intRectWidth, this.intRectWidth);
            this.LocalResizeHandleEndArea = new Rectangle(0, 0, this.intRectWidth, this.intRectWidth);
        }
        /// <summary>
        /// Constructor with Text
        /// </summary>
        /// <param name="b">The parent offset bar class instance.</param>
        /// <param name="start">The gps starting coordinate.</param>
        /// <param name="end">The gps ending coordinate.</param>
        /// <param name="from">The point index the gps Start is at in the route's point list.</param>
        /// <param name="to">The point index the gps End is at in the route's point list.</param>
        /// <param name="text">The string text to display within the part.</param>
        public GMapOffsetBarPart(GMapOffsetBar b, PointLatLng start, PointLatLng end, int from, int to, string text)
            : this(b, start, end, from, to)
        {
            this.Text = text;
        }
        /// <summary>
        /// Constructor with Text, Font
        /// </summary>
        /// <param name="b">The parent offset bar class instance.</param>
        /// <param name="start">The gps starting coordinate.</param>
        /// <param name="end">The gps ending coordinate.</param>
        /// <param name="from">The point index the gps Start is at in the route's point list.</param>
        /// <param name="to">The point index the gps End is at in the route's point list.</param>
        /// <param name="text">The string text to display within the part.</param>
        /// <param name="font">The font to use to display the text. The default is system font Arial size 8.</param>
        public GMapOffsetBarPart(GMapOffsetBar b, PointLatLng start, PointLatLng end, int from, int to, string text, Font font)
            : this(b, start, end, from, to, text)
        {
            if (font != null)
                this.TextFont = font;
        }

        #endregion


        private bool disposed = false;
        public void Dispose()
        {
            if (!disposed)
            {
                // Set first so that a second call does nothing, even though the text setter run
                // below would otherwise create a new default font and brush.
                disposed = true;

                this.Tag = null;

                if (this.AutoScaleTextFont != null)
                {
                    this.AutoScaleTextFont.Dispose();
                    this.AutoScaleTextFont = null;
                }

                if (this.BrushFill != null)
                {
                    this.BrushFill.Dispose();
                    this.BrushFill = null;
                }

                if (this.BrushResizeHandle != null)
                {
                    this.BrushResizeHandle.Dispose();
                    this.BrushResizeHandle = null;
                }

                if (this._path != null)
                {
                    this._path.Dispose();
                    this._path = null;
                }

                if (this.PenLine != null)
                {
                    this.PenLine.Dispose();
                    this.PenLine = null;
                }

                if (this.PenOutline != null)
                {
                    this.PenOutline.Dispose();
                    this.PenOutline = null;
                }

                if (this.PenResizeHandleOutline != null)
                {
                    this.PenResizeHandleOutline.Dispose();
                    this.PenResizeHandleOutline = null;
                }

                // With TextFont and TextBrush still set, the setter's null checks do not fire, so
                // no new defaults are allocated here.
                this.Text = null;
                if (this.TextBrush != null)
                {
                    this.TextBrush.Dispose();
                    this.TextBrush = null;
                }

                if (this.TextFont != null)
                {
                    this.TextFont.Dispose();
                    this.TextFont = null;
                }

                if (this.ToolTip != null)
                {
                    // Cleared before disposing the tooltip so the render loops, which require
                    // non-empty tooltip text, skip this part.
                    this.toolTipText = null;

                    this.ToolTip.Dispose();
                    this.ToolTip = null;
                }
            }
        }
   }
}
