using C1.Win.C1FlexGrid;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace FlexGridX
{
    /// <summary>
    /// Grid that records column drags, row drags and column inserts and removals in an
    /// UndoRedoManager while AllowUndoRedo is true. Before a cell is written it also keeps a
    /// one-row copy of that row in the static beforeTxtChange.
    /// </summary>
    [ToolboxBitmap(typeof(C1FlexGridX), "C1FlexGridX.png")]
    [ToolboxItem(true)]
    [Description("C1FlexGridX is a class that extends the C1FlexGrid and provides additional features to support Undo and Redo")]
    public class C1FlexGridX : C1FlexGrid, IUndoRedo
    {
        #region -Fields-

        /// <summary>
        /// Set only after the base constructor returns. OnGridChanged checks it, so grid changes
        /// raised during base construction are never recorded.
        /// </summary>
        private bool _baseCreated = false;
        private bool _allowUndoRedo = false;
        /// <summary>
        /// Handed to the UndoRedoManager when AllowUndoRedo creates it, and pushed to it on later
        /// changes.
        /// </summary>
        private int _maximumUndoOperationCount = 500;

        /// <summary>
        /// While true, OnGridChanged records no column inserts or removals. Callers can set it
        /// around bulk changes that should not reach the undo history.
        /// </summary>
        public bool holdBackgroundEvents = false;

        /// <summary>
        /// These static fields are shared by every grid instance. OnValidateEdit fills them only
        /// when the edited column is the current sort column.
        /// </summary>
        public static string Sort_Row;
        public static string Sort_Col;
        public static string Sort_OldVal;
        public static string Sort_NewVal;
        public static string Sort_LineNumber;
        public static string Sort_ID;
        public static bool bSortSameCol = false;

        /// <summary>
        /// Static, so one copy is shared by all grids. Each call to GetCopyOfSelectedRow that finds
        /// the row replaces it.
        /// </summary>
        public static DataTable beforeTxtChange { get; set; }

        /// <summary>
        /// Filled by UpdateColSort with one RowColUserData ID per row. currentColOrder is filled by
        /// UpdateRowSort with one ID per column.
        /// </summary>
        List<string> currentRowOrder;
        List<String> currentColOrder;
        int lastSortIndex = -1;
        string _lastFilterDefinition = "";
        string _currentFilterDefinition = "";
        object[] oldBeforeSortValue;
        object[] newBeforeSortValue;

        string[] ignoreEditGridList = { "ENT_CODE", "ENT_DESC", "CAT_CODE", "CAT_DATE", "CAT_VERSION", "CAT_DESC", "QTY", "PART_NUM", "PART_DESC", "PART_DESC_EXT", "PART_TYPE", "TAG1", "TAG2", "TAG3", "TAG4", "TAG5", "LIST_PRICE", "CUSTOMER_PERCENT", "CUSTOMER_PRICE", "DEALER_PRICE", "DEALER_PERCENT", "MARGIN", "MARGIN_PERCENT", "PRICE_ZONE", "IMAGE_FILE", "PART_CLASS", "GENERIC_CODE", "WEIGHT", "WEIGHT_EXT", "VOLUME", "VOLUME_EXT", "TYPE_PATH", "SPECIAL_NUMBER", "SIF_NOTE", "REPORT_NOTE", "CREATOR_NAME", "CREATE_DATE_TIME", "MODIFICATION_DATE_TIME", "MODIFICATION_USER", "LINE_ITEM_NOTES", "LINE_NUMBER", "BREAD_CRUMB_TRAIL" };
        #endregion

        #region -Constructors-

        [Description("C1FlexGridX is a class that extends the C1FlexGrid and provides additional features to support Undo and Redo")]
        public C1FlexGridX() : base()
        {
            // Set here rather than in the field initializer, so that events raised inside base()
            // still see false.
            _baseCreated = true;
        }

        #endregion

        #region -Overridden Methods from C1FlexGrid-

        /// <summary>
        /// Overrides the ColumnMove event to record the operation() if undo/redo is enabled
        /// </summary>
        /// <param name="e"></param>
        protected override void OnBeforeDragColumn(DragRowColEventArgs e)
        {
            // The base call raises the event first, and the move is recorded afterwards.
            base.OnBeforeDragColumn(e);
            if (AllowUndoRedo && !UndoRedoManager.Performing)
            {
                // One delegate serves both directions: it moves the column at values[0] to
                // values[1]. Dragging column 3 to position 5 gives {5, 3} and {3, 5}, so one
                // replay moves 3 to 5 and the other moves 5 back to 3.
                object[] oldValues = { e.Position, e.Col };
                object[] newValues = { e.Col, e.Position };
                Action<object[]> command = (values) =>
                {
                    int oldPosition = Convert.ToInt32(values[0]);
                    int newPosition = Convert.ToInt32(values[1]);
                    Cols[oldPosition].Move(newPosition);
                };
                // newValues is passed before oldValues here. The row-drag override passes them the
                // other way round.
                ReversibleCommand column = ReversibleCommand.CreateCommand(command, command, newValues, oldValues, ReversibleCommandTypeEnum.Layout,
                    string.Format("Drag Column {0} to  {1}", e.Col, e.Position),
                    string.Format("Drag Column {0} to  {1}", e.Position, e.Col),
                    string.Format("Drag Column {0} to  {1}", e.Position, e.Col)
                );
                // Drags go through UpdateRedo, while column inserts and removals go through
                // Update.
                UndoRedoManager.UpdateRedo(column);
            }
        }

        /// <summary>
        /// Overrides the RowMove event to record the oliperation if undo/redo is enabled
        /// </summary>
        /// <param name="e"></param>
        protected override void OnBeforeDragRow(DragRowColEventArgs e)
        {
            base.OnBeforeDragRow(e);
            if (AllowUndoRedo && !UndoRedoManager.Performing)
            {
                // Same scheme as the column drag: values[0] is the row to move and values[1] is
                // its target position.
                object[] oldValues = { e.Row, e.Position };
                object[] newValues = { e.Position, e.Row };
                Action<object[]> command = (values) =>
                {
                    int oldPosition = Convert.ToInt32(values[0]);
                    int newPosition = Convert.ToInt32(values[1]);
                    Rows[oldPosition].Move(newPosition);
                };
                ReversibleCommand row = ReversibleCommand.CreateCommand(command, command, oldValues, newValues, ReversibleCommandTypeEnum.Layout,
                   string.Format("Drag Row {0} to  {1}", e.Row, e.Position),
                   string.Format("Drag Row {0} to  {1}", e.Position, e.Row),
                   "Operation Performed"
                );
                UndoRedoManager.UpdateRedo(row);
            }
        }

        /// <summary>
        /// Overrides the grid data change even to record the operation if undo/redo is enabled
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected override void OnGridChanged(object sender, GridChangedEventArgs e)
        {
            base.OnGridChanged(sender, e);
            // Performing is true while the manager replays a command. Skipping then keeps the
            // inserts and removals made by an undo or redo from being recorded again.
            if (_baseCreated && AllowUndoRedo && !UndoRedoManager.Performing && !holdBackgroundEvents)
            {
                // Only these four change types are routed. The row handlers record nothing, and
                // every other change type is ignored.
                switch (e.GridChangedType)
                {
                    case GridChangedTypeEnum.ColAdded:
                        OnColAdded(e);
                        break;
                    case GridChangedTypeEnum.ColRemoved:
                        OnColRemoved(e);
                        break;
                    case GridChangedTypeEnum.RowAdded:
                        OnRowAdded(e);
                        break;
                    case GridChangedTypeEnum.RowRemoved:
                        OnRowRemoved(e);
                        break;
                }
            }
        }

        /// <summary>
        /// Overrided function to record column added operation for undo/redo if undo/redo is enabled
        /// </summary>
        /// <param name="e"></param>
        protected virtual void OnColAdded(GridChangedEventArgs e)
        {
            // An insert reported with c2 of 0 is not recorded.
            if (AllowUndoRedo && !UndoRedoManager.Performing && e.c1 >= 0 && e.c2 > 0)
            {
                // Rebuilds each column's UserData and currentColOrder before the insert is
                // recorded.
                UpdateRowSort();
                // The third element picks the direction: true inserts at c1..c2 and false removes
                // at c1..c2. With c1 = 2 and c2 = 4, indices 2, 3 and 4 are visited.
                object[] oldValues = { e.c1, e.c2, true };
                object[] newValues = { e.c1, e.c2, false };
                Action<object[]> command = (values) =>
                {
                    int start = Convert.ToInt32(values[0]);
                    int end = Convert.ToInt32(values[1]);
                    bool isAdding = Convert.ToBoolean(values[2]);
                    // Inclusive at both ends. Each removal takes the column at start, since the
                    // ones after it move up by one.
                    for (int index = start; index <= end; index++)
                    {
                        if (isAdding) { Cols.Insert(index); }
                        else { Cols.Remove(start); }
                    }
                };
                ReversibleCommand column = ReversibleCommand.CreateCommand(command, command, oldValues, newValues, ReversibleCommandTypeEnum.Layout,
                    "Add Column", "Remove Column", "Operation Performed"
                );
                UndoRedoManager.Update(column);
            }
        }

        /// <summary>
        /// Overrided function to record column removed operation for undo/redo if undo/redo is enabled
        /// </summary>
        /// <param name="e"></param>
        protected virtual void OnColRemoved(GridChangedEventArgs e)
        {
            // The columns c1..c2 are replayed as blank ones; their names and cells are not kept.
            if (AllowUndoRedo && !UndoRedoManager.Performing && e.c1 >= 0 && e.c2 > 0)
            {
                // Rebuilds each row's UserData and currentRowOrder before the removal is recorded.
                UpdateColSort();
                // The third element picks the direction: true re-inserts columns at c1..c2 and
                // false removes the columns at c1..c2.
                object[] oldValue = { e.c1, e.c2, false };
                object[] newValue = { e.c1, e.c2, true };
                Action<object[]> command = (values) =>
                {
                    int start = Convert.ToInt32(values[0]);
                    int end = Convert.ToInt32(values[1]);
                    bool isAdding = Convert.ToBoolean(values[2]);
                    for (int index = start; index <= end; index++)
                    {
                        if (isAdding) { Cols.Insert(index); }
                        else { Cols.Remove(start); }
                    }
                };
                ReversibleCommand column = ReversibleCommand.CreateCommand(command, command, oldValue, newValue, ReversibleCommandTypeEnum.Layout,
                    "Remove Column", "Add Column", "Operation Performed"
                );
                UndoRedoManager.Update(column);
            }
        }

        /// <summary>
        /// Overrided function called when rows are added; records nothing
        /// </summary>
        /// <param name="e"></param>
        protected virtual void OnRowAdded(GridChangedEventArgs e)
        {
        }

        /// <summary>
        /// Overrided function called when rows are removed; records nothing
        /// </summary>
        /// <param name="e"></param>
        protected virtual void OnRowRemoved(GridChangedEventArgs e)
        {
        }

        /// <summary>
        /// Overrided function called before sorting the data
        /// </summary>
        /// <param name="e"></param>
        protected override void OnBeforeSort(SortColEventArgs e)
        {
            base.OnBeforeSort(e);
        }

        /// <summary>
        /// Overrided function called after sorting the data
        /// </summary>
        /// <param name="e"></param>
        protected override void OnAfterSort(SortColEventArgs e)
        {
            base.OnAfterSort(e);
        }

        /// <summary>
        /// Overrided function called after a column filter is applied
        /// </summary>
        /// <param name="e"></param>
        protected override void OnAfterFilter(EventArgs e)
        {
            base.OnAfterFilter(e);
        }

        /// <summary>
        /// Before an edit is committed, keeps a copy of the row with its old value. Edits to the
        /// sort column are stashed in the static Sort_ fields instead.
        /// </summary>
        protected override void OnValidateEdit(ValidateEditEventArgs e)
        {
            base.OnValidateEdit(e);
            string colName = Cols[e.Col].Name;
            int index = Cols["RECORD_LOCKED"].Index;
            // An edit to the column the grid is sorted by stores the row, column, old text, editor
            // text (the clipboard's text when no editor is active, as below), LINE_NUMBER and ID in
            // the statics; an empty cell gives "". It then returns without copying the row.
            if (Cols.Grid.SortColumn != null && Cols.Grid.SortColumn.Name == colName)
            {
                string ID = Convert.ToString(this.GetData(e.Row, "ID"));
                string lineNumber = Convert.ToString(this.GetData(e.Row, "LINE_NUMBER"));
                Sort_OldVal = Convert.ToString(this.GetData(e.Row, e.Col));
                Sort_Row = e.Row.ToString();
                Sort_Col = e.Col.ToString();
                Sort_NewVal = this.Editor != null ? this.Editor.Text : Clipboard.GetText(TextDataFormat.Text);
                Sort_LineNumber = lineNumber;
                Sort_ID = ID;
                bSortSameCol = true;
                return;
            }
            else if(colName == "RECORD_LOCKED")
            {
                // Edits to RECORD_LOCKED are never copied.
                return;
            }
            if (AllowUndoRedo && !UndoRedoManager.Performing)
            {
                string Value="";
                // With no active editor, the new value is taken from the clipboard's text. If the
                // clipboard holds no text, Value stays "".
                if (this.Editor == null)
                {
                    IDataObject obj = Clipboard.GetDataObject();
                    if (obj.GetDataPresent(DataFormats.Text)) { Value = (string)obj.GetData(DataFormats.Text, false); }
                }
                else   {   Value = this.Editor.Text;
                    if(Value !="")
                    {
                        // Strips leading and trailing CR, LF and spaces, so a trailing newline
                        // does not count as a change.
                        Value = Value.Trim('\r', '\n', ' ');
                    }
                   
                }
                var userRow = (DataTable)this.DataSource;
                if (this.GetData(e.Row, e.Col) != null)
                {
                    // The comparison is on string forms. An unchanged value returns here and no
                    // copy is taken.
                    if (Value == this.GetData(e.Row, e.Col).ToString()) { return; }
                    // The copy keeps the value the cell has before this edit.
                    GetCopyOfSelectedRow(Convert.ToString(this.GetData(e.Row, "ID")), (this.GetData(e.Row, e.Col)), colName);

                }
            }
        }
        /// <summary>
        /// Builds a one-row table with the DataSource schema and fills it from the first row whose
        /// ID matches. The cell at columnName is overwritten with Value. An empty ID or no match
        /// leaves beforeTxtChange as it was.
        /// </summary>
        void GetCopyOfSelectedRow(string ID, object Value, string columnName)
        {
            try
           {
                // The cast requires DataSource to be a DataTable. Otherwise the exception reaches
                // the catch below.
                DataTable dt= (DataTable)this.DataSource;
                DataTable dtData = dt.Clone();

                if (ID !="")
                {
                    // Doubling single quotes keeps the ID a literal inside the Select filter. For
                    // example, A'B becomes 'A''B'.
                    DataRow[] foundItemIdRow = dt.Select("ID='" + ID.Replace("'", "''") + "'");
                    if (foundItemIdRow.Count() > 0)
                    {
                        // Only the first match is copied if several rows share the ID.
                        dtData.Rows.Add(foundItemIdRow[0].ItemArray);
                        dtData.Rows[0][columnName] = Value;
                        beforeTxtChange= dtData;
                    }
                }
            }
            catch (Exception exp)
            {
                // Errors are shown to the user rather than thrown, so the edit itself goes on.
                MessageBox.Show(exp.ToString());
            }
        }

        /// <summary>
        /// Overrided function to keep a copy of the row before a cell is changed
        /// </summary>
        /// <param name="row"></param>
        /// <param name="col"></param>
        /// <param name="value"></param>
        public override bool SetData(int row, int col, object value)
        {
            // The early returns below apply only while recording is on and no undo or redo is
            // replaying.
            if (AllowUndoRedo && !UndoRedoManager.Performing)
            {
                object[] oldValues = { row, col, this[row, col], this.Rows[row]["LINE_NUMBER"], this.Rows[row]["ID"] };
                object[] newValues = { row, col, value, this.Rows[row]["LINE_NUMBER"], this.Rows[row]["ID"] };
              
                // Writing null over null is reported as success without touching the grid.
                if (value == null && this[row, col] == null) { return true; }

                // The old object is compared with the new value's string form. An old "5" with a
                // new int 5 is skipped, but an old int 5 with a new "5" is written.
                string newValue = Convert.ToString(newValues[2]);
                if (oldValues[2] != null && oldValues[2].Equals(newValue)) { return true; }
            }
          
            string colName = Cols[col].Name;
            // The row copy is taken whether or not undo/redo is enabled.
            if (this.GetData(row, "ID") != null)
            {
                GetCopyOfSelectedRow(this.GetData(row, "ID").ToString(), (this.GetData(row, col)), colName);
            }
            // This class does not override the four-argument overload, so this call does not
            // re-enter this method.
            return SetData(row, col, value, true);
        }

        #endregion

        #region -Public Method(s)-

        /// <summary>
        /// Gets or sets Maximum number of items which can be stored in the stack so as to perform Undo, once reaches to max, automatically start deleting the oldest one
        /// </summary>
        [Category("Undo-Redo")]
        [Description("Get or set maximum number of saved operations which could be undo")]
        public int MaximumUndoOperationCount
        {
            get { return _maximumUndoOperationCount; }
            set
            {
                // There is no range check. Without a manager, the value takes effect when
                // AllowUndoRedo next creates one.
                if (value != _maximumUndoOperationCount)
                {
                    _maximumUndoOperationCount = value;
                    if (UndoRedoManager != null) { UndoRedoManager.UndoRedoStackLimit = value; }
                }
            }
        }

        /// <summary>
        /// Gets or sets whether the grid should record all the records operations for undo/redo
        /// </summary>
        [Category("Undo-Redo")]
        [Description("Get or set if control should listen to undo redo commands")]
        public bool AllowUndoRedo
        {
            get { return _allowUndoRedo; }
            set
            {
                // The inequality check keeps Reset from running on a manager that was never
                // created. Disabling keeps the manager but clears it, and re-enabling replaces it
                // with a new one.
                if (_allowUndoRedo != value)
                {
                    _allowUndoRedo = value;
                    if (_allowUndoRedo)
                    {
                        // Column and row UserData are rebuilt right after the manager is created.
                        UndoRedoManager = new UndoRedoManager(MaximumUndoOperationCount);
                        UndoRedoManager.UndoRedoStackUpdate += (s, a) => { OnUndoRedoManagerUpdated(a); };
                        InitializeOtherItemsForUndoRedo();
                    }
                    else { UndoRedoManager.Reset(); }
                }
            }
        }

        /// <summary>
        /// Gets undo-redo manager associated with this
        /// </summary>
        [Category("Undo-Redo")]
        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        [Description("Gets Undo Redo Controller")]
        public UndoRedoManager UndoRedoManager { get; private set; }

        /// <summary>
        /// Perform undo
        /// </summary>
        public void PerformUndo()
        {
            // Does nothing while undo/redo is disabled. PerformRedo and ExecuteCommand follow the
            // same rule.
            if(AllowUndoRedo)
            {
                UndoRedoManager.Undo();
            }
        }

        /// <summary>
        /// Perform redo
        /// </summary>
        public void PerformRedo()
        {
            if (AllowUndoRedo)
            {
                UndoRedoManager.Redo();
            }
        }

        /// <summary>
        /// Execute command
        /// </summary>
        /// <param name="command">Command to be performed</param>
        public void ExecuteCommand(ReversibleCommand command)
        {
            // Commands arriving while the manager is replaying are dropped, so they never nest
            // inside an undo or redo.
            if (AllowUndoRedo && !UndoRedoManager.Performing)
            {
                UndoRedoManager.Execute(command);
            }
        }

        #endregion

        #region -Protected Method(s)-

        /// <summary>
        /// On Undo performed method
        /// </summary>
        /// <param name="e">Event arguemnt</param>
        protected virtual void OnUndoPerformed(EventArgs e)
        {
            // Raised with a null sender, so handlers cannot use sender to find the grid. The other
            // two raisers do the same.
            UndoPerformed?.Invoke(null, e);
        }

        /// <summary>
        /// On redo performed method
        /// </summary>
        /// <param name="e">Event arguemnt</param>
        protected virtual void OnRedoPerformed(EventArgs e)
        {
            RedoPerformed?.Invoke(null, e);
        }

        /// <summary>
        /// On Undo Redo Manager updated method
        /// </summary>
        /// <param name="e">UndoRedo Event arguemnt</param>
        protected virtual void OnUndoRedoManagerUpdated(UndoRedoEventArgs e)
        {
            UndoRedoManagerUpdated?.Invoke(null, e);
        }

        #endregion

        #region -Privtae Method(s)-

        /// <summary>
        /// Intialize other items required for undo/redo operations
        /// </summary>
        private void InitializeOtherItemsForUndoRedo()
        {

            // Rebuilds both orders. Any UserData already on rows or columns is replaced.
            UpdateColSort();
            UpdateRowSort();

        }

        /// <summary>
        /// Updates the Column sorting order
        /// </summary>
        private void UpdateColSort()
        {
            // Each row gets a new RowColUserData, which overwrites any UserData it already had.
            currentRowOrder = new List<string>();
            foreach (Row row in Rows)
            {
                row.UserData = new RowColUserData();
                currentRowOrder.Add((row.UserData as RowColUserData).ID);
            }
        }

        /// <summary>
        /// Updates the Row sorting order
        /// </summary>
        private void UpdateRowSort()
        {
            // Each column gets a new RowColUserData, which overwrites any UserData it already had.
            currentColOrder = new List<string>();
            foreach (Column col in Cols)
            {
                col.UserData = new RowColUserData();
                currentColOrder.Add((col.UserData as RowColUserData).ID);
            }
        }


        #endregion

        #region  -Public Event(s)-
        /// <summary>
        /// Executes when undo is performed
        /// </summary>
        [Category("Undo-Redo")]
        [Description("Occurs when undo is performed")]
        public event EventHandler UndoPerformed;

        /// <summary>
        /// Executes when redo is performed
        /// </summary>
        [Category("Undo-Redo")]
        [Description("Occurs when redo is performed")]
        public event EventHandler RedoPerformed;

        /// <summary>
        /// Executes when Undo Redo Manager is updated
        /// </summary>
        [Category("Undo-Redo")]
        [Description("Occurs when UndoRedoManager is updated")]
        public event UndoRedoEventHandler UndoRedoManagerUpdated;


        #endregion


    }
}
