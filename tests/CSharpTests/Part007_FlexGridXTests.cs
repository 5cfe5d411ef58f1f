using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using FlexGridX;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 007 FlexGridX: undo and redo of column and row drags and of column adds and removals, and the
    /// grid extension helpers, over the C1FlexGrid stand-in.
    /// </summary>
    public class Part007_FlexGridXTests
    {
        /// <summary>Drags headers with the mouse, as a user does (cells are 90 x 22 pixels).</summary>
        class Grid : C1FlexGridX
        {
            public void Drag(int fromRow, int fromCol, int toRow, int toCol)
            {
                OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, fromCol * 90 + 45, fromRow * 22 + 11, 0));
                OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, toCol * 90 + 45, toRow * 22 + 11, 0));
            }

            public string Names => string.Join(",", Cols.Cast<Column>().Skip(1).Select(c => c.Name ?? "-"));

            public string FirstColumn => string.Join(",", Rows.Cast<Row>().Skip(1).Select(r => r[Cols[1].Name]));

            /// <summary>Removes count columns at index, reported as one change from index to index + count - 1.</summary>
            public void RemoveCols(int index, int count)
            {
                holdBackgroundEvents = true;
                for (int i = 0; i < count; i++) Cols.Remove(index);
                holdBackgroundEvents = false;
                OnGridChanged(this, new GridChangedEventArgs(GridChangedTypeEnum.ColRemoved, -1, index, -1, index + count - 1));
            }

            /// <summary>An edit of the cell about to be committed with no editor active, as a paste.</summary>
            public void Validate(int row, int col) => OnValidateEdit(new ValidateEditEventArgs(row, col));
        }

        static Grid NewGrid()
        {
            var table = new DataTable();
            foreach (var name in new[] { "A", "B", "C", "D" }) table.Columns.Add(name);
            table.Rows.Add("a1", "b1", "c1", "d1");
            table.Rows.Add("a2", "b2", "c2", "d2");
            table.Rows.Add("a3", "b3", "c3", "d3");
            return new Grid { DataSource = table, AllowUndoRedo = true };
        }

        [Fact]
        public void ColumnDragIsUndoneAndRedone()
        {
            var grid = NewGrid();
            grid.Drag(0, 3, 0, 1);
            Assert.Equal("C,A,B,D", grid.Names);
            grid.PerformUndo();
            Assert.Equal("A,B,C,D", grid.Names);
            grid.PerformRedo();
            Assert.Equal("C,A,B,D", grid.Names);
            Assert.Equal("c1,c2,c3", grid.FirstColumn);
        }

        [Fact]
        public void RowDragIsUndoneAndRedone()
        {
            var grid = NewGrid();
            grid.Drag(1, 0, 3, 0);
            Assert.Equal("a2,a3,a1", grid.FirstColumn);
            grid.PerformUndo();
            Assert.Equal("a1,a2,a3", grid.FirstColumn);
            grid.PerformRedo();
            Assert.Equal("a2,a3,a1", grid.FirstColumn);
        }

        [Fact]
        public void MultiColumnAddIsUndoneByRemovingTheAddedColumns()
        {
            var grid = NewGrid();
            grid.Cols.InsertRange(2, 2);
            Assert.Equal("A,-,-,B,C,D", grid.Names);
            grid.PerformUndo();
            Assert.Equal("A,B,C,D", grid.Names);
            // the replay itself is not recorded
            Assert.Equal(0, grid.UndoRedoManager.UndoStackCount);
            Assert.Equal(1, grid.UndoRedoManager.RedoStackCount);
            grid.PerformRedo();
            Assert.Equal("A,-,-,B,C,D", grid.Names);
        }

        [Fact]
        public void CommandExecutedAfterAnUndoDropsTheRedoHistory()
        {
            var grid = NewGrid();
            Action<object[]> move = values => grid.Cols[Convert.ToInt32(values[0])].Move(Convert.ToInt32(values[1]));
            grid.ExecuteCommand(ReversibleCommand.CreateCommand(move, move, new object[] { 4, 1 }, new object[] { 1, 4 }));
            Assert.Equal("D,A,B,C", grid.Names);
            grid.PerformUndo();
            grid.ExecuteCommand(ReversibleCommand.CreateCommand(move, move, new object[] { 3, 1 }, new object[] { 1, 3 }));
            Assert.Equal("C,A,B,D", grid.Names);
            Assert.Equal(0, grid.UndoRedoManager.RedoStackCount);
            grid.PerformRedo();
            Assert.Equal("C,A,B,D", grid.Names);
        }

        [Fact]
        public void ColumnRemovalIsUndoneAsABlankColumnAtItsPlace()
        {
            var grid = NewGrid();
            grid.Cols.Remove(2);
            Assert.Equal("A,C,D", grid.Names);
            grid.PerformUndo();
            Assert.Equal("A,-,C,D", grid.Names);
            grid.PerformRedo();
            Assert.Equal("A,C,D", grid.Names);
        }

        [Fact]
        public void SeveralColumnsRemovedAtOnceAreUndoneAsAsManyBlankColumns()
        {
            var grid = NewGrid();
            grid.RemoveCols(2, 2);
            Assert.Equal("A,D", grid.Names);
            grid.PerformUndo();
            Assert.Equal("A,-,-,D", grid.Names);
            grid.PerformRedo();
            Assert.Equal("A,D", grid.Names);
        }

        [Fact]
        public void NothingIsRecordedWhileUndoRedoIsOffOrHeldBack()
        {
            var grid = NewGrid();
            grid.holdBackgroundEvents = true;
            grid.Cols.Insert(2);
            grid.holdBackgroundEvents = false;
            Assert.Equal(0, grid.UndoRedoManager.UndoStackCount);
            grid.AllowUndoRedo = false;
            grid.Drag(0, 3, 0, 1);
            grid.PerformUndo();
            Assert.Equal("B,A,-,C,D", grid.Names);
        }

        [Fact]
        public void UndoStackKeepsTheNewestEntriesAndStepsBackToAnId()
        {
            var grid = NewGrid();
            grid.MaximumUndoOperationCount = 2;
            grid.Cols.Insert(5);
            grid.Cols.Insert(6);
            grid.Cols.Insert(7);
            Assert.Equal(2, grid.UndoRedoManager.UndoStackCount);
            var oldest = grid.UndoRedoManager.UndoStack.Cast<ReversibleCommand>().First();
            grid.UndoRedoManager.Undo(oldest.ID);
            Assert.Equal("A,B,C,D,-", grid.Names);
            grid.UndoRedoManager.Redo(oldest.ID);
            Assert.Equal(7, grid.Cols.Count);
            Assert.Throws<ArgumentException>(() => grid.UndoRedoManager.Undo("no such id"));
        }

        [Fact]
        public void PasteIntoARowWithAnEmptyIdIsValidated()
        {
            var table = new DataTable();
            foreach (var name in new[] { "ID", "LINE_NUMBER", "NAME", "RECORD_LOCKED" }) table.Columns.Add(name);
            table.Rows.Add("7", "1", "Desk", "0");
            var grid = new Grid { DataSource = table };
            grid.Rows.Add();
            grid[2, 3] = "Chair";
            grid.AllowUndoRedo = true;
            C1FlexGridX.beforeTxtChange = null;
            Clipboard.SetText("Table");
            // a new row whose ID and LINE_NUMBER are still empty
            grid.Validate(2, 3);
            Assert.Null(C1FlexGridX.beforeTxtChange);
            // the same paste into the sort column stashes the clipboard text
            grid.SortColumn = grid.Cols["NAME"];
            grid.Validate(2, 3);
            Assert.Equal(new[] { "", "", "Chair", "Table" }, new[] { C1FlexGridX.Sort_ID, C1FlexGridX.Sort_LineNumber, C1FlexGridX.Sort_OldVal, C1FlexGridX.Sort_NewVal });
        }

        [Fact]
        public void ExtensionHelpersWalkCellsHeadersAndColumns()
        {
            var grid = NewGrid();
            int normal = 0, all = 0;
            grid.ForEachNormalCell((r, c) => normal++);
            grid.ForEachCell((r, c) => all++);
            Assert.Equal(12, normal);
            Assert.Equal(20, all);
            var headers = "";
            grid.ForEachColumnHeaderWhere((r, c) => c != 2, (r, c) => headers += grid[r, c]);
            Assert.Equal("ACD", headers);
            Assert.Equal("D", ((Column)grid.Cols.LastOrDefault(c => ((Column)c).Name != null)).Name);
            Assert.Equal(new[] { "B", "C" }, grid.Cols.Where(c => c.Index == 2 || c.Index == 3).Select(c => ((Column)c).Name));
            Assert.True(grid.Cols.All(c => c.Index >= 0));
            grid.Rows.Fixed = 2;
            Assert.Throws<ArgumentNullException>(() => grid.ForEachColumnHeader((r, c) => { }));
        }
    }
}
