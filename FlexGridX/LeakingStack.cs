/*
 * A bounded last-in-first-out stack that drops its oldest item to make room for a new one once it
 * is full. Items sit in a List with the bottom at index 0 and the top at _count - 1. Only _count
 * marks which slots are live. Push can be switched off, and lowering Capacity trims the oldest
 * items at once.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Runtime.InteropServices;

namespace FlexGridX
{
    [DebuggerDisplay("Count = {Count}")]
    [ComVisible(false)]
    public class LeakingStack<T> : IEnumerable, IEnumerable<T>, IDisposable
    {
        private int _count;
        /// <summary>
        /// Slots at or past _count may hold default values left by Pop, so every read stops at
        /// _count.
        /// </summary>
        private List<T> _list;

        /// <summary>
        /// While true, Push discards its item, while Pop, Peek and Clear keep working.
        /// </summary>
        public bool _turnOnoff { get; set; }


        private int _capacity = int.MaxValue;
        public int Capacity
        {
            get { return _capacity; }
            // Rejects negatives, then trims the stack down to the new limit through RefreshStack.
            internal set
            {
                if (value < 0)
                    throw new ArgumentOutOfRangeException();

                _capacity = value;
                RefreshStack();
            }
        }

        public int Count => _count;

        public bool IsEmpty => _count == 0;

        public LeakingStack()
        {
            _list = new List<T>();
        }

        public LeakingStack(int capacity)
        {
            _list = new List<T>();
            Capacity = capacity;
        }

        /// <summary>
        /// Yields from index 0 upward, so enumeration runs oldest first, the reverse of Pop order.
        /// </summary>
        public IEnumerator GetEnumerator()
        {
            return _list.Take(_count).GetEnumerator();
        }

        IEnumerator<T> IEnumerable<T>.GetEnumerator()
        {
            return _list.Take(_count).GetEnumerator();
        }

        public void setUndoRedoTurnOnOff(bool swtch)
        {
            _turnOnoff = swtch;
        }

        public void Push(T item)
        {
            if (_turnOnoff)
                return;

            // With capacity 3 holding A, B, C, pushing D removes A at index 0, drops the count to
            // 2 and inserts D at index 2, leaving B, C, D.
            if (_count > 0 && _count == _capacity)
            {
                // We want to leak an element from the "bottom" of the stack 
                // to prevent it from exceeding our desired capacity.
                _list.RemoveAt(0);
                _count--;
            }

            _list.Insert(_count, item);
            _count++;
        }

        public T Pop()
        {
            T poppedObject = default(T);

            if (_count > 0)
            {
                // Decrements first so the index points at the top item; the slot is then
                // overwritten with default instead of removed, so the list keeps its length.
                poppedObject = _list[--_count];
                _list[_count] = default(T);
            }
            else
            {
                throw new InvalidOperationException("The stack is empty");
            }

            return poppedObject;
        }

        public T Peek()
        {
            T peekedObject = default(T);

            if (_count > 0)
            {
                peekedObject = _list[_count - 1];
            }
            else
            {
                throw new InvalidOperationException("The stack is empty");
            }

            return peekedObject;
        }

        public void Clear()
        {
            _list.Clear();
            _count = 0;
        }

        public void Dispose()
        {
            _list.GetEnumerator().Dispose();
        }

        /// <summary>
        /// Removes from index 0 while too many items are live, so a stack of 5 cut to capacity 2
        /// keeps only its two newest items.
        /// </summary>
        private void RefreshStack()
        {
            while (_count > Capacity)
            {
                _list.RemoveAt(0);
                _count--;
            }
        }
    }
}
