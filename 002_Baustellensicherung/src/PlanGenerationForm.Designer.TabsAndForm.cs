/*
 * Sets up the window's file menu, ribbon tabs, map context menu, data adapters and form events,
 * then ends initialization and resumes layout, finishing with the form itself.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Security.Principal;
using System.Windows.Forms;
using Baustellensicherung.Properties;
using DevComponents.DotNetBar;

namespace Baustellensicherung
{
    public partial class PlanGenerationForm : Office2007RibbonForm
    {
        /// <summary>
        /// Menu images load from the form's resource file by name; the map menu icons come from the
        /// project's Resources class.
        /// </summary>
        private void InitializeComponentPart7()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(PlanGenerationForm));
            buttonItem7.BeginGroup = true;
            buttonItem7.ButtonStyle = eButtonStyle.ImageAndText;
            buttonItem7.Image = (Image)resources.GetObject("buttonItem7.Image");
            buttonItem7.Name = "buttonItem7";
            buttonItem7.SubItemsExpandWidth = 24;
            buttonItem7.Text = "&Close";
            galleryContainer1.BackgroundStyle.Class = "RibbonFileMenuColumnTwoContainer";
            galleryContainer1.BackgroundStyle.CornerType = eCornerType.Square;
            galleryContainer1.EnableGalleryPopup = false;
            galleryContainer1.LayoutOrientation = eOrientation.Vertical;
            galleryContainer1.MinimumSize = new Size(180, 240);
            galleryContainer1.MultiLine = false;
            galleryContainer1.Name = "galleryContainer1";
            galleryContainer1.PopupUsesStandardScrollbars = false;
            galleryContainer1.SubItems.AddRange(new BaseItem[]
            {
                labelItem8,
                buttonItem8,
                buttonItem9,
                buttonItem10,
                buttonItem11
            });
            galleryContainer1.TitleMouseOverStyle.CornerType = eCornerType.Square;
            galleryContainer1.TitleStyle.CornerType = eCornerType.Square;
            labelItem8.BorderSide = eBorderSide.Bottom;
            labelItem8.BorderType = eBorderType.Etched;
            labelItem8.CanCustomize = false;
            labelItem8.ForeColor = SystemColors.ControlText;
            labelItem8.Name = "labelItem8";
            labelItem8.PaddingBottom = 2;
            labelItem8.PaddingTop = 2;
            labelItem8.Stretch = true;
            labelItem8.Text = "Recent Documents";
            buttonItem8.Name = "buttonItem8";
            buttonItem8.Text = "&1. Short News 5-7.rtf";
            buttonItem9.Name = "buttonItem9";
            buttonItem9.Text = "&2. Prospect Email.rtf";
            buttonItem10.Name = "buttonItem10";
            buttonItem10.Text = "&3. Customer Email.rtf";
            buttonItem11.Name = "buttonItem11";
            buttonItem11.Text = "&4. example.rtf";
            itemContainer8.BackgroundStyle.Class = "RibbonFileMenuBottomContainer";
            itemContainer8.BackgroundStyle.CornerType = eCornerType.Square;
            itemContainer8.HorizontalItemAlignment = eHorizontalItemsAlignment.Right;
            itemContainer8.Name = "itemContainer8";
            itemContainer8.SubItems.AddRange(new BaseItem[]
            {
                buttonItem12,
                buttonItem13
            });
            itemContainer8.TitleMouseOverStyle.CornerType = eCornerType.Square;
            itemContainer8.TitleStyle.CornerType = eCornerType.Square;
            buttonItem12.ButtonStyle = eButtonStyle.ImageAndText;
            buttonItem12.ColorTable = eButtonColor.OrangeWithBackground;
            buttonItem12.Image = (Image)resources.GetObject("buttonItem12.Image");
            buttonItem12.Name = "buttonItem12";
            buttonItem12.SubItemsExpandWidth = 24;
            buttonItem12.Text = "Opt&ions";
            buttonItem13.ButtonStyle = eButtonStyle.ImageAndText;
            buttonItem13.ColorTable = eButtonColor.OrangeWithBackground;
            buttonItem13.Image = (Image)resources.GetObject("buttonItem13.Image");
            buttonItem13.Name = "buttonItem13";
            buttonItem13.SubItemsExpandWidth = 24;
            buttonItem13.Text = "E&xit";
            ribbonTabItem1.Checked = true;
            ribbonTabItem1.Name = "ribbonTabItem1";
            ribbonTabItem1.Panel = ribbonPanelStart;
            ribbonTabItem1.Text = "Start";
            ribbonTabItemLizenz.Name = "ribbonTabItemLizenz";
            ribbonTabItemLizenz.Panel = ribbonPanelLizenz;
            ribbonTabItemLizenz.Text = "Lizenz";
            ribbonTabItemFSV.Name = "ribbonTabItemFSV";
            ribbonTabItemFSV.Panel = ribbonPanelFSV;
            ribbonTabItemFSV.Text = "FSV";
            ribbonTabItemInfo.Name = "ribbonTabItemInfo";
            ribbonTabItemInfo.Panel = ribbonPanelInfo;
            ribbonTabItemInfo.Text = "Info";
            styleManager.ManagerStyle = eStyle.Office2016;
            styleManager.MetroColorParameters = new
                DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(
                    Color.FromArgb(255, 255, 255), Color.FromArgb(213, 225, 242));
            btnMapInsertPoint.Image = Resources.Insert_GPSPoint16;
            btnMapInsertPoint.Name = "btnMapInsertPoint";
            btnMapInsertPoint.Size = new Size(155, 22);
            btnMapInsertPoint.Text = "Punkt einfügen";
            btnMapInsertPoint.Click += btnMapInsertPoint_Click;
            btnMapDelBaufeldPoint.Image = Resources.delete16x16;
            btnMapDelBaufeldPoint.Name = "btnMapDelBaufeldPoint";
            btnMapDelBaufeldPoint.Size = new Size(155, 22);
            btnMapDelBaufeldPoint.Text = "Punkt löschen";
            btnMapDelBaufeldPoint.Click += btnMapDelBaufeldPoint_Click;
            contextMenuMapBaufeld.Items.AddRange(new ToolStripItem[]
            {
                btnMapInsertPoint,
                btnMapDelBaufeldPoint
            });
            contextMenuMapBaufeld.Name = "contextMenu";
            contextMenuMapBaufeld.Size = new Size(156, 48);
            contextMenuMapBaufeld.Closed +=
                contextMenuMapBaufeld_Closed;
            adresseDS.DataSetName = "AdressenDataSet";
            adresseDS.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            regelplanTableAdapter.ClearBeforeFill = true;
            fussnote_RegelplanTableAdapter.ClearBeforeFill = true;
            fussnoteTableAdapter.ClearBeforeFill = true;
            textbausteinTableAdapter.ClearBeforeFill = true;
            plzDataSet.DataSetName = "PLZDataSet";
            plzDataSet.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            plzTableAdapter.ClearBeforeFill = true;
            AutoScaleMode = AutoScaleMode.Inherit;
            BackColor = Color.White;
            ClientSize = new Size(1024, 768);
            Controls.Add(superTabControlBackstage);
            Controls.Add(barHelp);
            Controls.Add(ribbonControl);
            Controls.Add(tabControlMain);
            MinimumSize = new Size(1024, 768);
            Name = "PlanGenerationForm";
            Text = "Regelpläne für Baustellenabsicherung";
            FormClosing += PlanGenerationForm_FormClosing;
            FormClosed += PlanGenerationForm_FormClosed;
            Load += PlanGenerationForm_Load;
            Shown += PlanGenerationForm_Shown;
            Resize += PlanGenerationForm_Resize;
            contextMenu.ResumeLayout(false);
            ((ISupportInitialize)regelplanBindingSource).EndInit();
            ((ISupportInitialize)ds).EndInit();
            ((ISupportInitialize)iiNumWorkingDays).EndInit();
            ((ISupportInitialize)dtiArbeitszeitTo).EndInit();
            ((ISupportInitialize)dtiArbeitszeitFrom).EndInit();
            ((ISupportInitialize)iiHausnummerTo).EndInit();
            ((ISupportInitialize)iiHausnummerFrom).EndInit();
            ((ISupportInitialize)dtiEnd).EndInit();
            ((ISupportInitialize)dtiStart).EndInit();
            ((ISupportInitialize)iiPLZ).EndInit();
            ((ISupportInitialize)diBreiteRestfahrbahn).EndInit();
            ((ISupportInitialize)diBreiteStrasse).EndInit();
            ((ISupportInitialize)diWidthBaufeld).EndInit();
            ((ISupportInitialize)diLengthBaufeld).EndInit();
            ((ISupportInitialize)diBisKM).EndInit();
            ((ISupportInitialize)diVonKM).EndInit();
            ((ISupportInitialize)tabControlMain).EndInit();
            tabControlMain.ResumeLayout(false);
            tabPnlAllgemeineDaten.ResumeLayout(false);
            tlpAllgemein.ResumeLayout(false);
            tlpAllgemein.PerformLayout();
            pnlHelp1.ResumeLayout(false);
            pnlHelp1.PerformLayout();
            tabPnlRegelplan.ResumeLayout(false);
            pnlBG.ResumeLayout(false);
            pnlRegelplanLeft.ResumeLayout(false);
            pnlRegelplanLeft.PerformLayout();
            tlpRegelplanSettings.ResumeLayout(false);
            tlpRegelplanSettings.PerformLayout();
            tlpFussnoten.ResumeLayout(false);
            tlpFussnoten.PerformLayout();
            pnlRegelungEinmuendungLinks.ResumeLayout(false);
            pnlRegelungEinmuendungLinks.PerformLayout();
            pnlRegelungEinmuendungRechts.ResumeLayout(false);
            pnlRegelungEinmuendungRechts.PerformLayout();
            tabPnlMap.ResumeLayout(false);
            tabPnlMap.PerformLayout();
            tlpMapSettings.ResumeLayout(false);
            tlpMapSettings.PerformLayout();
            exPnlBaufeld.ResumeLayout(false);
            exPnlBaufeld.PerformLayout();
            exPnlKartenausschnitt.ResumeLayout(false);
            exPnlKartenausschnitt.PerformLayout();
            tlpMap.ResumeLayout(false);
            tlpMap.PerformLayout();
            tableLayoutPanelFlickerFree1.ResumeLayout(false);
            tableLayoutPanelFlickerFree1.PerformLayout();
            tlpMap1.ResumeLayout(false);
            tlpMap1.PerformLayout();
            ((ISupportInitialize)diYTest).EndInit();
            ((ISupportInitialize)diXTest).EndInit();
            ((ISupportInitialize)barHelp).EndInit();
            ((ISupportInitialize)errorProvider).EndInit();
            ribbonControl.ResumeLayout(false);
            ribbonControl.PerformLayout();
            ribbonPanelStart.ResumeLayout(false);
            ribbonPanelInfo.ResumeLayout(false);
            ribbonPanelLizenz.ResumeLayout(false);
            ribbonPanelFSV.ResumeLayout(false);
            ((ISupportInitialize)superTabControlBackstage).EndInit();
            superTabControlBackstage.ResumeLayout(false);
            tabPnlBackstageRecentFiles.ResumeLayout(false);
            tlpBackstageRecent.ResumeLayout(false);
            contextMenuMapBaufeld.ResumeLayout(false);
            ((ISupportInitialize)adresseDS).EndInit();
            ((ISupportInitialize)plzDataSet).EndInit();
            ResumeLayout(false);
        }
    }
}
