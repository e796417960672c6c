/*
 * Checks the flicker-free table's size queries and row deletion on a grid of 2 columns and 3 rows
 * with one label per cell. The first column is a fixed 50 pixels, the second takes a percent
 * share, and the rows are fixed at 20, 30 and 40 pixels.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace TalviNo.Tests
{
    public class TableLayoutPanelFlickerFreeTests
    {
        readonly TableLayoutPanelFlickerFree table = new TableLayoutPanelFlickerFree { Size = new System.Drawing.Size(300, 300), ColumnCount = 2, RowCount = 3 };
        readonly Label[,] cells = new Label[2, 3];

        public TableLayoutPanelFlickerFreeTests()
        {
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 50));
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            foreach (int height in new[] { 20, 30, 40 })
                table.RowStyles.Add(new RowStyle(SizeType.Absolute, height));
            for (int row = 0; row < 3; row++)
                for (int col = 0; col < 2; col++)
                    table.Controls.Add(cells[col, row] = new Label(), col, row);
            // Forces layout so every cell has its position before a test runs.
            table.PerformLayout();
        }

        [Fact]
        public void GetRowHeightAndColumnWidthOfAbsoluteStyles()
        {
            Assert.Equal(30, table.GetRowHeight(1));
            Assert.Equal(50, table.GetColumnWidth(0));
            // Column 1 has a percent style, and Assert.Throws only passes if the exception's type
            // is exactly Exception.
            Assert.Throws<Exception>(() => table.GetColumnWidth(1));
        }

        [Fact]
        public void DeleteRowMovesLowerRowsUp()
        {
            // Removing row 1 drops its two labels and moves row 2 up, leaving 2 rows and 6 - 2 = 4
            // controls.
            table.DeleteRow(1);
            // Row 5 is past the last row, and the asserts below expect this call to change
            // nothing.
            table.DeleteRow(5);

            Assert.Equal(2, table.RowCount);
            Assert.Equal(2, table.RowStyles.Count);
            Assert.DoesNotContain(cells[0, 1], table.Controls.Cast<Control>());
            Assert.Same(cells[0, 0], table.GetControlFromPosition(0, 0));
            Assert.Same(cells[1, 2], table.GetControlFromPosition(1, 1));
            Assert.Equal(4, table.Controls.Count);
        }
    }
}
