/*
 * Keeps two bounded LeakingStack instances of ReversibleCommand objects and moves commands between
 * them as actions are recorded, undone and redone. UndoRedoStackUpdate is raised after each
 * change. Recording pushes onto the undo stack and empties the redo stack. Undo pops a command,
 * runs its reverse action and pushes it onto redo, and redo does the opposite. Every action run
 * goes through Perform, which raises Performing for its duration, and UndoRedoEventArgs carries
 * the combined UndoRedoUpdateEnum flags plus a message built from them.
 */
using System;
using System.Linq;
using System.Text;

namespace FlexGridX
{
    public class UndoRedoManager
    {
        /// <summary>
        /// Raised with a null sender.
        /// </summary>
        internal event UndoRedoEventHandler UndoRedoStackUpdate;
        /// <summary>
        /// True only while Perform runs an action; if that action throws, it stays true until
        /// Reset.
        /// </summary>
        internal bool Performing { get; private set; }

        public int UndoStackCount => UndoStack.Count;

        public int RedoStackCount => RedoStack.Count;

        public LeakingStack<ReversibleCommand> UndoStack { get; private set; }

        public LeakingStack<ReversibleCommand> RedoStack { get; private set; }

        private readonly object _lockState = new object();

        /// <summary>
        /// Returns the redo stack's top when it has items, otherwise the undo stack's top, and null
        /// when the chosen stack is empty because Peek throws.
        /// </summary>
        internal ReversibleCommand LastCommand
        {
            get
            {
                try
                {
                    // We are trying to address a scenario, something is done after we perform undo..
                    if (RedoStack.IsEmpty)
                        return UndoStack.Peek();
                    else
                        return RedoStack.Peek();
                }
                catch (InvalidOperationException)
                {
                    return null;
                }
            }
        }

        // idea is to match with the value of table row limit..
        internal int UndoRedoStackLimit
        {
            get
            {
                return UndoStack.Capacity;
            }
            // Applies one limit to both stacks, trimming their oldest commands at once, then
            // raises an event flagged None; the getter reads only the undo stack.
            set
            {
                UndoStack.Capacity = RedoStack.Capacity = value;
                OnUndoRedoStackUpdate(UndoRedoEventArgs.Empty(UndoRedoUpdateEnum.None));
            }
        }

