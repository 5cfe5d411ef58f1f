/*
 * Packages one undoable operation as a pair of delegates plus the data they act on, and runs
 * either side on demand. Instances come only from the CreateCommand overloads, since the
 * constructor is private, and each overload fills a different set of state properties.
 * PerformCommand hands NewState to the forward action and ReverseCommand hands ReverseState to the
 * reverse action. Only the first overload sets those arrays, so commands from the other overloads
 * pass null and carry their data in the DataTable and ID list properties.
 */
using System;
using System.Collections.Generic;
using System.Data;

namespace FlexGridX
{
    /// <summary>
    /// Tags a command with the kind of grid change it records; every factory defaults to Manual.
    /// </summary>
    public enum ReversibleCommandTypeEnum
    {
        Grouping,
        Layout,
        Sorting,
        Filtering,
        Value,
        BulkValue,
        Manual
    }

    public class ReversibleCommand
    {
        public string DisplayText { get; private set; }

        public string ReverseDisplayText { get; private set; }

        public string ActionDisplayText { get; private set; }

        /// <summary>
        /// Set only by the overload that takes both a before and an after ID list; null otherwise.
        /// </summary>
        public List<int> BeforeIdCollection { get; private set; }

        public List<int> AfterIdCollection { get; private set; }

        /// <summary>
        /// Lowercased GUID string set once per instance; UndoRedoManager's Undo(string) and
        /// Redo(string) find commands by it.
        /// </summary>
        public string ID { get; private set; }

        public ReversibleCommandTypeEnum ReversibleCommandType { get; set; }

        /// <summary>
        /// Argument for ReverseAction, set only by the first CreateCommand overload.
        /// </summary>
        private object[] ReverseState { get; set; } = null;

        /// <summary>
        /// Returns the stored array itself, so callers see and can change the same elements the
        /// reverse action will receive.
        /// </summary>
        public object[] GetReverseState => ReverseState;

        public object[] GetNewState => NewState;

        private object[] NewState { get; set; } = null;

        private Action<object[]> NewAction { get; set; }

        private Action<object[]> ReverseAction { get; set; }

        public DataTable NewStateDataTable { get; set; }

        public DataTable ReverseDataTable { get; set; }

        public DataTable NewPartOptionTable { get; set; }

        public DataTable ReversePartOptionTable { get; set; }

        public DataTable OldRowState { get; set; }

        public DataTable NewRowState { get; set; }

        /// <summary>
        /// Set only by the overload that also takes the part-option tables.
        /// </summary>
        public List<int> ListId { get; set; }

        private ReversibleCommand()
        {
            ID = Guid.NewGuid().ToString().ToLower();
        }

        /// <summary>
        /// The only overload that fills NewState and ReverseState, so only its actions receive real
        /// arguments; the three display strings fall back to generic wording when omitted.
        /// </summary>
        public static ReversibleCommand CreateCommand(Action<object[]> newAction, Action<object[]> reverseAction, object[] newObject, object[] reverseObject, ReversibleCommandTypeEnum reversibleCommandType = ReversibleCommandTypeEnum.Manual, string displayText = "Operation Performed", string reverseText = "Operation Reversed", string ActionText = "Operation Performed")
        {
            return new ReversibleCommand()
            {
                DisplayText = displayText,
                ReverseDisplayText = reverseText,
                ActionDisplayText = ActionText,
                NewAction = newAction,
                ReverseAction = reverseAction,
                NewState = newObject,
                ReverseState = reverseObject,
                ReversibleCommandType = reversibleCommandType

            };
        }

        /// <summary>
        /// The two ID lists come before the tables, and this parameter shape is what separates it
        /// from the overload taking one ID list and four tables.
        /// </summary>
        public static ReversibleCommand CreateCommand(Action<object[]> newAction, Action<object[]> reverseAction, List<int> beforeIdCollection,
            List<int> afterIdCollection, DataTable newDataTable, DataTable reverseDataTable, ReversibleCommandTypeEnum reversibleCommandType = ReversibleCommandTypeEnum.Manual, string displayText = "Operation Performed", string reverseText = "Operation Reversed", string ActionText = "Operation Performed")
        {
            return new ReversibleCommand()
            {
                DisplayText = displayText,
                ReverseDisplayText = reverseText,
                ActionDisplayText = ActionText,
                NewAction = newAction,
                ReverseAction = reverseAction,
                BeforeIdCollection = beforeIdCollection,
                AfterIdCollection = afterIdCollection,
                NewStateDataTable = newDataTable,
                ReverseDataTable = reverseDataTable,
                ReversibleCommandType = reversibleCommandType
            };
        }

        /// <summary>
        /// Stores a before and after table pair as OldRowState and NewRowState, while the actions
        /// still receive null.
        /// </summary>
        public static ReversibleCommand CreateCommand(Action<object[]> newAction, Action<object[]> reverseAction, DataTable oldRowValue,
            DataTable newRowValue, ReversibleCommandTypeEnum reversibleCommandType = ReversibleCommandTypeEnum.Manual, string displayText = "Operation Performed", string reverseText = "Operation Reversed", string ActionText = "Operation Performed")
        {
            return new ReversibleCommand()
            {
                DisplayText = displayText,
                ReverseDisplayText = reverseText,
                ActionDisplayText = ActionText,
                NewAction = newAction,
                ReverseAction = reverseAction,
                OldRowState = oldRowValue,
                NewRowState = newRowValue,
                ReversibleCommandType = reversibleCommandType
            };
        }

        public static ReversibleCommand CreateCommand(Action<object[]> newAction, Action<object[]> reverseAction,
            List<int> idCollection, DataTable newDataTable, DataTable reverseDataTable, DataTable newPartTable,
            DataTable reversePartTable, ReversibleCommandTypeEnum reversibleCommandType = ReversibleCommandTypeEnum.Manual, string displayText = "Operation Performed", string reverseText = "Operation Reversed", string ActionText = "Operation Performed")
        {
            return new ReversibleCommand()
            {
                DisplayText = displayText,
                ReverseDisplayText = reverseText,
                ActionDisplayText = ActionText,
                NewAction = newAction,
                ReverseAction = reverseAction,
                ListId = idCollection,
                NewStateDataTable = newDataTable,
                ReverseDataTable = reverseDataTable,
                NewPartOptionTable = newPartTable,
                ReversePartOptionTable = reversePartTable,
                ReversibleCommandType = reversibleCommandType
            };
        }

        /// <summary>
        /// Invokes the stored forward action with NewState, and throws NullReferenceException if no
        /// action was given.
        /// </summary>
        public void PerformCommand()
        {
            NewAction.Invoke(NewState);
        }

        /// <summary>
        /// Mirror of PerformCommand, passing ReverseState to the reverse action.
        /// </summary>
        public void ReverseCommand()
        {
            ReverseAction.Invoke(ReverseState);
        }

        /// <summary>
        /// Lets lists and other ToString callers show the command by its DisplayText.
        /// </summary>
        public override string ToString()
        {
            return DisplayText;
        }
    }
}
