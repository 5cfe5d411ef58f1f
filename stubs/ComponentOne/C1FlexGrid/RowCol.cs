// Stand-in for ComponentOne's C1FlexGrid rows and columns (RowCol, Row, Column and their
// collections): only the members that 007_FlexGridX and its example call.
using System.Collections;
using System.Collections.Generic;

namespace C1.Win.C1FlexGrid
{
    /// <summary>A row or a column of the grid.</summary>
    public abstract class RowCol
    {
        internal RowColCollection Owner;

        public object UserData { get; set; }

        public int Index => Owner.IndexOf(this);

        /// <summary>Moves this row or column to the given index.</summary>
        public void Move(int indexNew)
        {
            Owner.Move(Index, indexNew);
        }
    }

    public class Row : RowCol
    {
        /// <summary>Cell values of the row, kept by column so that they follow column moves.</summary>
        internal readonly Dictionary<Column, object> Values = new Dictionary<Column, object>();

        public object this[string colName] => Owner.Grid.GetData(Index, colName);
    }

    public class Column : RowCol
    {
        public string Name { get; set; }
    }

    /// <summary>Ordered rows or columns; Fixed of them (headers) come first, then Frozen ones.</summary>
    public abstract class RowColCollection : IEnumerable
    {
        internal readonly List<RowCol> Items = new List<RowCol>();

        internal RowColCollection(C1FlexGrid grid)
        {
            Grid = grid;
        }

        public C1FlexGrid Grid { get; }

        public int Count => Items.Count;

        public int Fixed { get; set; }

        public int Frozen { get; set; }

        public IEnumerator GetEnumerator() => Items.GetEnumerator();

        internal int IndexOf(RowCol item) => Items.IndexOf(item);

        internal abstract RowCol Create();

        internal abstract void RaiseChanged(bool added, int first, int last);

        internal RowCol InsertItem(int index)
        {
            var item = Create();
            item.Owner = this;
            Items.Insert(index, item);
            RaiseChanged(true, index, index);
            return item;
        }

        public void Remove(int index)
        {
            var item = Items[index];
            Items.RemoveAt(index);
            if (item is Column column)
                foreach (Row row in Grid.Rows)
                    row.Values.Remove(column);
            RaiseChanged(false, index, index);
        }

        internal void Move(int index, int indexNew)
        {
            var item = Items[index];
            Items.RemoveAt(index);
            Items.Insert(indexNew, item);
            Grid.Invalidate();
        }
    }

    public class RowCollection : RowColCollection
    {
        internal RowCollection(C1FlexGrid grid) : base(grid) { }

        public Row this[int index] => (Row)Items[index];

        public Row Insert(int index) => (Row)InsertItem(index);

        public Row Add() => Insert(Count);

        internal override RowCol Create() => new Row();

        internal override void RaiseChanged(bool added, int first, int last)
        {
            Grid.RaiseGridChanged(new GridChangedEventArgs(added ? GridChangedTypeEnum.RowAdded : GridChangedTypeEnum.RowRemoved, first, -1, last, -1));
        }
    }

    public class ColumnCollection : RowColCollection
    {
        internal ColumnCollection(C1FlexGrid grid) : base(grid) { }

        public Column this[int index] => (Column)Items[index];

        /// <summary>The column of that name, or null.</summary>
        public Column this[string name] => (Column)Items.Find(c => ((Column)c).Name == name);

        public Column Insert(int index) => (Column)InsertItem(index);

        public Column Add() => Insert(Count);

        /// <summary>Inserts count columns at index, reported as one change from index to index + count - 1.</summary>
        public void InsertRange(int index, int count)
        {
            for (int i = 0; i < count; i++)
            {
                var column = Create();
                column.Owner = this;
                Items.Insert(index + i, column);
            }
            RaiseChanged(true, index, index + count - 1);
        }

        internal override RowCol Create() => new Column();

        internal override void RaiseChanged(bool added, int first, int last)
        {
            Grid.RaiseGridChanged(new GridChangedEventArgs(added ? GridChangedTypeEnum.ColAdded : GridChangedTypeEnum.ColRemoved, -1, first, -1, last));
        }
    }
}
