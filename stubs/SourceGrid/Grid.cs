// Stand-in for the SourceGrid grid control (SourceGrid.Grid and SourceGrid.DataGrid), which no
// registry serves. Written from its callers in 011, 015 and 019: an owner-drawn Windows Forms grid
// with fixed header rows, column widths, row selection, header sorting, cell editors and value
// changed controllers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using SourceGrid.Cells;
using ColumnHeader = SourceGrid.Cells.ColumnHeader;
using SourceGrid.Cells.Controllers;

namespace SourceGrid
{
    public enum GridSelectionMode { Cell, Row, Column }
    public enum CellOptimizeMode { None, ForRows, ForColumns }
    public enum ClipboardMode { None }

    /// <summary>What starts editing a cell.</summary>
    [Flags]
    public enum EditableMode { None = 0, Focus = 1, DoubleClick = 2, AnyKey = 4, F2Key = 8, Default = DoubleClick | AnyKey | F2Key }

    public class SourceGridException : Exception
    {
        public SourceGridException(string message) : base(message) { }
    }

    public struct Position
    {
        public Position(int row, int column) { Row = row; Column = column; }
        public int Row { get; }
        public int Column { get; }
        public static readonly Position Empty = new Position(-1, -1);
    }

    /// <summary>The selected rows.</summary>
    public class RangeRegion
    {
        readonly int[] rows;
        internal RangeRegion(IEnumerable<int> rows) { this.rows = rows.ToArray(); }
        public int[] GetRowsIndex() => (int[])rows.Clone();
    }

    /// <summary>A cell at its place in a grid, as editors and controllers see it.</summary>
    public class CellContext
    {
        public CellContext(GridVirtual grid, Position position, ICell cell) { Grid = grid; Position = position; Cell = cell; }
        public GridVirtual Grid { get; }
        public Position Position { get; }
        public ICell Cell { get; }
        public object Value => ((Cell)Cell)?.GetValue(Position.Row);
    }

    /// <summary>Controllers that every cell of a grid shares.</summary>
    public class GridController
    {
        internal readonly List<ControllerBase> List = new List<ControllerBase>();
        public void AddController(ControllerBase controller) => List.Add(controller);
    }

    public class ColumnInfo
    {
        public int Width { get; set; } = 80;
        public bool Visible { get; set; } = true;
    }

    public class RowInfo
    {
        internal readonly List<Cell> Cells = new List<Cell>();
        internal Grid Grid;
        /// <summary>The row's place now; it moves as rows above are inserted or removed.</summary>
        public int Index => Grid.Rows.IndexOf(this);
    }

    /// <summary>What Grid and DataGrid share: drawing, scrolling, selection, editing.</summary>
    public abstract class GridVirtual : Control
    {
        readonly VScrollBar vScroll = new VScrollBar { Dock = DockStyle.Right, Visible = false };
        readonly HScrollBar hScroll = new HScrollBar { Dock = DockStyle.Bottom, Visible = false };
        int sortColumn = -1;
        bool sortAscending;
        internal Cells.Editors.EditorBase Editing;

        protected GridVirtual()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint
                | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            BackColor = SystemColors.Window;
            Controls.Add(vScroll);
            Controls.Add(hScroll);
            vScroll.ValueChanged += (s, e) => { EndEdit(false); Invalidate(); };
            hScroll.ValueChanged += (s, e) => { EndEdit(false); Invalidate(); };
            Selection = new Selection.SelectionBase(this);
            TabStop = true;
        }

        public abstract int RowsCount { get; }
        public abstract int ColumnsCount { get; }
        internal abstract Cell GetCell(int row, int column);
        internal abstract ColumnInfo GetColumn(int column);
        int GetRowHeight(int row) => DefaultHeight;
        internal int DefaultHeight => Font.Height + 6;

