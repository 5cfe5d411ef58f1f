namespace prideRa
{
    /// <summary>Lookups in the two-dimensional string tables the forms keep.</summary>
    public static class ArrayObject
    {
        /// <summary>The first row whose given column holds value, or -1.</summary>
        public static int doesContain(string[,] array, int column, string value)
        {
            for (int row = 0; row < array.GetLength(0); row++)
                if (array[row, column] == value)
                    return row;
            return -1;
        }
    }
}
