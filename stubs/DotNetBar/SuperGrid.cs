// Stands in for DevComponents DotNetBar (not to be had here): the grid, a DataGridView bound to the
// DataSource of its PrimaryGrid, with rows, cells and columns as its callers read them.
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevComponents.DotNetBar.SuperGrid.Style;

namespace DevComponents.DotNetBar.SuperGrid
{
    public enum ColumnAutoSizeMode { None, Fill }
    public enum ColumnHeaderClickBehavior { SortAndReorder, NoSort }
    public enum RelativeSelection { None, First }
    public enum SelectionGranularity { Cell, Row }

    public class SuperGridControl : DataGridView
    {
        public SuperGridControl()
        {
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            PrimaryGrid = new GridPanel(this);
        }

        public GridPanel PrimaryGrid { get; }
        public FilterColors FilterExprColors { get; } = new FilterColors();
        public string LicenseKey { get; set; }

        protected override void OnBackColorChanged(System.EventArgs e)
        {
            base.OnBackColorChanged(e);
            BackgroundColor = BackColor;
        }

        /// <summary>Lays the grid out again, so its rows match the data source.</summary>
        public void ArrangeGrid(bool async)
        {
            PerformLayout();
        }

        protected override void OnCellPainting(DataGridViewCellPaintingEventArgs e)
        {
            base.OnCellPainting(e);
            // a cell with an info text shows the column's info image
            if (e.Handled || e.RowIndex < 0 || e.ColumnIndex < 0 || !(Columns[e.ColumnIndex] is GridColumn column) || column.InfoImage == null
                || string.IsNullOrEmpty(Rows[e.RowIndex].Cells[e.ColumnIndex].ToolTipText))
                return;
            e.Paint(e.CellBounds, DataGridViewPaintParts.All);
            Image image = column.InfoImage;
            e.Graphics.DrawImage(image, e.CellBounds.X + 2, e.CellBounds.Y + (e.CellBounds.Height - image.Height) / 2, image.Width, image.Height);
            e.Handled = true;
        }
    }

    public class FilterColors
    {
        public Color SysFunction { get; set; }
    }

    public class ColumnHeaderSettings
    {
        readonly DataGridView grid;

        internal ColumnHeaderSettings(DataGridView grid)
        {
            this.grid = grid;
        }

        public int RowHeight { get { return grid.ColumnHeadersHeight; } set { grid.ColumnHeadersHeight = value; } }
    }

    /// <summary>The grid's main panel: its columns, rows, data source and selection rules.</summary>
    public class GridPanel
    {
        readonly DataGridView grid;
        ColumnHeaderClickBehavior headerClickBehavior;

        internal GridPanel(DataGridView grid)
        {
            this.grid = grid;
            Columns = new GridColumnCollection(this);
            ColumnHeader = new ColumnHeaderSettings(grid);
        }

        public GridColumnCollection Columns { get; }
        public ColumnHeaderSettings ColumnHeader { get; }
        /// <summary>
        /// Only kept: nothing in this stub reads these styles, so header backgrounds and fonts set
        /// through them do not show, unlike SuperGrid, where they style the column headers.
        /// </summary>
        public GridPanelVisualStyles DefaultVisualStyles { get; } = new GridPanelVisualStyles();
        public bool FocusCuesEnabled { get; set; }
        public RelativeSelection InitialSelection { get; set; }

        public object DataSource { get { return grid.DataSource; } set { grid.DataSource = value; } }
        public bool AutoGenerateColumns { get { return grid.AutoGenerateColumns; } set { grid.AutoGenerateColumns = value; } }
        public bool AllowEdit { get { return !grid.ReadOnly; } set { grid.ReadOnly = !value; } }
        public bool MultiSelect { get { return grid.MultiSelect; } set { grid.MultiSelect = value; } }
        public bool ShowRowHeaders { get { return grid.RowHeadersVisible; } set { grid.RowHeadersVisible = value; } }

        public ColumnAutoSizeMode ColumnAutoSizeMode
        {
            get { return grid.AutoSizeColumnsMode == DataGridViewAutoSizeColumnsMode.Fill ? ColumnAutoSizeMode.Fill : ColumnAutoSizeMode.None; }
            set { grid.AutoSizeColumnsMode = value == ColumnAutoSizeMode.Fill ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None; }
        }

