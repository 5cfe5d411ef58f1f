using C1.Win.C1FlexGrid;
using System;
using System.Collections;
using System.Collections.Generic;
namespace FlexGridX
{
    /// <summary>
    /// Define the extension method for the C1FlexGrid Controls
    /// </summary>
    public static class GridExtension
    {
        /// <summary>
        /// Aggregate function for iteration of the defined method on all the row/column for the grid
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="func">delegate evaluate on each row/col</param>
        /// <returns>Aggregate value</returns>
        public static RowCol Aggregate(this RowColCollection source, Func<RowCol, RowCol, RowCol> func)
        {
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            if (func == null) { throw new ArgumentNullException("Accumulator function is null"); }
            // An empty collection throws, because there is no first element to seed from.
            if (source.Count == 0) { throw new InvalidOperationException("No Element found"); }
            // The seed is the first element.
            RowCol result = null;
            foreach (RowCol element in source)
            {
                result = element;
                break;
            }

            bool seedSkipped = false;
            foreach (RowCol element in source)
            {
                if (!seedSkipped) { seedSkipped = true; continue; }
                result = func(result, element);
            }
            return result;
        }

        /// <summary>
        ///  Returns a Boolean value that indicates whether all elements in a sequence satisfy a condition.
        /// </summary>
        /// <param name="source">sequence to satisfy the condition</param>
        /// <param name="predicate">Predicate to be verified for the row column</param>
        /// <returns>true if every element of the source sequence passes the test in the specified predicate; otherwise, false.</returns>
        public static bool All(this RowColCollection source, Func<RowCol, bool> predicate)
        {
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }
            // An empty collection returns true.
            foreach (RowCol item in source)
            {
                if (!predicate(item)) { return false; }
            }
            return true;
        }

        /// <summary>
        ///  Returns a Boolean value that indicates whether a sequence contains any elements.
        /// </summary>
        /// <param name="source">sequence to check</param>
        /// <returns>true if the source sequence contains any elements; otherwise, false.</returns>
        public static bool Any(this RowColCollection source)
        {
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            // Returns on the first element without looking at it. Only an empty collection gives
            // false.
            foreach (RowCol item in source)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Returns a Boolean value that indicates whether all elements in a sequence satisfy a condition.
        /// </summary>
        /// <param name="source">sequence to satisfy the condition</param>
        /// <param name="predicate">Predicate to be verified for the row column</param>
        /// <returns>true if at least one element of the source sequence passes the test in the specified predicate; otherwise, false.</returns>
        public static bool AnyWhere(this RowColCollection source, Func<RowCol, bool> predicate)
        {
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }

            // An empty collection returns false.
            foreach (RowCol item in source)
            {
                if (predicate(item)) { return true; }
            }
            return false;
        }

        /// <summary>
        /// Check for the row column element exist in the Row Column Collection
        /// </summary>
        /// <param name="source">Row Column collection</param>
        /// <param name="element">Row Column element which needs to checked with in provided collection</param>
        /// <returns>true if the source sequence contains data  otherwise false.</returns>
        public static bool Contains(this RowColCollection source, RowCol element)
        {
            // Stops at the first element equal under ==.
            foreach (RowCol item in source)
            {
                if (item == element) { return true; }
            }
            return false;
        }

