using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace TalviNo
{
    /// <summary>
    /// A TableLayoutPanel that does not flicker
    /// </summary>
    public class TableLayoutPanelFlickerFree : TableLayoutPanel
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public TableLayoutPanelFlickerFree()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer, true);//this is supposed to reduce the flicker when we draw the chart
            SetStyle(ControlStyles.AllPaintingInWmPaint, true);//this is supposed to reduce the flicker when we draw the chart
            SetStyle(ControlStyles.UserPaint, true);//this is supposed to reduce the flicker when we draw the chart
        }

        /// <summary>
        /// Gets the height of a particular row
        /// </summary>
        /// <param name="rowIndex"></param>
        /// <returns></returns>
        public int GetRowHeight(int rowIndex)
        {
            // Only Absolute rows pass. A rowIndex beyond RowStyles throws even when the row
            // exists, since RowStyles may hold fewer entries than RowCount.
            if (RowStyles[rowIndex].SizeType == System.Windows.Forms.SizeType.AutoSize || RowStyles[rowIndex].SizeType == System.Windows.Forms.SizeType.Percent)
                throw new System.Exception("The SizeType of the RowStyle must be set to Absolute!");

            // GetRowHeights returns the heights as laid out, one per row.
            return GetRowHeights()[rowIndex];
        }

        /// <summary>
        /// Gets the width of a particular column
        /// </summary>
        /// <param name="colIndex"></param>
        /// <returns></returns>
        public int GetColumnWidth(int colIndex)
        {
            if (ColumnStyles[colIndex].SizeType == System.Windows.Forms.SizeType.AutoSize || ColumnStyles[colIndex].SizeType == System.Windows.Forms.SizeType.Percent)
                throw new System.Exception("The SizeType of the ColumnStyle must be set to Absolute!");

            return GetColumnWidths()[colIndex];
        }

        /// <summary>
        /// Deletes a row
        /// </summary>
        /// <param name="rowIndex"></param>
        public void DeleteRow(int rowIndex)
        {
            // Indexes at or past RowCount are ignored.
            if (rowIndex >= this.RowCount)
                return;

            // Empty cells give null. Removed controls are not disposed here, so the caller still
            // owns them.
            for (int i = 0; i < this.ColumnCount; i++)
            {
                var control = this.GetControlFromPosition(i, rowIndex);
                this.Controls.Remove(control);
            }

            // Going top to bottom, each row moves into the row just emptied above it, so no two
            // controls end up in one cell.
            for (int i = rowIndex + 1; i < this.RowCount; i++)
            {
                for (int j = 0; j < this.ColumnCount; j++)
                {
                    var control = this.GetControlFromPosition(j, i);
                    if (control != null)
                        this.SetRow(control, i - 1);
                }
            }

            // Row styles are positional: the last one is dropped, so each moved row takes the
            // style of the index it moves into. The count check covers panels with fewer styles
            // than rows.
            var lastRowIndex = this.RowCount - 1;
            if (this.RowStyles.Count > lastRowIndex)
                this.RowStyles.RemoveAt(lastRowIndex);

            this.RowCount--;
        }
    }
}