        public int FixedRows { get; set; }
        public int FixedColumns { get; set; }
        public GridSelectionMode SelectionMode { get; set; }
        public bool EnableSort { get; set; }
        public string ToolTipText { get; set; } = "";
        public ClipboardMode ClipboardMode { get; set; }
        public CellOptimizeMode OptimizeMode { get; set; }
        public Selection.SelectionBase Selection { get; }
        public GridController Controller { get; } = new GridController();

        internal virtual bool CanEdit => true;

        internal CellContext Context(int row, int column) => new CellContext(this, new Position(row, column), GetCell(row, column));

        /// <summary>Sets a cell's value and tells the cell's and the grid's controllers.</summary>
        internal void SetValue(CellContext context, object value)
        {
            var cell = (Cell)context.Cell;
            if (Equals(cell.GetValue(context.Position.Row), value)) return;
            cell.SetValue(context.Position.Row, value);
            foreach (var c in cell.Controllers.Concat(Controller.List).ToList()) c.OnValueChanged(context, EventArgs.Empty);
            Invalidate();
        }

        /// <summary>Widens each column to its widest text.</summary>
        public void AutoSizeCells()
        {
            using (var g = CreateGraphics())
                for (int c = 0; c < ColumnsCount; c++)
                {
                    int w = 20;
                    for (int r = 0; r < RowsCount; r++)
                    {
                        var cell = GetCell(r, c);
                        if (cell != null) w = Math.Max(w, cell.PreferredWidth(g, r, Font));
                    }
                    GetColumn(c).Width = w;
                }
            Invalidate();
        }

        // ---- layout -------------------------------------------------------------------------

        int FirstRow => Math.Max(FixedRows, vScroll.Visible ? vScroll.Value : 0);
        int FirstColumn => Math.Max(FixedColumns, hScroll.Visible ? hScroll.Value : 0);
        int ColumnWidth(int c) { var ci = GetColumn(c); return ci.Visible ? ci.Width : 0; }

        IEnumerable<KeyValuePair<int, Rectangle>> Spans(int count, int fixedCount, int first, int limit, Func<int, int> size)
        {
            int p = 0;
            for (int i = 0; i < count && p < limit; i++)
            {
                if (i >= fixedCount && i < first) continue;
                int s = size(i);
                if (s > 0) yield return new KeyValuePair<int, Rectangle>(i, new Rectangle(p, 0, s, 0));
                p += s;
            }
        }

        IEnumerable<KeyValuePair<int, Rectangle>> VisibleRows() => Spans(RowsCount, FixedRows, FirstRow, ClientSize.Height, GetRowHeight);
        IEnumerable<KeyValuePair<int, Rectangle>> VisibleColumns() => Spans(ColumnsCount, FixedColumns, FirstColumn, ClientSize.Width, ColumnWidth);

        internal Rectangle CellRectangle(Position p)
        {
            foreach (var r in VisibleRows())
                if (r.Key == p.Row)
                    foreach (var c in VisibleColumns())
                        if (c.Key == p.Column) return new Rectangle(c.Value.X, r.Value.X, c.Value.Width, r.Value.Width);
            return Rectangle.Empty;
        }

        Position PositionAt(Point pt)
        {
            int row = -1, col = -1;
            foreach (var r in VisibleRows()) if (pt.Y >= r.Value.X && pt.Y < r.Value.Right) row = r.Key;
            foreach (var c in VisibleColumns()) if (pt.X >= c.Value.X && pt.X < c.Value.Right) col = c.Key;
            return row < 0 || col < 0 ? Position.Empty : new Position(row, col);
        }

        void UpdateScrollBars()
        {
            int height = ClientSize.Height - (hScroll.Visible ? hScroll.Height : 0), width = ClientSize.Width - (vScroll.Visible ? vScroll.Width : 0);
            SetScroll(vScroll, RowsCount, FixedRows, height, GetRowHeight);
            SetScroll(hScroll, ColumnsCount, FixedColumns, width, ColumnWidth);
        }

