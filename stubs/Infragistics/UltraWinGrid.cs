// Stand-in for Infragistics.Win.UltraWinGrid.UltraGrid on a Windows Forms DataGridView: it shows
// its DataSource, raises InitializeLayout after binding, and maps the layout settings the licence
// forms make (hidden columns, captions, widths, row selection, row colours) onto the grid.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public enum AllowAddNew { Default, No }
    public enum AllowColMoving { Default, NotAllowed }
    public enum AllowColSwapping { Default, NotAllowed }
    public enum AllowColSizing { Default, Free }
    public enum CellClickAction { Default, RowSelect }
    public enum FixedHeaderIndicator { Default, None }
    public enum HeaderClickAction { Default, Select, SortMulti }
    public enum RowConnectorStyle { Default, Solid }
    public enum ScrollBounds { ScrollToFill }
    public enum ScrollStyle { Immediate }
    public enum SelectType { Default, None, Single }
    public enum ViewStyle { SingleBand }

    public class InitializeLayoutEventArgs : EventArgs
    {
        public InitializeLayoutEventArgs(UltraGridLayout layout) { Layout = layout; }
        public UltraGridLayout Layout { get; }
    }

    public class UltraGrid : DataGridView
    {
        public UltraGrid()
        {
            DisplayLayout = new UltraGridLayout(this);
            AllowUserToAddRows = false;
        }

        public UltraGridLayout DisplayLayout { get; }
        public event EventHandler<InitializeLayoutEventArgs> InitializeLayout;

        public new object DataSource
        {
            get => base.DataSource;
            set
            {
                base.DataSource = value;
                InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
            }
        }

        public new IEnumerable<UltraGridRow> Rows => base.Rows.Cast<DataGridViewRow>().Select(r => new UltraGridRow(r)).ToList();

        public UltraGridRow ActiveRow
        {
            get => CurrentRow == null ? null : new UltraGridRow(CurrentRow);
            set => CurrentCell = value?.Row.Cells.Cast<DataGridViewCell>().FirstOrDefault(c => c.Visible);
        }

        public UltraGridCell ActiveCell
        {
            get => CurrentCell == null ? null : new UltraGridCell(CurrentCell);
            set => CurrentCell = value?.Cell;
        }

        public SelectedItems Selected => new SelectedItems(this);
    }

    /// <summary>Selected rows, cells and columns; each Clear empties the grid's selection.</summary>
    public class SelectedItems
    {
        private readonly DataGridView grid;
        internal SelectedItems(DataGridView grid) { this.grid = grid; }
        public SelectedItems Rows => this;
        public SelectedItems Cells => this;
        public SelectedItems Columns => this;
        public void Clear() => grid.ClearSelection();
    }

    public class UltraGridRow
    {
        internal readonly DataGridViewRow Row;
        internal UltraGridRow(DataGridViewRow row) { Row = row; }
        public UltraGridCell Cells(string key) => new UltraGridCell(Row.Cells[key]);
    }

    public class UltraGridCell
    {
        internal readonly DataGridViewCell Cell;
        internal UltraGridCell(DataGridViewCell cell) { Cell = cell; }
        public object Value => Cell.Value;

        public Appearance Appearance
        {
            get
            {
                var appearance = new Appearance();
                appearance.Changed += (s, e) =>
                {
                    if (!appearance.ForeColor.IsEmpty) Cell.Style.ForeColor = appearance.ForeColor;
                    if (!appearance.BackColor.IsEmpty) Cell.Style.BackColor = appearance.BackColor;
                };
                return appearance;
            }
        }
    }

    public class UltraGridLayout
    {
        private readonly UltraGrid grid;
        internal UltraGridLayout(UltraGrid grid)
        {
            this.grid = grid;
            Override = new UltraGridOverride(grid);
        }

        public UltraGridOverride Override { get; }
        public GroupByBox GroupByBox { get; } = new GroupByBox();
        public int InterBandSpacing { get; set; }
        public Color RowConnectorColor { get; set; }
        public RowConnectorStyle RowConnectorStyle { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public bool UseFixedHeaders { get; set; }
        public ViewStyle ViewStyle { get; set; }

        /// <summary>The grid shows one band: Bands(0) is the bound list itself.</summary>
        public UltraGridBand Bands(int index) => new UltraGridBand(grid, Override);
    }

    public class GroupByBox
    {
        public bool Hidden { get; set; }
    }

    public class UltraGridBand
    {
        private readonly DataGridView grid;
        internal UltraGridBand(DataGridView grid, UltraGridOverride over) { this.grid = grid; Override = over; }
        public UltraGridOverride Override { get; }
        public UltraGridColumn Columns(string key) => new UltraGridColumn(grid.Columns[key] ?? throw new KeyNotFoundException(key));
    }

    public class UltraGridColumn
    {
        private readonly DataGridViewColumn column;
        internal UltraGridColumn(DataGridViewColumn column) { this.column = column; Header = new ColumnHeader(column); }
        public bool Hidden { get => !column.Visible; set => column.Visible = !value; }
        public int Width { get => column.Width; set => column.Width = value; }
        public ColumnHeader Header { get; }
    }

    public class ColumnHeader
    {
        private readonly DataGridViewColumn column;
        internal ColumnHeader(DataGridViewColumn column) { this.column = column; }
        public string Caption { get => column.HeaderText; set => column.HeaderText = value; }
    }

    public class UltraGridOverride
    {
        private readonly DataGridView grid;
        internal UltraGridOverride(DataGridView grid)
        {
            this.grid = grid;
            RowAppearance.Changed += (s, e) => grid.RowsDefaultCellStyle.BackColor = RowAppearance.BackColor;
            RowAlternateAppearance.Changed += (s, e) => grid.AlternatingRowsDefaultCellStyle.BackColor = RowAlternateAppearance.BackColor;
        }

        public AllowAddNew AllowAddNew { get; set; }
        public AllowColMoving AllowColMoving { get; set; }
        public AllowColSwapping AllowColSwapping { get; set; }
        public AllowColSizing AllowColSizing { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public FixedHeaderIndicator FixedHeaderIndicator { get; set; }
        public HeaderClickAction HeaderClickAction { get; set; }
        public SelectType SelectTypeCol { get; set; }
        public SelectType SelectTypeRow { get; set; }
        public Appearance RowAppearance { get; } = new Appearance();
        public Appearance RowAlternateAppearance { get; } = new Appearance();

        public DefaultableBoolean AllowDelete { get => Of(grid.AllowUserToDeleteRows); set => grid.AllowUserToDeleteRows = value != DefaultableBoolean.False; }
        public DefaultableBoolean AllowUpdate { get => Of(!grid.ReadOnly); set => grid.ReadOnly = value == DefaultableBoolean.False; }
        public DefaultableBoolean RowSelectors { get => Of(grid.RowHeadersVisible); set => grid.RowHeadersVisible = value != DefaultableBoolean.False; }
        public int MaxSelectedRows { get => grid.MultiSelect ? 0 : 1; set => grid.MultiSelect = value != 1; }

        public CellClickAction CellClickAction
        {
            get => grid.SelectionMode == DataGridViewSelectionMode.FullRowSelect ? CellClickAction.RowSelect : CellClickAction.Default;
            set => grid.SelectionMode = value == CellClickAction.RowSelect ? DataGridViewSelectionMode.FullRowSelect : DataGridViewSelectionMode.RowHeaderSelect;
        }

        private static DefaultableBoolean Of(bool value) => value ? DefaultableBoolean.True : DefaultableBoolean.False;
    }
}
