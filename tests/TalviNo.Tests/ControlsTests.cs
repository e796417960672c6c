/*
 * Exercises custom Windows Forms controls placed on a host form: an axis view range, a nullable
 * combo box bound to lookup and target tables, a combo box item tooltip, and a grid that shows no
 * selection. xUnit creates a new instance for each test and calls Dispose afterwards, so every
 * test gets its own host form.
 */
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Nevron.GraphicsCore;
using Xunit;

namespace TalviNo.Tests
{
    public class ControlsTests : IDisposable
    {
        readonly Form host = new Form();

        public void Dispose()
        {
            host.Dispose();
        }

        /// <summary>
        /// A three-row lookup table with IDs 1 to 3, built fresh for each combo box binding.
        /// </summary>
        static DataTable Orte()
        {
            var dt = new DataTable();
            dt.Columns.Add("ID", typeof(int));
            dt.Columns.Add("Name", typeof(string));
            dt.Rows.Add(1, "Aachen");
            dt.Rows.Add(2, "Bonn");
            dt.Rows.Add(3, "Köln");
            return dt;
        }

        [Fact]
        public void ContentAxisViewWidensRangeToValueToInclude()
        {
            // The local function builds a view around a value and returns the range it gives for
            // NRange1DD(100, 0).
            NRange1DD Range(double value, bool forceBegin = false)
            {
                bool zoomed = true;
                return new ObratorNContentAxisView(value) { ForceRangeBegin = forceBegin }.GetViewRange(new NRange1DD(100, 0), ref zoomed);
            }

            // A value outside 0–100 stretches the nearer end (120 gives 0–120, -10 gives -10–100),
            // and a value inside leaves 0–100. With ForceRangeBegin the value becomes the start,
            // so 20 gives 20–100.
            Assert.Equal((0d, 120d), (Range(120).Begin, Range(120).End));
            Assert.Equal((-10d, 100d), (Range(-10).Begin, Range(-10).End));
            Assert.Equal((0d, 100d), (Range(50).Begin, Range(50).End));
            Assert.Equal((20d, 100d), (Range(20, true).Begin, Range(20, true).End));
        }

        [Fact]
        public void ComboBoxXNullableResetButtonClearsSelection()
        {
            var combo = new ObratorComboBoxXNullable();
            host.Controls.Add(combo);
            host.Show();
            var antrag = new DataTable();
            antrag.Columns.Add("OrtID", typeof(int));
            antrag.Rows.Add(2);
            // Binds lookup rows by Name and ID and the selected value to OrtID of the target row,
            // which starts at 2.
            combo.SetComboBoxDataSource(new BindingSource { DataSource = Orte() }, "Name", "ID", "OrtID", new BindingSource { DataSource = antrag });
            int selectedWhenRaised = 0;
            // Records the index at the moment the event fires, showing the selection is already
            // cleared when AfterResetButtonClicked is raised.
            combo.AfterResetButtonClicked += (s, e) => selectedWhenRaised = combo.DataComboBox.SelectedIndex;

            combo.ResetButton.PerformClick();
            // The binding takes the value once the form validates its inputs.
            host.ValidateChildren();

            Assert.Equal(-1, combo.DataComboBox.SelectedIndex);
            Assert.Equal(-1, selectedWhenRaised);
            Assert.Null(combo.DataComboBox.SelectedValue);
            // After validation the target row's column holds DBNull rather than the old 2.
            Assert.Equal(DBNull.Value, antrag.Rows[0]["OrtID"]);
        }

        [Fact]
        public void ComboBoxXNullableDataSourceFromBindingSourceAndDataTable()
        {
            var fromTable = new ObratorComboBoxXNullable();
            var fromBindingSource = new ObratorComboBoxXNullable();
            host.Controls.Add(fromTable);
            host.Controls.Add(fromBindingSource);
            host.Show();
            var antrag = new DataTable();
            antrag.Columns.Add("OrtID", typeof(int));
            antrag.Rows.Add(3);
            var bsAntrag = new BindingSource { DataSource = antrag };

            // The DataTable overload without a target only fills the items. The BindingSource
            // overload also binds the target row, whose OrtID 3 selects Köln.
            fromTable.SetComboBoxDataSource(Orte(), "Name", "ID");
            fromBindingSource.SetComboBoxDataSource(new BindingSource { DataSource = Orte() }, "Name", "ID", "OrtID", bsAntrag);

            Assert.Equal(new[] { "Aachen", "Bonn", "Köln" }, fromTable.ComboBox.Items.Cast<object>().Select(fromTable.ComboBox.GetItemText));
            Assert.Equal("Köln", fromBindingSource.ComboBox.Text);
            Assert.Equal(3, fromBindingSource.ComboBox.SelectedValue);
        }

        [Fact]
        public void ToolTipComboBoxShowsTooltipOfHighlightedItem()
        {
            // OwnerDraw routes the tooltip text through Draw, where the handler records it.
            var tip = new ToolTip { OwnerDraw = true };
            string shown = null;
            tip.Draw += (s, e) => shown = e.ToolTipText;
            var combo = new ToolTipComboBoxEx { ItemTooltip = tip };
            combo.Items.AddRange(new object[] { "Vollsperrung", "Halbseitige Sperrung" });
            host.Controls.Add(combo);
            host.Show();

            combo.DroppedDown = true;
            combo.SelectedIndex = 1;
            // Pumps messages for at most 20 × 50 ms = 1 s, stopping as soon as a tooltip has been
            // drawn.
            for (int i = 0; i < 20 && shown == null; i++)
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(50);
            }
            combo.DroppedDown = false;

            Assert.Equal("Halbseitige Sperrung", shown);
        }

        [Fact]
        public void NoSelectDataGridViewMarksNoRowSelectedInFullRowMode()
        {
            var grid = new NoSelectDataGridView { DataSource = Orte(), SelectionMode = DataGridViewSelectionMode.FullRowSelect };
            host.Controls.Add(grid);
            host.Show();

            // In full-row mode selecting a row leaves SelectedRows empty, while in row-header mode
            // the same step selects it.
            grid.Rows[1].Selected = true;
            Assert.Empty(grid.SelectedRows);

            grid.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect;
            grid.Rows[1].Selected = true;
            Assert.Single(grid.SelectedRows);
        }
    }
}