        /// <summary>Shows the bar when the rows (or columns) do not fit; its value is the first
        /// scrolled row, and its end lets the last page fill the control.</summary>
        static void SetScroll(ScrollBar bar, int count, int fixedCount, int room, Func<int, int> size)
        {
            for (int i = 0; i < fixedCount && i < count; i++) room -= size(i);
            int last = count, fitted = 0;
            while (last > fixedCount && room - size(last - 1) >= 0) { room -= size(last - 1); last--; fitted++; }
            bool show = last > fixedCount;
            if (bar.Visible != show) bar.Visible = show;
            if (!show) return;
            bar.Minimum = fixedCount;
            bar.LargeChange = Math.Max(1, fitted);
            bar.Maximum = last + bar.LargeChange - 1;
            if (bar.Value > last) bar.Value = last;
        }

        /// <summary>Scrolls so that the row is shown.</summary>
        internal void ShowRow(int row)
        {
            UpdateScrollBars();
            if (!vScroll.Visible || row < FixedRows) return;
            if (row < vScroll.Value) vScroll.Value = row;
            int bottom = ClientSize.Height - (hScroll.Visible ? hScroll.Height : 0);
            while (row > vScroll.Value && !VisibleRows().Any(r => r.Key == row && r.Value.Right <= bottom)) vScroll.Value++;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            UpdateScrollBars();
            var g = e.Graphics;
            var active = Selection.ActivePosition;
            foreach (var r in VisibleRows())
                foreach (var c in VisibleColumns())
                {
                    var rect = new Rectangle(c.Value.X, r.Value.X, c.Value.Width, r.Value.Width);
                    var cell = GetCell(r.Key, c.Key);
                    bool selected = r.Key >= FixedRows && c.Key >= FixedColumns && Selection.IsSelected(r.Key, c.Key);
                    if (cell != null) cell.Paint(g, rect, r.Key, selected, Font);
                    else
                    {
                        g.FillRectangle(selected ? SystemBrushes.Highlight : SystemBrushes.Window, rect);
                        g.DrawRectangle(Pens.LightGray, rect.X - 1, rect.Y - 1, rect.Width, rect.Height);
                    }
                    if (Focused && active.Row == r.Key && active.Column == c.Key)
                        ControlPaint.DrawFocusRectangle(g, new Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 3, rect.Height - 3));
                }
        }

        // ---- mouse and keys -----------------------------------------------------------------

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            var p = PositionAt(e.Location);
            if (p.Row < 0 || e.Button != MouseButtons.Left) return;
            EndEdit(false);
            if (p.Row < FixedRows)
            {
                if (EnableSort && GetCell(p.Row, p.Column) is ColumnHeader h && h.AutomaticSortEnabled) Sort(p.Column);
                return;
            }
            Selection.Click(p, ModifierKeys);
            var cell = GetCell(p.Row, p.Column);
            if (cell == null) return;
            if (cell.IsCheckBox(p.Row) && CanEdit && (cell.Editor == null || cell.Editor.EnableEdit))
                SetValue(Context(p.Row, p.Column), !(cell.GetValue(p.Row) is bool b && b));
            else if (cell.Editor != null && (cell.Editor.EditableMode & EditableMode.Focus) != 0) BeginEdit(p, null);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            var p = PositionAt(e.Location);
            var cell = p.Row >= FixedRows ? GetCell(p.Row, p.Column) : null;
            if (cell?.Editor != null && (cell.Editor.EditableMode & EditableMode.DoubleClick) != 0) BeginEdit(p, null);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            if (!vScroll.Visible) return;
            int v = vScroll.Value - Math.Sign(e.Delta) * 3;
            vScroll.Value = Math.Max(vScroll.Minimum, Math.Min(vScroll.Maximum - vScroll.LargeChange + 1, v));
        }

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right: case Keys.PageUp: case Keys.PageDown: case Keys.Home: case Keys.End: return true;
            }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled) return;
            var a = Selection.ActivePosition;
            int row = Math.Max(a.Row, FixedRows), col = Math.Max(a.Column, FixedColumns);
            int page = Math.Max(1, ClientSize.Height / DefaultHeight - FixedRows - 1);
            switch (e.KeyCode)
            {
                case Keys.Up: row--; break;
                case Keys.Down: row++; break;
                case Keys.Left: col = NextColumn(col, -1); break;
                case Keys.Right: col = NextColumn(col, 1); break;
                case Keys.PageUp: row -= page; break;
                case Keys.PageDown: row += page; break;
                case Keys.Home: row = FixedRows; break;
                case Keys.End: row = RowsCount - 1; break;
                case Keys.F2:
                    var cell = a.Row >= FixedRows ? GetCell(a.Row, a.Column) : null;
                    if (cell?.Editor != null && (cell.Editor.EditableMode & EditableMode.F2Key) != 0) BeginEdit(a, null);
                    return;
                default: return;
            }
            row = Math.Max(FixedRows, Math.Min(RowsCount - 1, row));
            col = Math.Max(FixedColumns, Math.Min(ColumnsCount - 1, col));
            if (row < FixedRows || col < 0) return;
            Selection.Click(new Position(row, col), e.Shift ? Keys.Shift : Keys.None);
            e.Handled = true;
        }

        /// <summary>The next shown column that way, or the same one at the edge.</summary>
        int NextColumn(int column, int step)
        {
            for (int c = column + step; c >= FixedColumns && c < ColumnsCount; c += step) if (ColumnWidth(c) > 0) return c;
            return column;
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            var a = Selection.ActivePosition;
            var cell = a.Row >= FixedRows ? GetCell(a.Row, a.Column) : null;
            if (e.Handled || char.IsControl(e.KeyChar) || cell == null) return;
            if (cell.IsCheckBox(a.Row) && e.KeyChar == ' ' && CanEdit) SetValue(Context(a.Row, a.Column), !(cell.GetValue(a.Row) is bool b && b));
            else if (cell.Editor != null && (cell.Editor.EditableMode & EditableMode.AnyKey) != 0) BeginEdit(a, e.KeyChar);
            e.Handled = true;
        }

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }

        // ---- editing and sorting -------------------------------------------------------------

        void BeginEdit(Position p, char? key)
        {
            var cell = GetCell(p.Row, p.Column);
            if (!CanEdit || cell?.Editor == null || !cell.Editor.EnableEdit || cell.IsCheckBox(p.Row)) return;
            EndEdit(false);
            ShowRow(p.Row);
            var rect = CellRectangle(p);
            if (rect.IsEmpty) return;
            Editing = cell.Editor;
            if (!Editing.StartEdit(Context(p.Row, p.Column), rect, key)) Editing = null;
        }

        /// <summary>Ends an edit: unless cancelled, the edited value goes to the cell.</summary>
        internal void EndEdit(bool cancel)
        {
            var editor = Editing;
            if (editor == null) return;
            Editing = null;
            bool focused = ContainsFocus;
            editor.FinishEdit(cancel);
            if (focused) Focus();
            Invalidate();
        }

        /// <summary>Sorts the rows below the fixed ones by a column, alternately up and down.</summary>
        void Sort(int column)
        {
            sortAscending = column != sortColumn || !sortAscending;
            sortColumn = column;
            var order = Enumerable.Range(FixedRows, Math.Max(0, RowsCount - FixedRows))
                .Select(r => new { r, v = GetCell(r, column)?.GetValue(r) }).ToList();
            Comparison<object> compare = (x, y) =>
                x == null || y == null ? (x == null ? 0 : 1) - (y == null ? 0 : 1)
                : x is IComparable cx && x.GetType() == y.GetType() ? cx.CompareTo(y)
                : string.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCulture);
            var sorted = order.OrderBy(o => o.v, Comparer<object>.Create(compare)).Select(o => o.r).ToList();
            if (!sortAscending) sorted.Reverse();
            Reorder(sorted);
            Selection.Reset();
            Invalidate();
        }

        internal virtual void Reorder(List<int> rows) { }
    }

    /// <summary>A grid of cells set one by one: grid(row, column) = cell.</summary>
    public class Grid : GridVirtual
    {
        public Grid()
        {
            Rows = new GridRows(this);
            Columns = new GridColumns(this);
        }

        public GridRows Rows { get; }
        public GridColumns Columns { get; }
        public override int RowsCount => Rows.Count;
        public override int ColumnsCount => Columns.Count;

        public ICell this[int row, int column]
        {
            get => GetCell(row, column);
            set { Rows[row].Cells[column] = (Cell)value; Invalidate(); }
        }

        internal override Cell GetCell(int row, int column) => row >= 0 && row < RowsCount && column >= 0 && column < ColumnsCount ? Rows[row].Cells[column] : null;
        internal override ColumnInfo GetColumn(int column) => Columns[column];

        /// <summary>Sets the number of rows and columns, keeping the cells that stay.</summary>
        public void Redim(int rows, int columns)
        {
            EndEdit(true);
            while (Columns.Count > columns) Columns.RemoveAt(Columns.Count - 1);
            while (Columns.Count < columns) Columns.Insert(Columns.Count);
            while (Rows.Count > rows) Rows.Remove(Rows.Count - 1);
            while (Rows.Count < rows) Rows.Insert(Rows.Count);
        }

        internal override void Reorder(List<int> rows)
        {
            var moved = rows.Select(r => Rows[r]).ToList();
            for (int i = 0; i < moved.Count; i++) Rows.List[FixedRows + i] = moved[i];
        }
    }

    public class GridRows
    {
        readonly Grid grid;
        internal readonly List<RowInfo> List = new List<RowInfo>();
        internal GridRows(Grid grid) { this.grid = grid; }

        public int Count => List.Count;
        public RowInfo this[int index] => List[index];
        internal int IndexOf(RowInfo row) => List.IndexOf(row);

        /// <summary>Inserts an empty row.</summary>
        public void Insert(int index)
        {
            var row = new RowInfo { Grid = grid };
            row.Cells.AddRange(new Cell[grid.Columns.Count]);
            List.Insert(index, row);
            Changed();
        }

        public void Remove(int index) => RemoveRange(index, 1);

        public void RemoveRange(int start, int count)
        {
            grid.EndEdit(true);
            List.RemoveRange(start, count);
            Changed();
        }

        /// <summary>Moves a row from one place to another.</summary>
        public void Move(int from, int to)
        {
            var row = List[from];
            List.RemoveAt(from);
            List.Insert(to, row);
            Changed();
        }

        void Changed() { grid.Selection.Trim(); grid.Invalidate(); }
    }

    public class GridColumns
    {
        readonly Grid grid;
        readonly List<ColumnInfo> list = new List<ColumnInfo>();
        internal GridColumns(Grid grid) { this.grid = grid; }

        public int Count => list.Count;
        public ColumnInfo this[int index] => list[index];

        public void Insert(int index)
        {
            list.Insert(index, new ColumnInfo());
            foreach (var r in grid.Rows.List) r.Cells.Insert(index, null);
            grid.Invalidate();
        }

        public void RemoveAt(int index)
        {
            list.RemoveAt(index);
            foreach (var r in grid.Rows.List) r.Cells.RemoveAt(index);
            grid.Invalidate();
        }
    }

    /// <summary>A grid that shows the items of a list (DataSource), one row each, below a header
    /// row; each column shows one property of the items.</summary>
    public class DataGrid : GridVirtual
    {
        object dataSource;

        public DataGrid()
        {
            Columns = new DataGridColumns(this);
            FixedRows = 1;
        }

        public DataGridColumns Columns { get; }
        public string DeleteQuestionMessage { get; set; }

        public object DataSource
        {
            get => dataSource;
            set { EndEdit(true); dataSource = value; Selection.Trim(); Invalidate(); }
        }

        IList Items => dataSource as IList;
        public override int RowsCount => FixedRows + (Items?.Count ?? 0);
        public override int ColumnsCount => Columns.Count;
        internal override bool CanEdit => !(dataSource is IBindingList b) || b.AllowEdit;

        internal object Item(int row) => row >= FixedRows && row - FixedRows < (Items?.Count ?? 0) ? Items[row - FixedRows] : null;

        /// <summary>The items of the selected rows.</summary>
        public object[] SelectedDataRows => Selection.GetSelectionRegion().GetRowsIndex().Select(Item).Where(i => i != null).ToArray();

        internal override Cell GetCell(int row, int column)
        {
            if (column >= Columns.Count) return null;
            return row < FixedRows ? (row == 0 ? Columns[column].Header : null) : Columns[column].DataCell;
        }

        internal override ColumnInfo GetColumn(int column) => Columns[column];

        public override void Refresh()
        {
            Selection.Trim();
            base.Refresh();
        }
    }

    public class DataGridColumn : ColumnInfo
    {
        internal ColumnHeader Header;
        internal DataCell DataCell;
    }

    public class DataGridColumns
    {
        readonly DataGrid grid;
        readonly List<DataGridColumn> list = new List<DataGridColumn>();
        internal DataGridColumns(DataGrid grid) { this.grid = grid; }

        public int Count => list.Count;
        public DataGridColumn this[int index] => list[index];

        /// <summary>A column for a property, edited as its type (check box for Boolean).</summary>
        public DataGridColumn Add(string property, string caption, Type type) => Add(property, caption, Cells.Editors.EditorBase.Create(type));

        public DataGridColumn Add(string property, string caption, Cells.Editors.EditorBase editor)
        {
            var c = new DataGridColumn { Header = new ColumnHeader(caption), DataCell = new DataCell(grid, property) { Editor = editor } };
            list.Add(c);
            grid.Invalidate();
            return c;
        }

        public void Clear()
        {
            grid.EndEdit(true);
            list.Clear();
            grid.Invalidate();
        }
    }
}

