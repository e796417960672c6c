/*
 * Rebuilds the form's list of selected Regelplans from the current UI choices and keeps the
 * related controls shown, hidden, enabled and checked to match. TraverseDescisionTree clears the
 * list, picks the main plans from comboRestfahrbahn and lageBaustelle, appends plans from the
 * footpath, detour and junction controls through two helpers, and then calls
 * SetRegelplanFilterAndFussnoten. Most checkbox handlers rerun the whole tree. In bGueterweg mode,
 * and for the roundabout and priority-change options, the handlers add or remove one entry in
 * lstCurrentRegelplans directly instead. The bCallEventHandler flag stops the tree from rerunning
 * while it sets controls itself. The closing handlers offer to save and then store window, map and
 * recent-file settings.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using SydeLio;
using DevComponents.DotNetBar;
using DevComponents.Editors;
using GMap.NET;

namespace Baustellensicherung;

public partial class PlanGenerationForm : Office2007RibbonForm
{
    private void TraverseDescisionTree()
    {
        // While bCallEventHandler is false the call does nothing at all, and bChangesMade is not
        // set either.
        if (!bCallEventHandler)
        {
            return;
        }
        bChangesMade = true;
        // With no Restfahrbahn selected, the list and filter stay as they were.
        if (comboRestfahrbahn.SelectedItem != null)
        {
            // Passing false clears the list and filter without refreshing pnlPlan. Every Add below
            // therefore starts from an empty list, so the tree needs no duplicate checks.
            ResetRegelplanSelection(false);
            // The junction radios set below would otherwise run the tree again in the middle.
            bCallEventHandler = false;
            // Hidden by default on each run; only the ciL2 branch shows it again.
            cbBehelfsfahrbahn.Visible = false;
            object selectedItem = comboRestfahrbahn.SelectedItem;
            // The TROTZ and VOR checks are separate ifs, not else-if. For HINTER both match: with
            // ciL1 the list becomes [L_1_1_TROTZ, L_1_1_VOR] and RPMainRegelplan ends as
            // L_1_1_VOR, because the VOR assignment runs last. A lage that is neither TROTZ, VOR
            // nor HINTER adds nothing here.
            if (selectedItem.Equals(ciL1))
            {
                if (lageBaustelle == BaustelleLage.TROTZ || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_1_1_TROTZ);
                    RPMainRegelplan = Regelplan.L_1_1_TROTZ;
                }
                if (lageBaustelle == BaustelleLage.VOR || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_1_1_VOR);
                    RPMainRegelplan = Regelplan.L_1_1_VOR;
                }
            }
            if (selectedItem.Equals(ciL2))
            {
                if (lageBaustelle == BaustelleLage.TROTZ || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_1_2_TROTZ);
                    RPMainRegelplan = Regelplan.L_1_2_TROTZ;
                    cbBehelfsfahrbahn.Visible = true;
                }
                if (lageBaustelle == BaustelleLage.VOR || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_1_2_VOR);
                    RPMainRegelplan = Regelplan.L_1_2_VOR;
                    cbBehelfsfahrbahn.Visible = true;
                }
            }
            if (selectedItem.Equals(ciL3))
            {
                if (lageBaustelle == BaustelleLage.TROTZ || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_TROTZ);
                    RPMainRegelplan = Regelplan.L_2_TROTZ;
                }
                if (lageBaustelle == BaustelleLage.VOR || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_VOR);
                    RPMainRegelplan = Regelplan.L_2_VOR;
                }
            }
            // ciL4 forces traffic-light regulation for both junction sides: VZ radios are disabled
            // and Ampel radios are enabled and checked. The roundabout option becomes available,
            // and its footnote is re-added if the box is still checked.
            if (selectedItem.Equals(ciL4))
            {
                if (lageBaustelle == BaustelleLage.TROTZ || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_3_TROTZ);
                    RPMainRegelplan = Regelplan.L_3_TROTZ;
                    rbEinmuendungLinksVZ.Enabled = false;
                    rbEinmuendungRechtsVZ.Enabled = false;
                    rbEinmuendungLinksAmpel.Enabled = true;
                    rbEinmuendungRechtsAmpel.Enabled = true;
                    rbEinmuendungLinksAmpel.Checked = true;
                    rbEinmuendungRechtsAmpel.Checked = true;
                }
                if (lageBaustelle == BaustelleLage.VOR || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_3_VOR);
                    RPMainRegelplan = Regelplan.L_3_VOR;
                    rbEinmuendungLinksVZ.Enabled = false;
                    rbEinmuendungRechtsVZ.Enabled = false;
                    rbEinmuendungLinksAmpel.Enabled = true;
                    rbEinmuendungRechtsAmpel.Enabled = true;
                    rbEinmuendungLinksAmpel.Checked = true;
                    rbEinmuendungRechtsAmpel.Checked = true;
                }
                cbKreisverkehr.Visible = true;
                if (cbKreisverkehr.Checked && !lstCurrentRegelplans.Contains(Regelplan.FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG))
                {
                    lstCurrentRegelplans.Add(Regelplan.FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG);
                }
            }
            else
            {
                // This else pairs only with the ciL4 test. Every other selection resets both
                // junction sides to VZ, disables Ampel, and unchecks and hides the roundabout box.
                rbEinmuendungLinksAmpel.Checked = false;
                rbEinmuendungLinksVZ.Checked = true;
                rbEinmuendungRechtsAmpel.Checked = false;
                rbEinmuendungRechtsVZ.Checked = true;
                rbEinmuendungLinksAmpel.Enabled = false;
                rbEinmuendungRechtsAmpel.Enabled = false;
                rbEinmuendungLinksVZ.Enabled = true;
                rbEinmuendungRechtsVZ.Enabled = true;
                cbKreisverkehr.Checked = false;
                cbKreisverkehr.Visible = false;
            }
            if (selectedItem.Equals(ciL5))
            {
                if (lageBaustelle == BaustelleLage.TROTZ || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_4_TROTZ);
                    RPMainRegelplan = Regelplan.L_4_TROTZ;
                }
                if (lageBaustelle == BaustelleLage.VOR || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_4_VOR);
                    RPMainRegelplan = Regelplan.L_4_VOR;
                }
            }
            // The detour choice uses the same L_1_2 plans as ciL2 but does not show
            // cbBehelfsfahrbahn; instead it shows comboUmleitung for the detour type.
            if (selectedItem.Equals(ciUmleitung))
            {
                comboUmleitung.Visible = true;
                if (lageBaustelle == BaustelleLage.TROTZ || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_1_2_TROTZ);
                    RPMainRegelplan = Regelplan.L_1_2_TROTZ;
                }
                if (lageBaustelle == BaustelleLage.VOR || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_1_2_VOR);
                    RPMainRegelplan = Regelplan.L_1_2_VOR;
                }
            }
            else
            {
                comboUmleitung.Visible = false;
                // Clearing the index makes SetUmleitungRegelplan below see a null item and add no
                // detour plan.
                comboUmleitung.SelectedIndex = -1;
            }
            // For HINTER both side-road plans are added, following the same rule as the main
            // plans.
            if (cbArbeitsstelleInAbzweigenderStrasse.Checked)
            {
                if (lageBaustelle == BaustelleLage.TROTZ || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_TROTZ);
                }
                if (lageBaustelle == BaustelleLage.VOR || lageBaustelle == BaustelleLage.HINTER)
                {
                    lstCurrentRegelplans.Add(Regelplan.ARBEITSSTELLE_IN_ABZWEIGENDER_STRASSE_VOR);
                }
            }
            // The general L_2 footnote plan is added for every selection except ciL5 and
            // ciUmleitung.
            if (!selectedItem.Equals(ciL5) && !selectedItem.Equals(ciUmleitung))
            {
                lstCurrentRegelplans.Add(Regelplan.L_2_FUSSNOTEN);
            }
            // Both helpers only append to the freshly cleared list. SetGehUndRadwegRegelplan
            // removes nothing, so it depends on this order inside the tree.
            SetGehUndRadwegRegelplan();
            SetUmleitungRegelplan();
            // The else-if means only the left side counts when both boxes are checked. The
            // CheckedChanged handlers hide the opposite box while one is checked.
            if (cbEinmuendungLinks.Checked)
            {
                if (rbEinmuendungLinksVZ.Checked)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_VZ);
                }
                else if (rbEinmuendungLinksAmpel.Checked)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_AMPEL);
                }
            }
            else if (cbEinmuendungRechts.Checked)
            {
                if (rbEinmuendungRechtsVZ.Checked)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_VZ);
                }
                else if (rbEinmuendungRechtsAmpel.Checked)
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_AMPEL);
                }
            }
            // The flag is restored before SetRegelplanFilterAndFussnoten, so control events raised
            // from then on rerun the tree again.
            bCallEventHandler = true;
            SetRegelplanFilterAndFussnoten();
        }
    }

    /// <summary>
    /// First strips every detour-related plan from the list, then adds at most one main detour plan
    /// for the comboUmleitung item. Because it removes before adding, repeated calls do not pile up
    /// entries.
    /// </summary>
    private void SetUmleitungRegelplan()
    {
        // Shown again only for ciU4, which is the only choice that offers the priority change.
        cbUmleitungVorrangaenderung.Visible = false;
        if (lstCurrentRegelplans.Contains(Regelplan.L_4_EINMUENDENDE_UMLEITUNG_MIT_RUECKSTAUSICHERUNG))
        {
            lstCurrentRegelplans.Remove(Regelplan.L_4_EINMUENDENDE_UMLEITUNG_MIT_RUECKSTAUSICHERUNG);
        }
        if (lstCurrentRegelplans.Contains(Regelplan.L4_EINMUENDENDE_UMLEITUNG_MIT_SPERRPFOSTEN))
        {
            lstCurrentRegelplans.Remove(Regelplan.L4_EINMUENDENDE_UMLEITUNG_MIT_SPERRPFOSTEN);
        }
        if (lstCurrentRegelplans.Contains(Regelplan.L_4_EINMUENDENDE_UMLEITUNG_OHNE_RUECKSTAUSICHERUNG))
        {
            lstCurrentRegelplans.Remove(Regelplan.L_4_EINMUENDENDE_UMLEITUNG_OHNE_RUECKSTAUSICHERUNG);
        }
        if (lstCurrentRegelplans.Contains(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG))
        {
            lstCurrentRegelplans.Remove(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG);
        }
        if (lstCurrentRegelplans.Contains(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU))
        {
            lstCurrentRegelplans.Remove(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU);
        }
        // SelectedItem is null when SelectedIndex is -1, as set when the detour combo is hidden or
        // reset.
        ComboItem comboItem = (ComboItem)comboUmleitung.SelectedItem;
        if (comboItem == null)
        {
            return;
        }
        if (comboItem.Equals(ciU1))
        {
            lstCurrentRegelplans.Add(Regelplan.L_4_EINMUENDENDE_UMLEITUNG_MIT_RUECKSTAUSICHERUNG);
        }
        else if (comboItem.Equals(ciU2))
        {
            lstCurrentRegelplans.Add(Regelplan.L4_EINMUENDENDE_UMLEITUNG_MIT_SPERRPFOSTEN);
        }
        else if (comboItem.Equals(ciU3))
        {
            lstCurrentRegelplans.Add(Regelplan.L_4_EINMUENDENDE_UMLEITUNG_OHNE_RUECKSTAUSICHERUNG);
        }
        else if (comboItem.Equals(ciU4))
        {
            lstCurrentRegelplans.Add(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_AUSLEGUNG);
            cbUmleitungVorrangaenderung.Visible = true;
            // Re-adds the backlog plan from the checkbox state that survives the removals above.
            if (cbUmleitungVorrangaenderung.Checked)
            {
                lstCurrentRegelplans.Add(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU);
            }
        }
    }

    /// <summary>
    /// Adds one footpath/cycleway plan when cbGehUndRadweg is checked and a combo item is selected.
    /// Any other item, or no item, adds nothing.
    /// </summary>
    private void SetGehUndRadwegRegelplan()
    {
        if (!cbGehUndRadweg.Checked)
        {
            return;
        }
        ComboItem comboItem = (ComboItem)comboFussRadweg.SelectedItem;
        if (comboItem == null)
        {
            return;
        }
        if (comboItem.Equals(ciGR2))
        {
            lstCurrentRegelplans.Add(Regelplan.L_2_GEH_UND_RADWEG_GR_2);
        }
        else if (comboItem.Equals(ciGR1))
        {
            lstCurrentRegelplans.Add(Regelplan.GEH_UND_RADWEG_GR1);
        }
        else if (comboItem.Equals(ciGR3))
        {
            lstCurrentRegelplans.Add(Regelplan.L_2_GEH_UND_RADWEG_GR_3);
        }
        else if (comboItem.Equals(ciGR4))
        {
            lstCurrentRegelplans.Add(Regelplan.L_2_GEH_UND_RADWEG_GR_4);
        }
        else if (comboItem.Equals(ciGR5))
        {
            lstCurrentRegelplans.Add(Regelplan.L_2_GEH_UND_RADWEG_GR_5);
        }
        else if (comboItem.Equals(ciGR6))
        {
            lstCurrentRegelplans.Add(Regelplan.L_2_GEH_UND_RADWEG_GR_6);
        }
    }

    /// <summary>
    /// In bGueterweg mode only VZ regulation is allowed: VZ is forced and Ampel disabled, and the
    /// single VZ plan is added or removed in place without rerunning the tree. Otherwise Ampel is
    /// re-enabled and the tree rebuilds everything.
    /// </summary>
    private void cbEinmuendungRechts_CheckedChanged(object sender, EventArgs e)
    {
        if (bGueterweg)
        {
            pnlRegelungEinmuendungRechts.Visible = cbEinmuendungRechts.Checked;
            // Hiding the left box while the right one is checked keeps the two sides mutually
            // exclusive. Its VisibleChanged handler then also hides the left panel.
            cbEinmuendungLinks.Visible = !cbEinmuendungRechts.Checked;
            rbEinmuendungRechtsVZ.Checked = true;
            rbEinmuendungRechtsAmpel.Enabled = false;
            if (cbEinmuendungRechts.Checked)
            {
                // The Contains check prevents a second copy when the box is toggled repeatedly
                // without a tree run in between.
                if (!lstCurrentRegelplans.Contains(Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_VZ))
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_VZ);
                }
            }
            else if (lstCurrentRegelplans.Contains(Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_VZ))
            {
                lstCurrentRegelplans.Remove(Regelplan.L_2_RECHTS_STRASSENEINMUENDUNG_VZ);
            }
            SetRegelplanFilterAndFussnoten();
        }
        else
        {
            rbEinmuendungRechtsAmpel.Enabled = true;
            pnlRegelungEinmuendungRechts.Visible = cbEinmuendungRechts.Checked;
            cbEinmuendungLinks.Visible = !cbEinmuendungRechts.Checked;
            TraverseDescisionTree();
        }
    }

    /// <summary>
    /// Mirror of the right-side handler with the two sides swapped. The Ampel radio is enabled
    /// before the tree runs, so a ciL4 selection can check it.
    /// </summary>
    private void cbEinmuendungLinks_CheckedChanged(object sender, EventArgs e)
    {
        if (bGueterweg)
        {
            pnlRegelungEinmuendungLinks.Visible = cbEinmuendungLinks.Checked;
            cbEinmuendungRechts.Visible = !cbEinmuendungLinks.Checked;
            rbEinmuendungLinksVZ.Checked = true;
            rbEinmuendungLinksAmpel.Enabled = false;
            if (cbEinmuendungLinks.Checked)
            {
                if (!lstCurrentRegelplans.Contains(Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_VZ))
                {
                    lstCurrentRegelplans.Add(Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_VZ);
                }
            }
            else if (lstCurrentRegelplans.Contains(Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_VZ))
            {
                lstCurrentRegelplans.Remove(Regelplan.L_2_LINKS_STRASSENEINMUENDUNG_VZ);
            }
            SetRegelplanFilterAndFussnoten();
        }
        else
        {
            pnlRegelungEinmuendungLinks.Visible = cbEinmuendungLinks.Checked;
            rbEinmuendungLinksAmpel.Enabled = true;
            cbEinmuendungRechts.Visible = !cbEinmuendungLinks.Checked;
            TraverseDescisionTree();
        }
    }

    /// <summary>
    /// Hiding the checkbox also hides its regulation panel; the checkbox's Checked state is left as
    /// it is.
    /// </summary>
    private void cbEinmuendungRechts_VisibleChanged(object sender, EventArgs e)
    {
        if (!cbEinmuendungRechts.Visible)
        {
            pnlRegelungEinmuendungRechts.Visible = false;
        }
    }

    private void cbEinmuendungLinks_VisibleChanged(object sender, EventArgs e)
    {
        if (!cbEinmuendungLinks.Visible)
        {
            pnlRegelungEinmuendungLinks.Visible = false;
        }
    }

    /// <summary>
    /// Adds or removes only the roundabout footnote, then reapplies the filter. Unlike the tree, it
    /// neither checks bCallEventHandler nor sets bChangesMade.
    /// </summary>
    private void cbKreisverkehr_CheckedChanged(object sender, EventArgs e)
    {
        if (cbKreisverkehr.Checked)
        {
            if (!lstCurrentRegelplans.Contains(Regelplan.FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG))
            {
                lstCurrentRegelplans.Add(Regelplan.FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG);
            }
        }
        else if (lstCurrentRegelplans.Contains(Regelplan.FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG))
        {
            lstCurrentRegelplans.Remove(Regelplan.FUSSNOTE_KREISVERKEHR_VERKEHRSFUEHRUNG);
        }
        SetRegelplanFilterAndFussnoten();
    }

    private void cbGehUndRadweg_CheckedChanged(object sender, EventArgs e)
    {
        bChangesMade = true;
        // Resetting the combo on every toggle means a previous footpath choice is not reused.
        // Until an item is picked again, the tree adds no footpath plan.
        comboFussRadweg.SelectedIndex = -1;
        if (cbGehUndRadweg.Checked)
        {
            comboFussRadweg.Visible = true;
        }
        else
        {
            comboFussRadweg.Visible = false;
        }
        TraverseDescisionTree();
    }

    /// <summary>
    /// Hiding the detour combo also hides the priority-change option tied to ciU4.
    /// </summary>
    private void comboUmleitung_VisibleChanged(object sender, EventArgs e)
    {
        if (!comboUmleitung.Visible)
        {
            cbUmleitungVorrangaenderung.Visible = false;
        }
    }

    /// <summary>
    /// Toggles only the backlog plan in place. The ciU4 main plan added by SetUmleitungRegelplan
    /// stays untouched.
    /// </summary>
    private void cbUmleitungVorrangaenderung_CheckedChanged(object sender, EventArgs e)
    {
        bChangesMade = true;
        if (cbUmleitungVorrangaenderung.Checked)
        {
            if (!lstCurrentRegelplans.Contains(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU))
            {
                lstCurrentRegelplans.Add(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU);
            }
        }
        else if (lstCurrentRegelplans.Contains(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU))
        {
            lstCurrentRegelplans.Remove(Regelplan.L_4_BAB_ANSCHLUSS_MIT_RIA_ANORDNUNG_FUER_RUECKSTAU);
        }
        SetRegelplanFilterAndFussnoten();
    }

    private void btnResetSelection_Click(object sender, EventArgs e)
    {
        // Setting -1 first makes the later assignment of 0 a real change. SelectedIndexChanged is
        // then raised even if index 0 was selected before.
        comboRoadType.SelectedIndex = -1;
        ResetRegelplanSelection(true);
        comboRoadType.SelectedIndex = 0;
        comboRoadType.Visible = false;
    }

    /// <summary>
    /// Clears the plan list, current row and footnotes and sets the binding-source filter to ID -1.
    /// redraw controls whether pnlPlan is refreshed; the tree passes false.
    /// </summary>
    private void ResetRegelplanSelection(bool redraw = true)
    {
        pnlRegelplanHeader.Text = "Es ist noch kein Regelplan ausgewählt";
        lstCurrentRegelplans.Clear();
        currentRegelplanRow = null;
        regelplanBindingSource.Filter = "ID_regelplan = -1";
        SetAllFussnotenVisibility(false);
        if (redraw)
        {
            pnlPlan.Refresh();
        }
    }

    private void PlanGenerationForm_FormClosing(object sender, FormClosingEventArgs e)
    {
        // Without recorded changes the form closes with no prompt.
        if (!bChangesMade)
        {
            return;
        }
        switch (MessageBoxEx.Show("Möchten Sie die vorgenommenen Änderungen speichern?", "FSV-ABS", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation))
        {
            // A failed or aborted save cancels the close so no work is lost. A form with no
            // saveFileName yet goes through SaveFileAs. Choosing No falls through the switch and
            // lets the form close unsaved.
            case DialogResult.Yes:
                if (string.IsNullOrEmpty(saveFileName))
                {
                    e.Cancel = !SaveFileAs();
                }
                else
                {
                    e.Cancel = !SaveFile();
                }
                break;
            case DialogResult.Cancel:
                e.Cancel = true;
                break;
        }
    }

    private void PlanGenerationForm_FormClosed(object sender, FormClosedEventArgs e)
    {
        Singleton<GMaps>.Instance.CancelTileCaching();
        // When maximized, Size is the maximized size, so RestoreBounds supplies the normal size to
        // restore next time.
        if (base.WindowState == FormWindowState.Maximized)
        {
            Properties.Settings.Default.FormMaximized = true;
            Properties.Settings.Default.FormSize = base.RestoreBounds.Size;
        }
        else
        {
            Properties.Settings.Default.FormMaximized = false;
            Properties.Settings.Default.FormSize = base.Size;
        }
        Properties.Settings.Default.MapZoom = map.Zoom;
        Properties.Settings.Default.MapLatitude = map.Position.Lat;
        Properties.Settings.Default.MapLongitude = map.Position.Lng;
        Properties.Settings.Default.MapProviderIndex = cbMapType.SelectedIndex;
        SaveRecentFileList();
        // Settings are written last, after SaveRecentFileList, so its changes are included in this
        // save.
        Properties.Settings.Default.Save();
    }
}
