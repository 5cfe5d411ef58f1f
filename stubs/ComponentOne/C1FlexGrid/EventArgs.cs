// Stand-in for ComponentOne's C1FlexGrid event arguments and the grid-changed kinds that
// 007_FlexGridX reads.
using System;

namespace C1.Win.C1FlexGrid
{
    public enum GridChangedTypeEnum
    {
        RowAdded,
        RowRemoved,
        ColAdded,
        ColRemoved
    }

    public delegate void GridChangedEventHandler(object sender, GridChangedEventArgs e);

    /// <summary>A change to the grid's layout over the cell range (r1, c1) to (r2, c2).</summary>
    public class GridChangedEventArgs : EventArgs
    {
        public GridChangedTypeEnum GridChangedType;
        public int r1, c1, r2, c2;

        public GridChangedEventArgs(GridChangedTypeEnum type, int r1, int c1, int r2, int c2)
        {
            GridChangedType = type;
            this.r1 = r1; this.c1 = c1; this.r2 = r2; this.c2 = c2;
        }
    }

    /// <summary>A row or column about to be dragged from Row or Col to Position.</summary>
    public class DragRowColEventArgs : EventArgs
    {
        public DragRowColEventArgs(int row, int col, int position)
        {
            Row = row; Col = col; Position = position;
        }

        public int Row { get; }
        public int Col { get; }
        public int Position { get; }
        public bool Cancel { get; set; }
    }

    /// <summary>A sort by the column Col.</summary>
    public class SortColEventArgs : EventArgs
    {
        public SortColEventArgs(int col)
        {
            Col = col;
        }

        public int Col { get; }
        public bool Cancel { get; set; }
    }

    /// <summary>An edit of the cell (Row, Col) about to be committed.</summary>
    public class ValidateEditEventArgs : EventArgs
    {
        public ValidateEditEventArgs(int row, int col)
        {
            Row = row; Col = col;
        }

        public int Row { get; }
        public int Col { get; }
        public bool Cancel { get; set; }
    }
}