namespace SourceGrid.Selection
{
    /// <summary>The selected rows (or the active cell) and the active position.</summary>
    public class SelectionBase
    {
        readonly GridVirtual grid;
        readonly SortedSet<int> rows = new SortedSet<int>();
        internal SelectionBase(GridVirtual grid) { this.grid = grid; }

        public Position ActivePosition { get; private set; } = Position.Empty;
        public bool EnableMultiSelection { get; set; } = true;

        public RangeRegion GetSelectionRegion() => new RangeRegion(rows);

        public void SelectRow(int row, bool select)
        {
            if (select && !EnableMultiSelection) rows.Clear();
            if (select) rows.Add(row); else rows.Remove(row);
            if (select) ActivePosition = new Position(row, Math.Max(grid.FixedColumns, ActivePosition.Column));
            grid.ShowRow(row);
            grid.Invalidate();
        }

        /// <summary>Makes the row the only selected one and the active one.</summary>
        public void FocusRow(int row)
        {
            rows.Clear();
            SelectRow(row, true);
        }

        internal bool IsSelected(int row, int column)
            => rows.Contains(row) && (grid.SelectionMode == GridSelectionMode.Row || column == ActivePosition.Column);

        internal void Click(Position p, Keys modifiers)
        {
            if (!EnableMultiSelection || (modifiers & (Keys.Control | Keys.Shift)) == 0) rows.Clear();
            if ((modifiers & Keys.Shift) != 0 && ActivePosition.Row >= grid.FixedRows && EnableMultiSelection)
                for (int r = Math.Min(p.Row, ActivePosition.Row); r <= Math.Max(p.Row, ActivePosition.Row); r++) rows.Add(r);
            else if ((modifiers & Keys.Control) != 0 && rows.Contains(p.Row)) rows.Remove(p.Row);
            else rows.Add(p.Row);
            ActivePosition = p;
            grid.ShowRow(p.Row);
            grid.Invalidate();
        }

        internal void Reset()
        {
            rows.Clear();
            ActivePosition = Position.Empty;
        }

        /// <summary>Drops rows that no longer exist.</summary>
        internal void Trim()
        {
            rows.RemoveWhere(r => r >= grid.RowsCount);
            if (ActivePosition.Row >= grid.RowsCount) ActivePosition = Position.Empty;
        }
    }
}
