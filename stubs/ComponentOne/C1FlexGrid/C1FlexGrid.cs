// Stand-in for ComponentOne's C1FlexGrid control, which no registry serves: a small WinForms grid
// with the members that 007_FlexGridX calls (rows and columns, cell data, the DataSource table,
// header drags, the drag/sort/filter/edit hooks and GridChanged). It has no in-cell editor, sorting
// or filter editor, so Editor stays null, SortColumn is null until a caller sets it, and those hooks
// are left to derived grids.
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public class C1FlexGrid : Control
    {
        const int CellWidth = 90, CellHeight = 22;
        object _dataSource;
        int _dragRow = -1, _dragCol = -1;

        public C1FlexGrid()
        {
            DoubleBuffered = true;
            BackColor = SystemColors.Window;
            Rows = new RowCollection(this) { Fixed = 1 };
            Cols = new ColumnCollection(this) { Fixed = 1 };
            Rows.Add();
            Cols.Add();
        }

        public RowCollection Rows { get; }

        public ColumnCollection Cols { get; }

        public Column SortColumn { get; set; }

        public Control Editor => null;

        public event GridChangedEventHandler GridChanged;

        /// <summary>
        /// A DataTable gives one column per table column (Name and header text from it) and one row
        /// per table row, copied below the fixed row and column.
        /// </summary>
        public object DataSource
        {
            get { return _dataSource; }
            set
            {
                _dataSource = value;
                if (value is DataTable table)
                {
                    Rows.Items.RemoveRange(Rows.Fixed, Rows.Count - Rows.Fixed);
                    Cols.Items.RemoveRange(Cols.Fixed, Cols.Count - Cols.Fixed);
                    foreach (DataColumn dc in table.Columns)
                    {
                        var column = new Column { Owner = Cols, Name = dc.ColumnName };
                        Cols.Items.Add(column);
                        Rows[0].Values[column] = dc.ColumnName;
                    }
                    foreach (DataRow dr in table.Rows)
                    {
                        var row = new Row { Owner = Rows };
                        Rows.Items.Add(row);
                        foreach (DataColumn dc in table.Columns)
                            row.Values[Cols[dc.ColumnName]] = dr[dc];
                    }
                }
                Invalidate();
            }
        }

        public object this[int row, int col]
        {
            get { return GetData(row, col); }
            set { SetData(row, col, value); }
        }

        public object GetData(int row, int col)
        {
            return Rows[row].Values.TryGetValue(Cols[col], out var value) ? value : null;
        }

        public object GetData(int row, string colName)
        {
            var column = Cols[colName];
            return column == null ? null : GetData(row, column.Index);
        }

        public virtual bool SetData(int row, int col, object value)
        {
            return SetData(row, col, value, true);
        }

        /// <summary>Stores the value as given; the stand-in has no column types to coerce to.</summary>
        public virtual bool SetData(int row, int col, object value, bool coerce)
        {
            Rows[row].Values[Cols[col]] = value;
            Invalidate();
            return true;
        }

        internal void RaiseGridChanged(GridChangedEventArgs e)
        {
            OnGridChanged(this, e);
        }

        protected virtual void OnGridChanged(object sender, GridChangedEventArgs e)
        {
            GridChanged?.Invoke(sender, e);
            Invalidate();
        }

        protected virtual void OnBeforeDragColumn(DragRowColEventArgs e) { }

        protected virtual void OnBeforeDragRow(DragRowColEventArgs e) { }

        protected virtual void OnBeforeSort(SortColEventArgs e) { }

        protected virtual void OnAfterSort(SortColEventArgs e) { }

        protected virtual void OnAfterFilter(EventArgs e) { }

        protected virtual void OnValidateEdit(ValidateEditEventArgs e) { }

        static int Hit(int pixels, int size, int count)
        {
            int index = pixels / size;
            return pixels >= 0 && index < count ? index : -1;
        }

        /// <summary>A press on a column header (fixed row) or a row header (fixed column) starts a drag.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            int row = Hit(e.Y, CellHeight, Rows.Count), col = Hit(e.X, CellWidth, Cols.Count);
            _dragCol = row >= 0 && row < Rows.Fixed && col >= Cols.Fixed ? col : -1;
            _dragRow = col >= 0 && col < Cols.Fixed && row >= Rows.Fixed ? row : -1;
        }

        /// <summary>Releasing over another header raises the before-drag hook, then moves unless it cancels.</summary>
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            int row = Hit(e.Y, CellHeight, Rows.Count), col = Hit(e.X, CellWidth, Cols.Count);
            if (_dragCol >= 0 && col >= Cols.Fixed && col != _dragCol)
            {
                var args = new DragRowColEventArgs(-1, _dragCol, col);
                OnBeforeDragColumn(args);
                if (!args.Cancel) Cols[_dragCol].Move(col);
            }
            else if (_dragRow >= 0 && row >= Rows.Fixed && row != _dragRow)
            {
                var args = new DragRowColEventArgs(_dragRow, -1, row);
                OnBeforeDragRow(args);
                if (!args.Cancel) Rows[_dragRow].Move(row);
            }
            _dragCol = _dragRow = -1;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            for (int r = 0; r < Rows.Count; r++)
            {
                for (int c = 0; c < Cols.Count; c++)
                {
                    var cell = new Rectangle(c * CellWidth, r * CellHeight, CellWidth, CellHeight);
                    if (r < Rows.Fixed || c < Cols.Fixed) e.Graphics.FillRectangle(SystemBrushes.Control, cell);
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, cell);
                    TextRenderer.DrawText(e.Graphics, Convert.ToString(GetData(r, c)), Font, cell, ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                }
            }
        }
    }
}
