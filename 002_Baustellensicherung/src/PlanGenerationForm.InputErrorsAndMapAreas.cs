/*
 * Handles input error markings, the request PDF and the editing of the site area on the map for
 * the plan generation form. Ribbon members named with the RENBEDOR prefix are forwarded to the FSV
 * controls and handlers. The request button validates and stores the input, then opens
 * BescheidAntragForm and writes the chosen PDF with BescheidPdf.Write. The map handlers share the
 * bBaufeldMode, bMapAddPoint, bCallEventHandler and rightClickMarker fields. Most of them set
 * bChangesMade, so edits count as unsaved changes.
 */
using System;
using System.Drawing;
using SydeLio;
using Baustellensicherung.Properties;
using Baustellensicherung.Utilities;
using DevComponents.DotNetBar;
using DevComponents.DotNetBar.Controls;
using DevComponents.DotNetBar.Metro;
using DevComponents.DotNetBar.Rendering;
using DevComponents.DotNetBar.SuperGrid;
using DevComponents.DotNetBar.SuperGrid.Style;
using GMap.NET;
using GMap.NET.WindowsForms;
using GMap.NET.WindowsForms.Markers;
using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.Tables;
using MigraDoc.Rendering;
using PdfSharp.Pdf;
using System.Windows.Forms;
using System.Drawing.Design;
using Devart.Data.SQLite;
using static Baustellensicherung.PlanGenerationForm;
using System.Net.Mail;
using static System.Net.Mime.MediaTypeNames;
using System.Security.Cryptography;
using System.Drawing.Drawing2D;
using System.Collections.Concurrent;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm : DevComponents.DotNetBar.Office2007RibbonForm
    {
        #region RENBEDOR ribbon
        // The designer code of the publisher ribbon (PlanGenerationForm.Designer.MapAndInfoRibbon.cs)
        // names these controls and handlers with the RENBEDOR prefix; they are the FSV ones.
        private RibbonBar ribbonBarRENBEDOR => ribbonBarFSV;
        private ButtonItem btnRENBEDORSendProblem => btnFSVSendProblem;
        private ButtonItem btnRENBEDORServicebereichAbo => btnFSVServicebereichAbo;
        private ButtonItem btnRENBEDORNewsletter => btnFSVNewsletter;
        private ButtonItem btnRENBEDORShop => btnFSVShop;
        private ButtonItem btnRENBEDORVeranstaltungen => btnFSVVeranstaltungen;
        private ButtonItem btnRENBEDORPublikationen => btnFSVPublikationen;
        private ButtonItem btnRENBEDOROrganisation => btnFSVOrganisation;
        /// <summary>
        /// The wrappers pass sender unchanged, so the FSV handler receives whichever button raised
        /// the event.
        /// </summary>
        private void btnRENBEDORSendProblem_Click(object sender, EventArgs e) => btnFSVSendProblem_Click(sender, e);
        private void btnRENBEDOROpenLink_Click(object sender, EventArgs e) => btnFSVOpenLink_Click(sender, e);
        #endregion

        #region Eingabefehler
        /// <summary>
        /// Ein Eingabefeld, das den Fokus erhält, verliert seine Fehlermarkierung.
        /// </summary>
        private void resetErrorOnFocus_Enter(object sender, EventArgs e)
        {
            // An empty message clears the mark on this control only; marks on other inputs stay
            // until they get the focus or ResetAllErrors runs.
            errorProvider.SetError((Control)sender, "");
        }

        private void ResetAllErrors()
        {
            // Removes every error mark set through this provider at once.
            errorProvider.Clear();
        }
        #endregion

        /// <summary>
        /// The hidden test inputs shift the drawing of the plan; any change redraws it.
        /// </summary>
        private void diXTest_ValueChanged(object sender, EventArgs e)
        {
            pnlPlan.Refresh();
        }

        private void btnOpenBescheidForm_Click(object sender, EventArgs e)
        {
            // Failed validation returns before StoreInput. The dialog is therefore built only
            // after valid input has been stored.
            if (!ValidateInputData())
            {
                return;
            }
            StoreInput();
            using (BescheidAntragForm frm = new BescheidAntragForm(lstCurrentRegelplans))
            {
                frm.BaustellenSettings = baustellenSettings;
                if (frm.ShowDialog(this) == DialogResult.OK)
                {
                    // The change flag is set once the dialog is confirmed, even if the user then
                    // cancels the save dialog.
                    bChangesMade = true;

                    // The form-level saveFileDialog is set up again here before use, with its
                    // title, filter and default name.
                    saveFileDialog.Title = "Bescheidantrag speichern unter:";
                    saveFileDialog.Filter = "PDF-Datei (*.pdf)|*.pdf";
                    saveFileDialog.FileName = "Bescheidantrag.pdf";
                    if (saveFileDialog.ShowDialog() == DialogResult.OK)
                    {
                        // Any exception from writing the PDF or from opening it ends in the same
                        // error message, which names the chosen file.
                        try
                        {
                            // After writing, Process.Start opens the file through the application
                            // associated with PDF files.
                            BescheidPdf.Write(saveFileDialog.FileName, baustellenSettings, lstCurrentRegelplans, GetABSSetings(), ds, map);
                            System.Diagnostics.Process.Start(saveFileDialog.FileName);
                        }
                        catch (Exception ex)
                        {
                            MessageBoxEx.Show(string.Format("Der Bescheidantrag \"{0}\" konnte nicht erstellt bzw. geöffnet werden!\r\n{1}", saveFileDialog.FileName, ex.Message), "FSV-ABS", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                    }
                }
            }
        }

        #region Karte: Baufeld und Kartenausschnitt
        /// <summary>
        /// The button switches the edit mode of the site area: the rectangle takes the mouse on
        /// the map, or the polygon points become visible and can be added, moved and deleted.
        /// </summary>
        private void btnMapbaufeld_CheckedChanged(object sender, EventArgs e)
        {
            // The rectangle edit mode and the polygon marker overlay each need the mode to be on
            // and their own radio button to be checked. Switching the mode off therefore disables
            // both.
            bBaufeldMode = btnMapBaufeld.Checked;
            polygonBaufeldRect.EditMode = bBaufeldMode && rbMapBaufeldRectangle.Checked;
            baufeldMarkerOverlay.IsVisible = bBaufeldMode && rbMapBaufeldPolygon.Checked;
            SetMapHelpText();
        }

        private void RbMapBaufeldRectangle_CheckedChanged(object sender, EventArgs e)
        {
            // Reuses the gating logic, so switching the shape type re-gates editing without
            // toggling the button. The switch also counts as a change.
            btnMapbaufeld_CheckedChanged(sender, e);
            bChangesMade = true;
        }

        /// <summary>
        /// Only one of the two panels is open at a time; closing the site area panel ends its
        /// edit mode.
        /// </summary>
        private void exPnlBaufeld_ExpandedChanged(object sender, EventArgs e)
        {
            if (exPnlBaufeld.Expanded)
            {
                exPnlKartenausschnitt.Expanded = false;
            }
            else
            {
                btnMapBaufeld.Checked = false;
            }
            SetMapHelpText();
        }

        /// <summary>
        /// The print section can be drawn on the map only while its panel is open.
        /// </summary>
        private void exPnlKartenausschnitt_ExpandedChanged(object sender, EventArgs e)
        {
            if (exPnlKartenausschnitt.Expanded)
            {
                exPnlBaufeld.Expanded = false;
            }
            // PDF selection follows the panel state in both directions, so collapsing the panel
            // stops selection as well.
            map.AllowPDFSelection = exPnlKartenausschnitt.Expanded;
            SetMapHelpText();
        }

        private void SetMapHelpText()
        {
            // The checks run from most to least specific, because the later branches test subsets
            // of the same conditions. Example: with the panel open, the button checked and the
            // polygon radio selected, the first test fails and the second one matches.
            if (exPnlBaufeld.Expanded && btnMapBaufeld.Checked && rbMapBaufeldRectangle.Checked)
            {
                lblHelpBottom.Text = "Ziehen Sie das Baufeld mit gedrückter linker Maustaste in der Karte auf! Mit den Eckpunkten ändern Sie die Größe, mit dem grünen Punkt drehen Sie es.";
            }
            else if (exPnlBaufeld.Expanded && btnMapBaufeld.Checked)
            {
                lblHelpBottom.Text = "Klicken Sie in die Karte, um die Eckpunkte des Baufeldes zu setzen! Mit der rechten Maustaste auf einem Punkt fügen Sie Punkte ein oder löschen sie.";
            }
            else if (exPnlBaufeld.Expanded)
            {
                lblHelpBottom.Text = "Bearbeiten Sie das Baufeld in der Karte und ziehen Sie Beginn und Ende der Baustelle auf die Karte!";
            }
            else if (exPnlKartenausschnitt.Expanded)
            {
                lblHelpBottom.Text = "Ziehen Sie mit der Maus den Kartenausschnitt für den Bescheidantrag auf!";
            }
            else
            {
                lblHelpBottom.Text = "Suchen Sie die Adresse der Baustelle und legen Sie das Baufeld und den Kartenausschnitt fest!";
            }
        }

        private void btnMapClearSelection_Click(object sender, EventArgs e)
        {
            // Clears the print section chosen on the map; this is counted as a change.
            map.ResetSelection(false);
            bChangesMade = true;
        }

        /// <summary>
        /// Inserts a point halfway between the right-clicked point and the one after it.
        /// </summary>
        private void btnMapInsertPoint_Click(object sender, EventArgs e)
        {
            // Holds repaints while the point list and the markers change; the Refresh at the end
            // redraws the result.
            map.HoldInvalidation = true;

            // IndexOf finds the vertex by its coordinate value. The modulo wraps at the end: with
            // 4 points and index 3 clicked, next is index (3+1)%4 = 0. The new point then lands at
            // index 4 and splits the closing edge.
            int i = polygonBaufeld.Points.IndexOf(rightClickMarker.Position);
            PointLatLng next = polygonBaufeld.Points[(i + 1) % polygonBaufeld.Points.Count];
            // The midpoint averages latitude and longitude in degrees. Example: (48.0, 16.0) and
            // (48.2, 16.4) give (48.1, 16.2).
            PointLatLng latlng = new PointLatLng((rightClickMarker.Position.Lat + next.Lat) / 2, (rightClickMarker.Position.Lng + next.Lng) / 2);
            polygonBaufeld.Points.Insert(i + 1, latlng);
            baufeldMarkerOverlay.Markers.Add(GetPolygonMarker(latlng));
            // Recomputes the polygon's screen coordinates so it is drawn with the inserted vertex.
            map.UpdatePolygonLocalPosition(polygonBaufeld);

            // Clears the right-click and drag state, so the next mouse action does not move a
            // marker.
            rightClickMarker = null;
            activeMarker = null;
            bMoveMarker = false;

            map.Refresh();
            // Turns point adding back on. contextMenuMapBaufeld_Closed clears this flag only when
            // the menu closes by a click elsewhere in the app.
            bMapAddPoint = true;
            bChangesMade = true;
        }

        /// <summary>
        /// The click that closes the context menu must not add a point to the site area.
        /// </summary>
        private void contextMenuMapBaufeld_Closed(object sender, ToolStripDropDownClosedEventArgs e)
        {
            // Closing by an item click, the keyboard or any other reason leaves the flag
            // unchanged.
            if (e.CloseReason == ToolStripDropDownCloseReason.AppClicked)
            {
                bMapAddPoint = false;
            }
        }

        private GMapEnhanced.GMapMarkerCircle GetPolygonMarker(PointLatLng latlng)
        {
            GMapEnhanced.GMapMarkerCircle marker = new GMapEnhanced.GMapMarkerCircle(latlng);
            marker.TypeOfProjection = GMap.NET.ProjectionType.Mercator;
            marker.TypeMarker = BaustellenMarkerType.BaufeldPolygonMarker;
            marker.CircleDiameter = 10;
            return marker;
        }

        /// <summary>
        /// Fills and outlines both site area shapes with the colours kept in the settings, as the
        /// BrushPicker shows them.
        /// </summary>
        private void SetBaufeldPolygonColor()
        {
            Settings s = Settings.Default;
            Brush fill;
            // The hatch brush uses the foreground and background colours, each with its own alpha.
            // The solid brush uses only the background colour and its alpha, so the foreground
            // settings have no effect then.
            if (s.BaufeldUseHatchBrush)
            {
                fill = new HatchBrush(s.BaufeldHatchStyle, Color.FromArgb(s.BaufeldForeColorAlpha, s.BaufeldForeColor), Color.FromArgb(s.BaufeldBackColorAlpha, s.BaufeldBackColor));
            }
            else
            {
                fill = new SolidBrush(Color.FromArgb(s.BaufeldBackColorAlpha, s.BaufeldBackColor));
            }
            // The rectangle and the polygon share one fill brush, but each gets its own pen built
            // from the same colour and width.
            polygonBaufeld.Fill = fill;
            polygonBaufeld.Stroke = new Pen(s.BaufeldPenColor, s.BaufeldPenWidth);
            polygonBaufeldRect.Fill = fill;
            polygonBaufeldRect.Stroke = new Pen(s.BaufeldPenColor, s.BaufeldPenWidth);
            map.Refresh();
        }

        private void btnMapChangeBaufeldColor_Click(object sender, EventArgs e)
        {
            Settings s = Settings.Default;
            using (BrushPicker bp = new BrushPicker())
            {
                // The picker starts with the saved values. Only OK writes them back, so Cancel
                // leaves the settings and both shapes unchanged.
                bp.UseHatchBrush = s.BaufeldUseHatchBrush;
                bp.HatchBrushStyle = s.BaufeldHatchStyle;
                bp.BrushForeColor = s.BaufeldForeColor;
                bp.AlphaForeColor = s.BaufeldForeColorAlpha;
                bp.BrushBackColor = s.BaufeldBackColor;
                bp.AlphaBackColor = s.BaufeldBackColorAlpha;
                bp.PenColor = s.BaufeldPenColor;
                bp.PenWidth = s.BaufeldPenWidth;
                bp.StartPosition = FormStartPosition.CenterParent;
                if (bp.ShowDialog(this) == DialogResult.OK)
                {
                    s.BaufeldUseHatchBrush = bp.UseHatchBrush;
                    s.BaufeldHatchStyle = bp.HatchBrushStyle;
                    s.BaufeldForeColor = bp.BrushForeColor;
                    s.BaufeldForeColorAlpha = bp.AlphaForeColor;
                    s.BaufeldBackColor = bp.BrushBackColor;
                    s.BaufeldBackColorAlpha = bp.AlphaBackColor;
                    s.BaufeldPenColor = bp.PenColor;
                    s.BaufeldPenWidth = bp.PenWidth;
                    // Settings are saved before the recolouring, and SetBaufeldPolygonColor reads
                    // the new values from Settings.Default.
                    s.Save();
                    SetBaufeldPolygonColor();
                    bChangesMade = true;
                }
            }
        }

        /// <summary>
        /// With automatic size on, the size inputs show the size of the drawn rectangle. The flag
        /// keeps DiSizeBaufeld_ValueChanged from resizing the rectangle again.
        /// </summary>
        private void polygonBaufeldRect_PolygonResized(object sender, GMapPolygonRectangleResizeEventArgs e)
        {
            if (cbBaufeldAutoSize.Checked)
            {
                // The flag stays false during both assignments, so DiSizeBaufeld_ValueChanged does
                // not feed the rounded values back into the rectangle. Example: a drag to 12.345 m
                // by 3.456 m shows 12.35 and 3.46.
                bCallEventHandler = false;
                diWidthBaufeld.Value = Math.Round(e.WidthInMeter, 2);
                diLengthBaufeld.Value = Math.Round(e.HeightInMeter, 2);
                bCallEventHandler = true;
            }
            // Any resize counts as a change, even when automatic size is off.
            bChangesMade = true;
        }

        /// <summary>
        /// With automatic size on, a size typed in resizes the drawn rectangle.
        /// </summary>
        private void DiSizeBaufeld_ValueChanged(object sender, EventArgs e)
        {
            // All four conditions must hold: the value came from the user rather than from a
            // programmatic update, automatic size is on, the rectangle shape is chosen, and the
            // rectangle already exists. Before creation there is nothing to resize.
            if (bCallEventHandler && cbBaufeldAutoSize.Checked && rbMapBaufeldRectangle.Checked && polygonBaufeldRect.IsCreated)
            {
                polygonBaufeldRect.SetSize(diWidthBaufeld.Value, diLengthBaufeld.Value);
            }
        }
        #endregion
    }
}