        /// <summary>
        /// Returns the first element in a sequence that satisfies a specified predicate, or a default value if no such element is found.
        /// </summary>
        /// <param name="source">sequence to satisfy the condition</param>
        /// <param name="predicate">Predicate to be verified for the row column</param>
        /// <returns>true if at least one element of the source sequence passes the test in the specified predicate; otherwise, false.</returns>
        public static RowCol FirstOrDefault(this RowColCollection source, Func<RowCol, bool> predicate)
        {
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }
            foreach (RowCol item in source)
            {
                if (predicate(item)) { return item; }
            }
            // Returns null both when nothing matches and when the collection is empty.
            return null;
        }

        /// <summary>
        /// Returns the last element in a sequence that satisfies a specified predicate, or a default value if no such element is found.
        /// </summary>
        /// <param name="source">sequence to satisfy the condition</param>
        /// <param name="predicate">Predicate to be verified for the row column</param>
        /// <returns>true if at least one element of the source sequence passes the test in the specified predicate; otherwise, false.</returns>
        public static RowCol LastOrDefault(this RowColCollection source, Func<RowCol, bool> predicate)
        {
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }
            // Scans the whole collection and keeps overwriting, so the last match wins. Null when
            // nothing matches.
            RowCol result = null;
            foreach (RowCol item in source)
            {
                if (predicate(item)) { result = item; }
            }
            return result;
        }

        /// <summary>
        /// Returns a Boolean value that indicates whether all elements in a sequence satisfy a condition.
        /// </summary>
        /// <param name="source">sequence to satisfy the condition</param>
        /// <param name="predicate">Predicate to be verified for the row column</param>
        /// <returns>collection with the providede row coll element</returns>
        public static IEnumerable<RowCol> Where(this RowColCollection source, Func<RowCol, bool> predicate)
        {
            // Because of yield, these checks run only when enumeration starts, not when Where is
            // called.
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }

            foreach (RowCol item in source)
            {
                if (predicate(item)) { yield return item; }
            }
        }

        /// <summary>
        /// Perform iteration for the defined method for collection for the grid
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="action">delegate evaluate on each row/col</param>
        public static void ForEach(this RowColCollection source, Action<RowCol> action)
        {
            if (source == null) { throw new ArgumentNullException("RowColCollection is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            // The action runs in collection order, once per element.
            foreach (RowCol item in source)
            {
                action(item);
            }

        }

        /// <summary>
        /// Perform iteration for the defined method for entire cell in the grid 
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachCell(this C1FlexGrid source, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            // Fixed and frozen cells are included. Rows form the outer loop and columns the inner
            // one. Rows.Count and Cols.Count are re-read on every pass, so an action that adds or
            // removes rows or columns changes the range.
            for (int row = 0; row < source.Rows.Count; row++)
            {
                for (int col = 0; col < source.Cols.Count; col++)
                {
                    action(row, col);
                }
            }
        }


        /// <summary>
        /// Perform iteration for the defined method for entire cell in the grid with the where condition
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="predicate">condition to be satisfied for the cell </param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachCellWhere(this C1FlexGrid source, Func<int, int, bool> predicate, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }
            // The predicate is evaluated for every cell, and the action runs only where it returns
            // true.
            for (int row = 0; row < source.Rows.Count; row++)
            {
                for (int col = 0; col < source.Cols.Count; col++)
                {
                    if (predicate(row, col))
                    {
                        action(row, col);
                    }
                }
            }
        }

        /// <summary>
        /// Perform iteration for the defined method for cell without the fix cell in the grid 
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachNormalCell(this C1FlexGrid source, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            // Starts after the fixed and frozen parts. With Rows.Fixed = 1 and Rows.Frozen = 2,
            // the first row visited is 3. Columns follow the same rule.
            for (int row = source.Rows.Fixed + source.Rows.Frozen; row < source.Rows.Count; row++)
            {
                for (int col = source.Cols.Fixed + source.Cols.Frozen; col < source.Cols.Count; col++)
                {
                    action(row, col);
                }
            }
        }

        /// <summary>
        /// Perform iteration for the defined method for entire cell in the grid with the where condition 
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="predicate">condition to be satisfied for the cell </param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachNormalCellWhere(this C1FlexGrid source, Func<int, int, bool> predicate, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }
            for (int row = source.Rows.Fixed + source.Rows.Frozen; row < source.Rows.Count; row++)
            {
                for (int col = source.Cols.Fixed + source.Cols.Frozen; col < source.Cols.Count; col++)
                {
                    if (predicate(row, col)) { action(row, col); }
                }
            }
        }

        /// <summary>
        /// Perform iteration for the defined method for column header 
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachColumnHeader(this C1FlexGrid source, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            // The header is taken to be row 0, so exactly one fixed row is required; any other
            // count throws.
            if (source.Rows.Fixed != 1) { throw new ArgumentNullException("Fixed Rows count is not 1"); }
            // Starts after the fixed columns, so the top-left corner cell is skipped. With
            // Cols.Fixed = 1 the first cell is (0, 1).
            for (int col = source.Cols.Fixed; col < source.Cols.Count; col++)
            {
                action(0, col);
            }
        }

        /// <summary>
        /// Perform iteration for the defined method for column header  with the condition
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="predicate">condition to be satisfied for the cell </param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachColumnHeaderWhere(this C1FlexGrid source, Func<int, int, bool> predicate, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }
            if (source.Rows.Fixed != 1) { throw new ArgumentNullException("Fixed Rows count is not 1"); }
            for (int col = source.Cols.Fixed; col < source.Cols.Count; col++)
            {
                if (predicate(0, col)) { action(0, col); }
            }
        }

        /// <summary>
        /// Perform iteration for the defined method for row header 
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachRowHeader(this C1FlexGrid source, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            // The header is taken to be column 0, so exactly one fixed column is required; any
            // other count throws.
            if (source.Cols.Fixed != 1) { throw new ArgumentNullException("Fixed Cols count is not 1"); }
            // Starts after the fixed rows, so the corner cell and column headers are skipped. With
            // Rows.Fixed = 1 the first cell is (1, 0).
            for (int row = source.Rows.Fixed; row < source.Rows.Count; row++)
            {
                action(row, 0);
            }
        }

        /// <summary>
        /// Perform iteration for the defined method for row header with the condition
        /// </summary>
        /// <param name="source">Row or Column to for which aggregate should be performed</param>
        /// <param name="predicate">condition to be satisfied for the cell </param>
        /// <param name="action">take action on each cell on grid</param>
        public static void ForEachRowHeaderWhere(this C1FlexGrid source, Func<int, int, bool> predicate, Action<int, int> action)
        {
            if (source == null) { throw new ArgumentNullException("C1FlexGrid is null"); }
            if (action == null) { throw new ArgumentNullException("Provided action is null"); }
            if (predicate == null) { throw new ArgumentNullException("Provided predicate is null"); }
            // Same single-fixed-column rule. The predicate is checked on each row-header cell
            // before the action runs.
            if (source.Cols.Fixed != 1) { throw new ArgumentNullException("Fixed Cols count is not 1"); }
            for (int row = source.Rows.Fixed; row < source.Rows.Count; row++)
            {
                if (predicate(row, 0))
                {
                    action(row, 0);
                }
            }
        }



    }
}
