/*
 * Provides a rectangle polygon on a map that the user can draw, resize, move and rotate in edit
 * mode, using four corner circle markers and one rotation handle. Each corner is held twice: in
 * the polygon's Points and in the markers of lstMarkers, where indices 0–3 match Points 0–3 and
 * index 4 is the rotation handle. Each operation first positions the markers, then copies them
 * into Points, and then asks the map to recompute local positions and refresh. Width, height,
 * centre and angle are kept in fields, so a rotated rectangle can always be rebuilt from its
 * axis-aligned form around the centre. The polygon must be added to an overlay and Inititalize
 * called before EditMode, RotationAngle or the setter methods are used. MouseDown picks one
 * gesture mode, MouseMove applies it, and MouseUp ends it and snapshots marker positions.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using GMap.NET;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using GMapEnhanced;
using GMapEnhanced.Properties;

namespace GMap.NET.WindowsForms
{
    // alle 4 Circles plus Point in der Mitte zeichnen
    // Mouse Events, muss man bestimmen welcher Circle hovered ist
    // liste von Circles inkl das Center
    // abfrage bei MouseMove ob im Umkreis eines Circles
    // Circle in active Circle setzen
    // Wenn Mouse pressed Event mit Circle auslösen, die Circle bewegen
    // wenn Circle bewegt wird, andere Circles updaten und so auch Polygon
    public class GMapPolygonRectangle : GMapPolygon
    {
        /// <summary>
        /// Stored in each marker's Tag so the enter and leave handlers know which handle the
        /// pointer is on; None means no handle is active.
        /// </summary>
        private enum MarkerPosition { TopLeft, TopRight, BottomRight, BottomLeft, Rotate, None }
        /// <summary>
        /// Set in Inititalize by casting the overlay's control; event subscriptions, coordinate
        /// conversion and refreshes all go through it.
        /// </summary>
        private GMapEnhanced.Map map;            
        private int _markerDiameter;
        private Color _markerFillColor;
        /// <summary>
        /// True while edit mode is on; only then are the mouse handlers attached and the centre dot
        /// drawn.
        /// </summary>
        private bool bEditMode;
        /// <summary>
        /// bRotating, bResizing, bMoving and bCreating are gesture modes: MouseDown sets one,
        /// MouseMove acts on it, MouseUp clears it.
        /// </summary>
        private bool bRotating;
        private bool bResizing;
        private bool bMoving;
        /// <summary>
        /// True once the rectangle has real corners; while false, a left press starts drawing a new
        /// one.
        /// </summary>
        private bool bCreated;
        private bool bCreating;
        /// <summary>
        /// Angle in degrees, measured clockwise from straight up, as computed in MouseMove;
        /// GetRotatedPoint turns points by it around PointMiddle.
        /// </summary>
        private double dRotAngle;
        /// <summary>
        /// Side lengths of the unrotated rectangle in degree units (Euclidean over Lng and Lat),
        /// not meters; SetRotatedPolygonPoints rebuilds the corners from these and PointMiddle.
        /// </summary>
        private double dWidth;
        private double dHeight;
        private SolidBrush MarkerBrush;
        /// <summary>
        /// Order is TopLeft, TopRight, BottomRight, BottomLeft, Rotate, because Inititalize calls
        /// SetupMarker in that order; code indexes this list positionally against Points.
        /// </summary>
        private List<GMapMarker> lstMarkers;
        /// <summary>
        /// Positions of the markers at the end of the last gesture; a move drag offsets from these
        /// rather than from the current positions, so SetPreviousPositions must run after every
        /// gesture.
        /// </summary>
        private List<PointLatLng> lstMarkersPrevPos;
        private GMapMarker activeMarker;
        private MarkerPosition activePos;
        /// <summary>
        /// Mouse-down point in map coordinates: the fixed corner while drawing and the reference
        /// point for the offset while moving.
        /// </summary>
        private PointLatLng clickStartPos;

        private Cursor CursorRotate;

        /// <summary>
        /// Centre of the rectangle and pivot of every rotation; refreshed by SetMiddlePos after
        /// corners change.
        /// </summary>
        private PointLatLng PointMiddle;
        private GMapMarkerCircle MarkerTopLeft;
        private GMapMarkerCircle MarkerTopRight;
        private GMapMarkerCircle MarkerBottomRight;
        private GMapMarkerCircle MarkerBottomLeft;
        private GMapMarkerCircle MarkerRotation;

        /// <summary>
        /// Raised with width and height in meters during resize and create drags, and after
        /// SetMiddlePosAndSize and SetSize.
        /// </summary>
        public event GMapPolygonRectangleResizeEventHandler PolygonResized;

        public bool IsCreated { get { return bCreated; } }
        /// <summary>
        /// Setting the angle redraws at once, so it needs the markers and map that Inititalize
        /// creates.
        /// </summary>
        public double RotationAngle { get { return dRotAngle; } set { dRotAngle = value; DrawRotatedRectangle(); } }
        public int MarkerDiameter
        {
            get { return _markerDiameter; }
            set
            {
                _markerDiameter = value;
                // UpdatePolygon requests a core refresh only while HoldInvalidation is false, so
                // setting it here holds back repaints while the markers change.
                map.HoldInvalidation = true;                
                foreach (GMapMarker m in lstMarkers)
                {
                    ((GMapMarkerCircle)m).CircleDiameter = _markerDiameter;
                }

                UpdatePolygon();
            }
        }
        public Color MarkerFillColor
        {
            get { return _markerFillColor; }
            set
            {
                _markerFillColor = value;                
                // During Inititalize the colour is assigned before the brush exists, so only later
                // changes reach the shared brush, and through it the recoloured corner markers.
                if (MarkerBrush != null)
                {
                    MarkerBrush.Color = _markerFillColor;
                    UpdatePolygon();
                }
            }
        }

        public bool EditMode
        {
            get { return bEditMode; }
            set
            {
                bEditMode = value;

                base.Overlay.Control.HoldInvalidation = true;
                // Before the rectangle exists the markers stay hidden even in edit mode; MouseUp
                // shows them when the first drawing ends.
                if (bCreated)
                {
                    foreach (GMapMarker m in lstMarkers)
                    {
                        m.IsVisible = bEditMode;
                    }
                }
                                               
                
                base.Overlay.Control.Refresh();                

                // Mouse gestures act only while these handlers are attached, so leaving edit mode
                // stops all drawing, resizing, moving and rotating.
                if (bEditMode)
                {
                    map.MouseDown += MouseDown;
                    map.MouseUp += MouseUp;
                    map.OnMarkerEnter += OnMarkerEnter;
                    map.MouseMove += MouseMove;                    
                    map.OnMarkerLeave += OnMarkerLeave;                    
                }
                else
                {
                    map.MouseDown -= MouseDown;
                    map.MouseUp -= MouseUp;
                    map.OnMarkerEnter -= OnMarkerEnter;
                    map.MouseMove -= MouseMove;
                    map.OnMarkerLeave -= OnMarkerLeave;
                }
            }
        }

        /// <summary>
        /// Creates a rectangle for the user to draw: four empty placeholders keep Points indexable
        /// at 0–3, and bCreated false makes the first left drag in edit mode draw it.
        /// </summary>
        public GMapPolygonRectangle(string name) : base(new List<PointLatLng>(4), name)
        {
            TypeOfProjection = ProjectionType.WebMercator;
            Points.Add(PointLatLng.Empty);
            Points.Add(PointLatLng.Empty);
            Points.Add(PointLatLng.Empty);
            Points.Add(PointLatLng.Empty);
            bCreated = false;
            CreateRotateCursor();
        }

        /// <summary>
        /// Width and height are in degrees of longitude and latitude. Example: tl (50, 8), width
        /// 0.2, height 0.1 gives tr (50, 8.2), br (49.9, 8.2), bl (49.9, 8) and middle (49.95,
        /// 8.1).
        /// </summary>
        public GMapPolygonRectangle(string name, PointLatLng tl, double width, double height) : base(new List<PointLatLng>(4), name)
        {
            TypeOfProjection = ProjectionType.WebMercator;

            // Berechnung von ubrigen drei Punkte
            PointLatLng tr = new PointLatLng(tl.Lat, tl.Lng + width);    
            PointLatLng br = new PointLatLng(tl.Lat - height, tl.Lng + width);
            PointLatLng bl = new PointLatLng(tl.Lat - height, tl.Lng);
            PointMiddle = new PointLatLng((tl.Lat + br.Lat) / 2, (tl.Lng + br.Lng) / 2);

            Points.Add(tl);
            Points.Add(tr);
            Points.Add(br);
            Points.Add(bl);

            dWidth = width;
            dHeight = height;

            bCreated = true;
            CreateRotateCursor();
        }

        private void CreateRotateCursor()
        {
            // The hotspot is the bitmap's centre, so the rotate cursor points from its middle.
            CursorRotate = GMapUtils.CreateCursor( Resources.Cursor_Rotate24,           
                        Resources.Cursor_Rotate24.Width / 2,
                        Resources.Cursor_Rotate24.Height / 2);
        }

        /// <summary>
        /// Throws unless the polygon is already in an overlay with a control. The markers start at
        /// the current Points, which for the name-only constructor are PointLatLng.Empty, and stay
        /// hidden until shown.
        /// </summary>
        public void Inititalize()
        {
            if (Overlay == null || Overlay.Control == null)
            {
                throw new System.Exception("The GMapPolygonRectangle must be added to an overlay first!");
            }

            map = (GMapEnhanced.Map)Overlay.Control;

            lstMarkers = new List<GMapMarker>(8);
            lstMarkersPrevPos = new List<PointLatLng>(8);

            // The marker list is still empty here, so this only stores the diameter; the brush is
            // created just after and handed to each marker by SetupMarker.
            MarkerDiameter = 10;
            MarkerFillColor = Color.Red;
            MarkerBrush = new SolidBrush(MarkerFillColor);                     
                        
            MarkerTopLeft = SetupMarker(Points[0], MarkerPosition.TopLeft);
            MarkerTopRight = SetupMarker(Points[1], MarkerPosition.TopRight);
            MarkerBottomRight = SetupMarker(Points[2], MarkerPosition.BottomRight);
            MarkerBottomLeft = SetupMarker(Points[3], MarkerPosition.BottomLeft);
            // The rotation handle sits at the midpoint of the top edge, the same spot SetMiddlePos
            // later keeps it on.
            MarkerRotation = SetupMarker(new PointLatLng(MarkerTopLeft.Position.Lat,
                (MarkerTopRight.Position.Lng + MarkerTopLeft.Position.Lng) / 2), MarkerPosition.Rotate);
            // The smaller green circle tells the rotation handle apart from the red corner
            // markers.
            MarkerRotation.CircleDiameter = MarkerDiameter - 2;
            MarkerRotation.FillBrush = Brushes.Green;            
        }

        /// <summary>
        /// Returns the polygon to the not-created state: markers hidden and emptied, Points
        /// emptied, angle zeroed, so the next left press in edit mode starts a new drawing.
        /// </summary>
        public void ClearPolygon() 
        {
            map.HoldInvalidation = true;
            foreach (GMapMarker m in lstMarkers)
            {
                m.IsVisible = false;
                m.Position = PointLatLng.Empty;
            }

            for (int i = 0; i < 4; i++)
            {
                Points[i] = PointLatLng.Empty;                
            }

            dRotAngle = 0;
            // Recomputes screen coordinates from the now empty Points before the refresh, so the
            // old outline is not painted again.
            map.UpdatePolygonLocalPosition(this);
            bCreated = false;


            map.Refresh();
        }

        #region Marker
        /// <summary>
        /// Adds the marker to the overlay, to lstMarkers and a matching entry to lstMarkersPrevPos,
        /// keeping all three lists in step by index.
        /// </summary>
        private GMapMarkerCircle SetupMarker(PointLatLng p, MarkerPosition pos)
        {
            GMapMarkerCircle marker = new GMapMarkerCircle(p, true);
            marker.TypeOfProjection = ProjectionType.WebMercator;
            marker.FillBrush = MarkerBrush;
            marker.IsVisible = false;
            marker.IsHitTestVisible = true;
            marker.CircleDiameter = MarkerDiameter;
            // The cursor is chosen by SetCursor from the handle's geometry, so the marker's own
            // cursor change is turned off.
            marker.ChangeCursorOnMouseEnter = false;
            marker.Tag = pos;
            Overlay.Markers.Add(marker);
            lstMarkers.Add(marker);
            lstMarkersPrevPos.Add(marker.Position);
            return marker;
        }

        private void OnMarkerEnter(GMapMarker marker)
        {
            // Other markers on the map carry no MarkerPosition tag and are ignored; while a resize
            // or rotation drag runs, the active handle is not switched when the pointer crosses
            // another marker.
            if (marker.Tag != null && marker.Tag is MarkerPosition 
                && !bResizing 
                && !bRotating)
            {
                activeMarker = marker;
                activePos = (MarkerPosition)marker.Tag;
                SetCursor(activePos);
            }
        }

        private void OnMarkerLeave(GMapMarker marker)
        {
            // Ignored during a drag, so the pointer can run ahead of the handle without ending the
            // resize or rotation.
            if (marker.Tag != null && marker.Tag is MarkerPosition 
                && !bResizing 
                && !bRotating)
            {
                map.Cursor = Cursors.Default;
                activeMarker = null; ;
                activePos = MarkerPosition.None;
            }
        }
        #endregion Marker

        #region Mouse Events           
        // ON MOUSE DOWN
        private void MouseDown(object sender, MouseEventArgs e)
        {
            // A left press on an active handle starts rotating or resizing; the handle was chosen
            // earlier by OnMarkerEnter.
            if (e.Button == MouseButtons.Left && activeMarker != null)
            {
                if (activePos == MarkerPosition.Rotate)
                {
                    bRotating = true;
                }
                else
                {
                    bResizing = true;
                }
            }
            else if (e.Button == MouseButtons.Left)
            {
                // A press away from the handles either starts a new drawing or, on an existing
                // rectangle, a move; a press outside an existing rectangle starts nothing.
                clickStartPos = map.FromLocalToWebMercator(e.X, e.Y);
                
                if (!bCreated)
                {
                    bCreating = true;
                    map.Cursor = Cursors.SizeNWSE;
                }
                else if (IsInside(clickStartPos))
                {
                    bMoving = true;
                    map.Cursor = Cursors.SizeAll;
                }
            }
        }

        // ON MOUSE UP
        private void MouseUp(object sender, MouseEventArgs e)
        {
            // Each branch clears its mode and, where the rectangle changed, snapshots marker
            // positions so the next move drag starts from where this gesture ended.
            if (e.Button == MouseButtons.Left)
            {
                if (bResizing)
                {
                    bResizing = false;
                    
                    SetPreviousPositions();
                    
                    // If the pointer still rests on the handle, it stays active and keeps its
                    // resize cursor for another drag.
                    if (!activeMarker.IsMouseOver)
                    {
                        map.Cursor = Cursors.Default;
                        activeMarker = null;
                        activePos = MarkerPosition.None;
                    }
                    // Wenn Maus über Marker bleibt der Cursor Resize                    
                }
                else if(bMoving)
                {
                    bMoving = false;
                    
                    SetPreviousPositions();
                    
                    if (!map.IsMouseOverMarker)
                    {
                        map.Cursor = Cursors.Default;
                    }
                }
                else if (bCreating && Points[0].IsEmpty)
                {
                    bCreating = false;
                    map.Cursor = Cursors.Default;
                }
                else if (bCreating)
                {
                    // Ends a drawing: the corner markers move to the drawn corners, centre and
                    // rotation handle are derived, sizes are measured and the markers are shown.
                    map.HoldInvalidation = true;

                    for (int i = 0; i < 4; i++)
                    {
                        // Only the four corners are copied; the rotation handle at index 4 is
                        // placed by SetMiddlePos.
                        lstMarkers[i].Position = Points[i];
                    }

                    SetMiddlePos();                    
                    SetPreviousPositions();

                    dWidth = GetDistance(MarkerTopLeft.Position, MarkerTopRight.Position);
                    dHeight = GetDistance(MarkerTopLeft.Position, MarkerBottomLeft.Position);

                    foreach (GMapMarker m in lstMarkers)
                    {
                        m.IsVisible = true;
                    }

                    map.Refresh();

                    bCreated = true;
                    bCreating = false;
                    map.Cursor = Cursors.Default;
                }
                else if (bRotating)
                {
                    bRotating = false;

                    if (!map.IsMouseOverMarker)
                    {
                        map.Cursor = Cursors.Default;
                        activeMarker = null;
                        activePos = MarkerPosition.None;
                    }

                    SetPreviousPositions();
                }
                
            }
        }
        
        // ON MOUSE MOVE
        private void MouseMove(object sender, MouseEventArgs e)
        {
            // The pointer is converted to map coordinates once and used by whichever mode is
            // active.
            PointLatLng movedToPos = map.FromLocalToWebMercator(e.X, e.Y);

            if (bResizing)
            {
                map.HoldInvalidation = true;

                // For a rotated rectangle the resize works in the unrotated frame: corners are
                // rebuilt axis-aligned around the centre and the pointer is turned back by the
                // angle, so the axis-aligned corner rules below apply unchanged.
                if (0 != dRotAngle)
                {
                    MarkerTopLeft.Position = new PointLatLng(PointMiddle.Lat + dHeight / 2, PointMiddle.Lng - dWidth / 2);
                    MarkerTopRight.Position = new PointLatLng(PointMiddle.Lat + dHeight / 2, PointMiddle.Lng + dWidth / 2);
                    MarkerBottomRight.Position = new PointLatLng(PointMiddle.Lat - dHeight / 2, PointMiddle.Lng + dWidth / 2);
                    MarkerBottomLeft.Position = new PointLatLng(PointMiddle.Lat - dHeight / 2, PointMiddle.Lng - dWidth / 2);

                    // Movedto checken bevor er rotiert wird
                    movedToPos = GetRotatedPoint(movedToPos, -dRotAngle);
                }
                
                // The dragged corner follows the pointer, the opposite corner stays fixed and each
                // neighbour takes one coordinate from each. Example: TopLeft dragged to (51, 7)
                // with BottomRight at (50, 9) gives BottomLeft (50, 7) and TopRight (51, 9).
                switch (activePos)
                {
                    case MarkerPosition.TopLeft:
                        activeMarker.Position = movedToPos;
                        
                        lstMarkers[3].Position = new PointLatLng(lstMarkers[2].Position.Lat, movedToPos.Lng);
                        lstMarkers[1].Position = new PointLatLng(movedToPos.Lat, lstMarkers[2].Position.Lng);
                        break;
                    case MarkerPosition.TopRight:
                        activeMarker.Position = movedToPos;
                        
                        lstMarkers[0].Position = new PointLatLng(movedToPos.Lat, lstMarkers[3].Position.Lng);
                        lstMarkers[2].Position = new PointLatLng(lstMarkers[3].Position.Lat, movedToPos.Lng);
                        break;
                    case MarkerPosition.BottomRight:
                        activeMarker.Position = movedToPos;
                        
                        lstMarkers[3].Position = new PointLatLng(movedToPos.Lat, lstMarkers[0].Position.Lng);
                        lstMarkers[1].Position = new PointLatLng(lstMarkers[0].Position.Lat, movedToPos.Lng);
                        break;
                    case MarkerPosition.BottomLeft:
                        activeMarker.Position = movedToPos;
                        
                        lstMarkers[2].Position = new PointLatLng(movedToPos.Lat, lstMarkers[1].Position.Lng);
                        lstMarkers[0].Position = new PointLatLng(lstMarkers[1].Position.Lat, movedToPos.Lng);
                        break;
                }

                // Measured before rotating back, so these are true side lengths, not lengths of a
                // turned edge.
                dWidth = GetDistance(MarkerTopLeft.Position, MarkerTopRight.Position);
                dHeight = GetDistance(MarkerTopLeft.Position, MarkerBottomLeft.Position);

                // Turns the resized axis-aligned corners forward again by the same angle around
                // the old centre.
                if (0 != dRotAngle)
                {
                    MarkerTopLeft.Position = GetRotatedPoint(MarkerTopLeft.Position, dRotAngle);
                    MarkerTopRight.Position = GetRotatedPoint(MarkerTopRight.Position, dRotAngle);
                    MarkerBottomRight.Position = GetRotatedPoint(MarkerBottomRight.Position, dRotAngle);
                    MarkerBottomLeft.Position = GetRotatedPoint(MarkerBottomLeft.Position, dRotAngle);
                }

                // The centre moves because only the opposite corner stayed fixed; the
                // TopLeft–BottomRight diagonal midpoint is the centre even when rotated.
                SetMiddlePos();

                // Dragging a corner past its opposite one flips the diagonal, so the cursor is
                // chosen again on every move.
                SetCursor(activePos);

                // The polygon draws from Points, so the marker positions are copied in before the
                // local positions are recomputed.
                Points[0] = lstMarkers[0].Position;
                Points[1] = lstMarkers[1].Position;
                Points[2] = lstMarkers[2].Position;
                Points[3] = lstMarkers[3].Position;
                
                map.UpdatePolygonLocalPosition(this);
                                
                map.Refresh();
                CallResizedEventHandler();
            }
            else if (bMoving)
            {
                map.HoldInvalidation = true;
                // Differenz von vorheriger zu jetziger Position
                double dX = clickStartPos.Lat - movedToPos.Lat;
                double dY = clickStartPos.Lng - movedToPos.Lng;
                // alle markers und points entsprechend verschieben, sollte auch für gedrehte Rechtecke passen
                for (int i = 0; i < lstMarkersPrevPos.Count; i++)
                {
                    // All five markers, including the rotation handle, shift by the same offset,
                    // so a rotated rectangle keeps its shape and angle.
                    lstMarkers[i].Position = new PointLatLng(lstMarkersPrevPos[i].Lat - dX, lstMarkersPrevPos[i].Lng - dY);
                }

                dWidth = GetDistance(MarkerTopLeft.Position, MarkerTopRight.Position);
                dHeight = GetDistance(MarkerTopLeft.Position, MarkerBottomLeft.Position);
                SetMiddlePos();

                Points[0] = lstMarkers[0].Position;
                Points[1] = lstMarkers[1].Position;
                Points[2] = lstMarkers[2].Position;
                Points[3] = lstMarkers[3].Position;

                map.UpdatePolygonLocalPosition(this);
                map.Refresh();
            }
            else if (bCreating)
            {
                // While drawing, only Points change; the markers stay hidden until MouseUp places
                // them.
                map.HoldInvalidation = true;

                // Create Rectangle while moving mouse

                // links oben ist fix, normale rechtecke
                Points[0] = clickStartPos;
                // The rectangle is always axis-aligned here. Dragging up-left makes Points[0] the
                // geographic bottom-right, yet index 0 keeps the TopLeft tag; SetCursor handles
                // such flipped layouts.
                Points[1] = new PointLatLng(clickStartPos.Lat, movedToPos.Lng);
                Points[2] = movedToPos;
                Points[3] = new PointLatLng(movedToPos.Lat, clickStartPos.Lng);

                map.UpdatePolygonLocalPosition(this);
                map.Refresh();
                CallResizedEventHandler();
            }
            else if (bRotating)
            {
                // Berechne neuen Winkel zu Horizontale
                // Rechteck um einen Nullpunkt drehen (Mittelpunkt vom Rechteck)
                // Definitionsbereich des arctan reduzieren damit man beim Kreuzen vom Kreis nicht 360grad hat
                // Ein-/Auschecken Verbindung 0° und 360°

                // Nullpunkt ist middle
                PointLatLng p = new PointLatLng(movedToPos.Lat - PointMiddle.Lat, movedToPos.Lng - PointMiddle.Lng);

                // Straight above or below the centre the ratio below would divide by zero, so the
                // angle is set to 0.
                if (p.Lng == 0)
                {
                    dRotAngle = 0;
                }
                else
                {
                    double atnAngle = p.Lat / p.Lng;

                    // Atan only returns -90 to 90 degrees, so the sign of p.Lng picks the half:
                    // right of the centre gives 0 to 180, left gives 180 to 360. Example: p (lat
                    // 1, lng 1) gives 45; p (lat 0, lng -1) gives 270.
                    if (p.Lng >= 0)
                    {
                        dRotAngle = 90 - Math.Atan(atnAngle) * 180 / Math.PI;
                    }
                    else
                    {
                        dRotAngle = 270 - Math.Atan(atnAngle) * 180 / Math.PI;
                    }
                }                
                
                // The corners are rebuilt from centre, size and the new angle, so the top-edge
                // handle follows the pointer's direction.
                DrawRotatedRectangle();
            }
        }

        private void CallResizedEventHandler()
        {
            // Width is the TopLeft–TopRight edge and height the TopLeft–BottomLeft edge, both
            // converted to meters; nothing is computed without subscribers.
            if (PolygonResized != null)
            {
                var width = GMapUtils.GetDistanceInMeterWebMercator(Points[0], Points[1]);
                var height = GMapUtils.GetDistanceInMeterWebMercator(Points[0], Points[3]);
                PolygonResized.Invoke(this, new GMapPolygonRectangleResizeEventArgs(width, height));
            }
        }

        /// <summary>
        /// Snapshot used as the starting point of the next move drag; both lists hold five entries
        /// after Inititalize.
        /// </summary>
        private void SetPreviousPositions()
        {
            for (int i = 0; i < lstMarkersPrevPos.Count; i++)
            {
                lstMarkersPrevPos[i] = lstMarkers[i].Position;
            }
        }

        /// <summary>
        /// Replaces the corners with ones rebuilt from PointMiddle, dWidth, dHeight and dRotAngle,
        /// so these four values alone define the result. It then copies them into Points, repaints
        /// and refreshes the move snapshot.
        /// </summary>
        private void DrawRotatedRectangle()
        {
            map.HoldInvalidation = true;

            // Die Eckpunkte vom Rechteck drehen
            SetRotatedPolygonPoints(dRotAngle);

            Points[0] = lstMarkers[0].Position;
            Points[1] = lstMarkers[1].Position;
            Points[2] = lstMarkers[2].Position;
            Points[3] = lstMarkers[3].Position;
            SetMiddlePos();            

            map.UpdatePolygonLocalPosition(this);

            map.Refresh();

            SetPreviousPositions();
        }

        /// <summary>
        /// euklidischer Abstand in x und y Richtung = Lng und Lat
        /// x = dWidth, y = dHeight
        /// </summary>        
        private double GetDistance(PointLatLng p1, PointLatLng p2)
        {
            // Example: points differing by 3 in Lng and 4 in Lat are 5 apart; no scaling between
            // the two axes is applied.
            return Math.Sqrt(Math.Pow(p2.Lng - p1.Lng, 2) + Math.Pow(p2.Lat - p1.Lat, 2));
        }

        /// <summary>
        /// Corners are laid out axis-aligned around the centre, then turned. Example: middle (50,
        /// 8), dWidth 0.2, dHeight 0.1 gives TopLeft (50.05, 7.9) before rotation.
        /// </summary>
        private void SetRotatedPolygonPoints(double angle)
        {
            MarkerTopLeft.Position = new PointLatLng(PointMiddle.Lat + dHeight / 2, PointMiddle.Lng - dWidth / 2);
            MarkerTopRight.Position = new PointLatLng(PointMiddle.Lat + dHeight / 2, PointMiddle.Lng + dWidth / 2);
            MarkerBottomRight.Position = new PointLatLng(PointMiddle.Lat - dHeight / 2, PointMiddle.Lng + dWidth / 2);
            MarkerBottomLeft.Position = new PointLatLng(PointMiddle.Lat - dHeight / 2, PointMiddle.Lng - dWidth / 2);            

            MarkerTopLeft.Position = GetRotatedPoint(MarkerTopLeft.Position, angle);
            MarkerTopRight.Position = GetRotatedPoint(MarkerTopRight.Position, angle);            
            MarkerBottomRight.Position = GetRotatedPoint(MarkerBottomRight.Position, angle);
            MarkerBottomLeft.Position = GetRotatedPoint(MarkerBottomLeft.Position, angle);            
        }

        private PointLatLng GetRotatedPoint(PointLatLng p, double angle)
        {
            // Rotating counterclockwise by 360 minus the angle equals rotating clockwise by the
            // angle, matching how MouseMove measures it.
            double angleRadians = GMapUtils.ToRadians(360 - angle);

            double x = p.Lng - PointMiddle.Lng;
            double y = p.Lat - PointMiddle.Lat;

            // 2x2 Rotationsmatrix um 360 - Winkel drehen (grad)
            double lng = x * Math.Cos(angleRadians) - y * Math.Sin(angleRadians);
            double lat = x * Math.Sin(angleRadians) + y * Math.Cos(angleRadians);

            return new PointLatLng(
                lat + PointMiddle.Lat,
                lng + PointMiddle.Lng
            );
        }

        /// <summary>
        /// Needs the corner markers placed first; the rotation handle goes to the midpoint of the
        /// TopLeft–TopRight edge, so it follows the rectangle's rotation.
        /// </summary>
        private void SetMiddlePos()
        {
            PointMiddle = new PointLatLng((MarkerTopLeft.Position.Lat + MarkerBottomRight.Position.Lat) / 2,
                    (MarkerTopLeft.Position.Lng + MarkerBottomRight.Position.Lng) / 2);
            MarkerRotation.Position = new PointLatLng((MarkerTopRight.Position.Lat + MarkerTopLeft.Position.Lat) / 2,
                (MarkerTopRight.Position.Lng + MarkerTopLeft.Position.Lng) / 2);
        }

        /// <summary>
        /// Chooses the diagonal resize cursor from where the handle lies relative to its opposite
        /// corner (0 with 2, 1 with 3), so the arrow matches the on-screen diagonal even after the
        /// rectangle is flipped or rotated.
        /// </summary>
        private void SetCursor(MarkerPosition pos)
        {
            switch (pos)
            {
                case MarkerPosition.TopLeft:
                    // von oben links nach unten rechts
                    if (lstMarkers[0].Position.Lng < lstMarkers[2].Position.Lng && lstMarkers[0].Position.Lat > lstMarkers[2].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }
                    // von unten rechts nach oben links
                    else if (lstMarkers[0].Position.Lng > lstMarkers[2].Position.Lng && lstMarkers[0].Position.Lat > lstMarkers[2].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    // von unten links nach oben rechts
                    else if (lstMarkers[0].Position.Lng < lstMarkers[2].Position.Lng && lstMarkers[0].Position.Lat < lstMarkers[2].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    else
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }                    
                    break;
                case MarkerPosition.TopRight:
                    // von oben links nach unten rechts
                    if (lstMarkers[1].Position.Lng < lstMarkers[3].Position.Lng && lstMarkers[1].Position.Lat > lstMarkers[3].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }
                    // von unten rechts nach oben links
                    else if (lstMarkers[1].Position.Lng > lstMarkers[3].Position.Lng && lstMarkers[1].Position.Lat > lstMarkers[3].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    // von unten links nach oben rechts
                    else if (lstMarkers[1].Position.Lng < lstMarkers[3].Position.Lng && lstMarkers[1].Position.Lat < lstMarkers[3].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    else
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }
                    break;
                case MarkerPosition.BottomRight:
                    // von oben links nach unten rechts
                    if (lstMarkers[2].Position.Lng < lstMarkers[0].Position.Lng && lstMarkers[2].Position.Lat > lstMarkers[0].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }
                    // von unten rechts nach oben links
                    else if (lstMarkers[2].Position.Lng > lstMarkers[0].Position.Lng && lstMarkers[2].Position.Lat > lstMarkers[0].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    // von unten links nach oben rechts
                    else if (lstMarkers[2].Position.Lng < lstMarkers[0].Position.Lng && lstMarkers[2].Position.Lat < lstMarkers[0].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    else
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }
                    break;
                case MarkerPosition.BottomLeft:
                    // von oben links nach unten rechts
                    if (lstMarkers[3].Position.Lng < lstMarkers[1].Position.Lng && lstMarkers[3].Position.Lat > lstMarkers[1].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }
                    // von unten rechts nach oben links
                    else if (lstMarkers[3].Position.Lng > lstMarkers[1].Position.Lng && lstMarkers[3].Position.Lat > lstMarkers[1].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    // von unten links nach oben rechts
                    else if (lstMarkers[3].Position.Lng < lstMarkers[1].Position.Lng && lstMarkers[3].Position.Lat < lstMarkers[1].Position.Lat)
                    {
                        map.Cursor = Cursors.SizeNESW;
                    }
                    else
                    {
                        map.Cursor = Cursors.SizeNWSE;
                    }
                    break;
                case MarkerPosition.Rotate:
                    map.Cursor = CursorRotate;
                    break;
                case MarkerPosition.None:
                    break;
                default:
                    break;
            }
        }
        #endregion Mouse Events
                
        /// <summary>
        /// Draws the outline through the base class, then in edit mode a small red dot at the
        /// centre, taken on screen as the midpoint of the LocalPoints 0–2 diagonal.
        /// </summary>
        public override void OnRender(Graphics g)
        {
            base.OnRender(g);
            if (bEditMode)
            {                
                // An empty first point means nothing has been drawn yet, so no dot is drawn.
                if (!Points[0].IsEmpty)
                {
                    Point middle = new Point((int)((LocalPoints[0].X + LocalPoints[2].X) / 2), (int)((LocalPoints[0].Y + LocalPoints[2].Y) / 2));
                    // Example: MarkerDiameter 10 gives a dot 5 pixels wide, shifted by 5 / -2 = -2
                    // pixels on each axis by integer division.
                    int diameter = MarkerDiameter / 2;
                    middle.Offset(diameter / -2, diameter / -2);
                    Rectangle ellipse = new Rectangle(middle, new Size(diameter, diameter));
                    g.FillEllipse(Brushes.Red, ellipse);
                }                
            }
        }        

        /// <summary>
        /// Requests a core refresh of the map, but only while invalidation is not held.
        /// </summary>
        private void UpdatePolygon()
        {           
            if (this.Overlay != null && this.Overlay.Control != null)
            {
                if (!this.Overlay.Control.HoldInvalidation)
                {
                    this.Overlay.Control.SetCoreRefresh();
                }
            }
        }

        /// <summary>
        /// dispose GDI resources
        /// </summary>
        public override void Dispose()
        {
            // Turning edit mode off first detaches the mouse handlers from the map, so no events
            // reach the disposed polygon; it needs the overlay and map still in place.
            EditMode = false;                    

            if (MarkerBrush != null)
            {
                MarkerBrush.Dispose();
            }

            base.Dispose();
        }

        /// <summary>
        /// Set Points and Rotation by loading from Json
        /// </summary>        
        public void SetPointsAndRotation(List<PointLatLng> points, double rot)
        {
            // A null or empty list is ignored; otherwise at least four points in TopLeft,
            // TopRight, BottomRight, BottomLeft order are expected, since indices 0–3 are read.
            if (points == null || points.Count == 0)
                return;

            bCreated = true;
            dRotAngle = rot;

            Points.Clear();
            Points.AddRange(points);

            // The loaded corners may already be rotated: the TopLeft–BottomRight midpoint is still
            // the centre and the edge distances are still side lengths, so DrawRotatedRectangle
            // with the stored angle rebuilds the same rectangle.
            MarkerTopLeft.Position = Points[0];
            MarkerTopRight.Position = Points[1];
            MarkerBottomRight.Position = Points[2];
            MarkerBottomLeft.Position = Points[3];
            SetMiddlePos();

            dWidth = GetDistance(MarkerTopLeft.Position, MarkerTopRight.Position);
            dHeight = GetDistance(MarkerTopLeft.Position, MarkerBottomLeft.Position);

            DrawRotatedRectangle();
        }

        /// <summary>
        /// Set Middle Pos on a new coordinate with a relative width and height in metre
        /// </summary>        
        public void SetMiddlePosAndSize(PointLatLng middlePos, double widthInMeter, double heightInMeter)
        {          
            // Builds an unrotated rectangle centred on middlePos with sides given in meters,
            // replacing any previous shape and angle.
            bCreated = true;

            dRotAngle = 0;

            Points.Clear();

            // berechne Punkt vom middle pos vertikal nach oben wie weit der Berg + kram hochgeht
            PointLatLng midTop = GMapUtils.GetPointWebMercatorFromStartPoint(middlePos, 0, heightInMeter / 2000);
            PointLatLng midBottom = GMapUtils.GetPointWebMercatorFromStartPoint(middlePos, 180, heightInMeter / 2000);

            PointLatLng topLeft = GMapUtils.GetPointWebMercatorFromStartPoint(midTop, 270, widthInMeter / 2000);            
            PointLatLng bottomRight = GMapUtils.GetPointWebMercatorFromStartPoint(midBottom, 90, widthInMeter / 2000);

            Points.Add(topLeft);
            Points.Add(new PointLatLng(topLeft.Lat, bottomRight.Lng));
            Points.Add(bottomRight);
            Points.Add(new PointLatLng(bottomRight.Lat, topLeft.Lng));

            PointMiddle = middlePos;
            // This uses the corner markers' previous positions; DrawRotatedRectangle later places
            // the handle again through SetMiddlePos.
            MarkerRotation.Position = new PointLatLng((MarkerTopRight.Position.Lat + MarkerTopLeft.Position.Lat) / 2,
                (MarkerTopRight.Position.Lng + MarkerTopLeft.Position.Lng) / 2);

            MarkerTopLeft.Position = Points[0];
            MarkerTopRight.Position = Points[1];
            MarkerBottomRight.Position = Points[2];
            MarkerBottomLeft.Position = Points[3];

            // Sizes come out in degree units from the new corners, which DrawRotatedRectangle
            // needs to rebuild them around the centre.
            dWidth = GetDistance(MarkerTopLeft.Position, MarkerTopRight.Position);
            dHeight = GetDistance(MarkerTopLeft.Position, MarkerBottomLeft.Position);

            DrawRotatedRectangle();

            CallResizedEventHandler();
        }

        /// <summary>
        /// Keeps the top-left corner and the directions of the top and left edges, and lays the new
        /// side lengths along those bearings; the rectangle must already have corners.
        /// </summary>
        public void SetSize(double widthInMeter, double heightInMeter)
        {
            PointLatLng p1, p4;
            double bearing;

            bearing = GMapUtils.GetBearingWebMercator(Points[0], Points[1]);
            p1 = GMapUtils.GetPointWebMercatorFromStartPoint(Points[0], bearing, widthInMeter / 1000);
            bearing = GMapUtils.GetBearingWebMercator(Points[0], Points[3]);
            p4 = GMapUtils.GetPointWebMercatorFromStartPoint(Points[0], bearing, heightInMeter / 1000);
            
            // Turns the left edge's bearing by -90 to run along the bottom edge. Example: for an
            // unrotated rectangle the TopLeft–BottomLeft bearing is 180, so the bottom-right
            // corner lies at bearing 90, east of the new bottom-left.
            bearing -= 90;
            PointLatLng p3 = GMapUtils.GetPointWebMercatorFromStartPoint(p4, bearing, widthInMeter / 1000);

            // The centre is the midpoint of the TopRight–BottomLeft diagonal, which for a
            // rectangle equals the centre.
            PointMiddle = new PointLatLng((p1.Lat + p4.Lat) / 2, (p1.Lng + p4.Lng) / 2);
            MarkerRotation.Position = new PointLatLng((p1.Lat + MarkerTopLeft.Position.Lat) / 2,
                (p1.Lng + MarkerTopLeft.Position.Lng) / 2);
            
            Points[1] = p1;
            Points[2] = p3;
            Points[3] = p4;

            MarkerTopRight.Position = Points[1];
            MarkerBottomRight.Position = Points[2];
            MarkerBottomLeft.Position = Points[3];

            dWidth = GetDistance(MarkerTopLeft.Position, MarkerTopRight.Position);
            dHeight = GetDistance(MarkerTopLeft.Position, MarkerBottomLeft.Position);

            // Rebuilds the corners from the new centre, sizes and the current angle, then
            // refreshes Points, the display and the move snapshot.
            DrawRotatedRectangle();

            CallResizedEventHandler();
        }
    }
}
