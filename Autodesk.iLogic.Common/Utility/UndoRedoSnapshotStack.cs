using System;
using System.Collections.Generic;
using System.Linq;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// Linear snapshot history: _undoIndex counts snapshots up to the current one and _endIndex
    /// marks how far Redo can go. A push after an undo overwrites in place and cuts off the redo
    /// tail.
    /// </summary>
    public class UndoRedoSnapshotStack<T>
    {
        /// <summary>
        /// Stack to hold users' history
        /// </summary>
        private readonly List<T> _stack = new List<T>();

        /// <summary>
        /// Index pointer to point to current item in _stack
        /// </summary>
        private int _endIndex;
        private int _undoIndex;

        public void Push(T item)
        {
            /// Override item if we are at middle of the stack
            if (_undoIndex < _stack.Count)
            {
                _stack[_undoIndex] = item;
            }
            else
            {
                _stack.Add(item);
            }

            ++_undoIndex;
            _endIndex = _undoIndex;
        }

        /// <summary>
        /// First push always contains empty string so we store it and never pop it out
        /// </summary>
        public bool CanUndo
        {
            get { return _undoIndex > 1; }
        }

        public bool CanRedo
        {
            get { return _undoIndex < _endIndex; }
        }

        /// <summary>
        /// Returns the snapshot before the current one; callers check CanUndo first. E.g. after
        /// pushing A, B, C this returns B.
        /// </summary>
        public T Undo()
        {
            T item = _stack[_undoIndex - 2];
            --_undoIndex;
            return item;
        }

        /// <summary>
        /// Callers check CanRedo first.
        /// </summary>
        public T Redo()
        {
            ++_undoIndex;
            return _stack[_undoIndex - 1];
        }
    }
}