        /// <summary>
        /// Both stacks start with the same capacity, which must not be negative or the LeakingStack
        /// constructor throws.
        /// </summary>
        internal UndoRedoManager(int undoRedoStackLimit)
        {
            Performing = false;
            UndoStack = new LeakingStack<ReversibleCommand>(undoRedoStackLimit);
            RedoStack = new LeakingStack<ReversibleCommand>(undoRedoStackLimit);
            OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.ManagerCreated, null));
        }

        internal void Clear()
        {
            UndoStack.Clear();
            RedoStack.Clear();
            OnUndoRedoStackUpdate(UndoRedoEventArgs.Empty(UndoRedoUpdateEnum.UndoStackCleared | UndoRedoUpdateEnum.RedoStackCleared));
        }

        /// <summary>
        /// Clears like Clear and also resets Performing, so it recovers from an action that threw;
        /// listeners get Clear's event and then one flagged ManagerReset.
        /// </summary>
        internal void Reset()
        {
            Clear();
            Performing = false;
            OnUndoRedoStackUpdate(UndoRedoEventArgs.Empty(UndoRedoUpdateEnum.ManagerReset | UndoRedoUpdateEnum.UndoStackCleared | UndoRedoUpdateEnum.RedoStackCleared));
        }

        // idea is to get custom undo redo objects to be stacked up..
        internal void Execute(ReversibleCommand stackobject)
        {
            // The command is pushed before it runs, so it stays on the undo stack even when its
            // action throws. The redo stack is cleared, as the event reports.
            UndoStack.Push(stackobject);
            RedoStack.Clear();
            // If the undo stack's push switch is on, the command is not stored but still runs.
            Perform(stackobject, false);
            OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.RedoStackCleared | UndoRedoUpdateEnum.ActionPerformed | UndoRedoUpdateEnum.ActionAdded, stackobject));
        }

        // idea is to update the stack without performing the objects (for cases, that does not require performing)
        internal void Update(ReversibleCommand stackobject)
        {
            // Records a change already applied, so no action runs.
            UndoStack.Push(stackobject);
            RedoStack.Clear();
            OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.RedoStackCleared | UndoRedoUpdateEnum.ActionAdded, stackobject));
        }

        /// <summary>
        /// Same steps as Execute, reachable from outside the assembly.
        /// </summary>
        public void AddToStack(ReversibleCommand stackobject)
        {
            UndoStack.Push(stackobject);
            RedoStack.Clear();
            Perform(stackobject, false);
            OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.RedoStackCleared | UndoRedoUpdateEnum.ActionPerformed | UndoRedoUpdateEnum.ActionAdded, stackobject));
        }

        internal void UpdateRedo(ReversibleCommand stackobject)
        {
            // Adds to the undo stack without touching the redo stack, and runs nothing.
            UndoStack.Push(stackobject);
            OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.RedoStackCleared | UndoRedoUpdateEnum.ActionAdded, stackobject));
        }

        internal void Undo()
        {
            // Does nothing on an empty stack; the command is popped before its reverse action
            // runs, so if that action throws it ends up on neither stack.
            if (UndoStack.Count > 0)
            {
                var stackobject = UndoStack.Pop();
                Perform(stackobject, true);
                RedoStack.Push(stackobject);
                OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.UndoPerformed, stackobject));
            }
        }

        public void Undo(string id)
        {
            // Throws ArgumentException when no command on the undo stack has this ID.
            if (UndoStack.Any(urs => urs.ID == id))
            {
                ReversibleCommand urs;
                // Each pass reverses the current top, moves it to redo and only then pops it,
                // stopping after the matching ID: with A, B, C on the undo stack (C on top) and
                // B's ID, C is undone first, then B, leaving A behind and B on top of redo.
                do
                {
                    urs = UndoStack.Peek();
                    Perform(urs, true);
                    RedoStack.Push(urs);
                    OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.UndoPerformed, urs));
                }
                while (UndoStack.Pop().ID != id);
            }
            else
                throw new ArgumentException("Invalid ID provided");
        }

        internal void Redo()
        {
            // Does nothing on an empty redo stack; the command returns to the undo stack through
            // Push, so the push switch can drop it there.
            if (RedoStack.Count > 0)
            {
                var stackobject = RedoStack.Pop();
                Perform(stackobject, false);
                UndoStack.Push(stackobject);
                OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.RedoPerformed, stackobject));
            }
        }

        public void Redo(string id)
        {
            // Mirror of Undo(string), redoing from the top of the redo stack down to and including
            // the command with this ID.
            if (RedoStack.Any(urs => urs.ID == id))
            {
                ReversibleCommand urs;
                do
                {
                    urs = RedoStack.Peek();
                    Perform(urs, false);
                    UndoStack.Push(urs);
                    OnUndoRedoStackUpdate(UndoRedoEventArgs.Create(UndoRedoUpdateEnum.RedoPerformed, urs));
                }
                while (RedoStack.Pop().ID != id);
            }
            else
                throw new ArgumentException("Invalid ID provided");
        }

        private void Perform(ReversibleCommand command, bool performReverseCommand)
        {
            Performing = true;

            if (performReverseCommand)
                command.ReverseCommand();
            else
                command.PerformCommand();

            Performing = false;
        }

        private void OnUndoRedoStackUpdate(UndoRedoEventArgs e)
        {
            UndoRedoStackUpdate?.Invoke(null, e);
        }
    }

    public interface IUndoRedo
    {
        void PerformUndo();

        void PerformRedo();
    }

    public delegate void UndoRedoEventHandler(object sender, UndoRedoEventArgs e);

    /// <summary>
    /// Built only through Empty and Create; Empty is Create with no command.
    /// </summary>
    public class UndoRedoEventArgs : EventArgs
    {
        public UndoRedoUpdateEnum UndoRedoUpdate { get; private set; }

        public string Message { get; private set; }

        public ReversibleCommand StackObject { get; private set; }

        public static UndoRedoEventArgs Empty(UndoRedoUpdateEnum undoRedoUpdate)
        {
            return new UndoRedoEventArgs(undoRedoUpdate, null);
        }

        public static UndoRedoEventArgs Create(UndoRedoUpdateEnum undoRedoUpdate, ReversibleCommand stackObject)
        {
            return new UndoRedoEventArgs(undoRedoUpdate, stackObject);
        }

        private UndoRedoEventArgs(UndoRedoUpdateEnum undoRedoUpdate, ReversibleCommand stackObject)
        {
            StackObject = stackObject;
            StringBuilder sb = new StringBuilder();

            UndoRedoUpdate = undoRedoUpdate;
            // Each set flag appends its text and a comma, and one trailing comma is cut:
            // RedoStackCleared with ActionAdded gives "RedoStack Cleared,Action Added",
            // UndoPerformed alone gives "Undo " with its space kept, and None gives an empty
            // message.
            if ((undoRedoUpdate & UndoRedoUpdateEnum.UndoPerformed) == UndoRedoUpdateEnum.UndoPerformed)
                sb.Append("Undo ,");
            if ((undoRedoUpdate & UndoRedoUpdateEnum.RedoPerformed) == UndoRedoUpdateEnum.RedoPerformed)
                sb.Append("Redo ,");
            if ((undoRedoUpdate & UndoRedoUpdateEnum.ManagerCreated) == UndoRedoUpdateEnum.ManagerCreated)
                sb.Append("Manager Created,");
            if ((undoRedoUpdate & UndoRedoUpdateEnum.ManagerReset) == UndoRedoUpdateEnum.ManagerReset)
                sb.Append("Manager Reset,");
            if ((undoRedoUpdate & UndoRedoUpdateEnum.UndoStackCleared) == UndoRedoUpdateEnum.UndoStackCleared)
                sb.Append("UndoStack Cleared,");
            if ((undoRedoUpdate & UndoRedoUpdateEnum.RedoStackCleared) == UndoRedoUpdateEnum.RedoStackCleared)
                sb.Append("RedoStack Cleared,");
            if ((undoRedoUpdate & UndoRedoUpdateEnum.ActionPerformed) == UndoRedoUpdateEnum.ActionPerformed)
                sb.Append("Action Performed,");
            if ((undoRedoUpdate & UndoRedoUpdateEnum.ActionAdded) == UndoRedoUpdateEnum.ActionAdded)
                sb.Append("Action Added,");
            Message = sb.ToString();
            if (Message.EndsWith(","))
                Message = Message.Substring(0, Message.Length - 1);
        }
    }

    /// <summary>
    /// Values are distinct powers of two so they combine with | and test with &amp;.
    /// </summary>
    [Flags]
    public enum UndoRedoUpdateEnum
    {
        None = 0,
        UndoPerformed = 1,
        RedoPerformed = 2,
        ManagerCreated = 4,
        ManagerReset = 8,
        UndoStackCleared = 16,
        RedoStackCleared = 32,
        ActionPerformed = 64,
        ActionAdded = 128
    }
}