        public SelectionGranularity SelectionGranularity
        {
            get { return grid.SelectionMode == DataGridViewSelectionMode.FullRowSelect ? SelectionGranularity.Row : SelectionGranularity.Cell; }
            set { grid.SelectionMode = value == SelectionGranularity.Row ? DataGridViewSelectionMode.FullRowSelect : DataGridViewSelectionMode.CellSelect; }
        }

        public ColumnHeaderClickBehavior ColumnHeaderClickBehavior
        {
            get { return headerClickBehavior; }
            set
            {
                headerClickBehavior = value;
                foreach (DataGridViewColumn c in grid.Columns) ApplySortMode(c);
            }
        }

        /// <summary>The rows the grid shows, in order.</summary>
        public IEnumerable<GridRow> Rows => grid.Rows.Cast<DataGridViewRow>().Where(r => !r.IsNewRow).Select(r => new GridRow(r));

        internal void AddColumn(GridColumn column)
        {
            ApplySortMode(column);
            grid.Columns.Add(column);
        }

        internal GridColumn FirstVisibleColumn =>
            grid.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).FirstOrDefault() as GridColumn;

        void ApplySortMode(DataGridViewColumn column)
        {
            column.SortMode = headerClickBehavior == ColumnHeaderClickBehavior.NoSort ? DataGridViewColumnSortMode.NotSortable : DataGridViewColumnSortMode.Automatic;
        }
    }

    public class GridColumnCollection
    {
        readonly GridPanel panel;

        internal GridColumnCollection(GridPanel panel)
        {
            this.panel = panel;
        }

        public void Add(GridColumn column)
        {
            panel.AddColumn(column);
        }

        public GridColumn FirstVisibleColumn => panel.FirstVisibleColumn;
    }

    public class GridColumn : DataGridViewTextBoxColumn
    {
        /// <summary>Image shown in the cells of this column that have an info text.</summary>
        public Image InfoImage { get; set; }
        /// <summary>
        /// Not read in this stub: the info image is always drawn at the cell's left edge, centred
        /// in height, while SuperGrid places it where this alignment says.
        /// </summary>
        public Alignment InfoImageAlignment { get; set; }
        public bool InfoImageOverlay { get; set; }
    }

    /// <summary>
    /// Each read of GridPanel.Rows or GridRow.Cells wraps the grid's rows and cells in new objects,
    /// so two reads never give the same GridRow; SuperGrid's panel keeps its rows as lasting
    /// objects. Whatever is set through a wrapper lands on the DataGridView row or cell and stays
    /// there.
    /// </summary>
    public class GridRow
    {
        readonly DataGridViewRow row;

        internal GridRow(DataGridViewRow row)
        {
            this.row = row;
        }

        /// <summary>The data source object the row shows.</summary>
        public object DataItem => row.DataBoundItem;

        public IEnumerable<GridCell> Cells => row.Cells.Cast<DataGridViewCell>().Select(c => new GridCell(c));
    }

    public class GridCell
    {
        readonly DataGridViewCell cell;

        internal GridCell(DataGridViewCell cell)
        {
            this.cell = cell;
        }

        /// <summary>Text shown as the tooltip of the cell's info image.</summary>
        public string InfoText
        {
            get { return cell.ToolTipText; }
            set
            {
                cell.ToolTipText = value;
                Image image = (cell.OwningColumn as GridColumn)?.InfoImage;
                if (image != null && !((GridColumn)cell.OwningColumn).InfoImageOverlay)
                    cell.Style.Padding = new Padding(string.IsNullOrEmpty(value) ? 0 : image.Width + 4, 0, 0, 0);
            }
        }
    }
}

namespace DevComponents.DotNetBar.SuperGrid.Style
{
    public enum Alignment { NotSet, MiddleLeft }

    public class Background
    {
        public Color Color1 { get; set; }
        public Color Color2 { get; set; }
    }

    public class ColumnHeaderVisualStyle
    {
        public Background Background { get; set; }
        public Font Font { get; set; }
    }

    public class ColumnHeaderVisualStyles
    {
        public ColumnHeaderVisualStyle Default { get; } = new ColumnHeaderVisualStyle();
        public ColumnHeaderVisualStyle MouseOver { get; } = new ColumnHeaderVisualStyle();
    }

    public class GridPanelVisualStyles
    {
        public ColumnHeaderVisualStyles ColumnHeaderStyles { get; } = new ColumnHeaderVisualStyles();
    }
}
