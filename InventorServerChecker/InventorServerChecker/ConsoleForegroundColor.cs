/*
 * Temporarily sets the console text color. Creating an instance records the current color and
 * switches to the new one, and Dispose puts the recorded color back.
 */
using System;

namespace InventorServerChecker
{
    internal class ConsoleForegroundColor : IDisposable
    {
        private readonly ConsoleColor _previousColor;
        
        private ConsoleForegroundColor(ConsoleColor color)
        {
            _previousColor = Console.ForegroundColor;
            Console.ForegroundColor = color;
        }

        /// <summary>
        /// Each access builds a new instance and changes the color at once, so the result belongs
        /// in a using block.
        /// </summary>
        public static ConsoleForegroundColor Red => new ConsoleForegroundColor(ConsoleColor.Red);
        public static ConsoleForegroundColor Yellow => new ConsoleForegroundColor(ConsoleColor.Yellow);
        public static ConsoleForegroundColor Green => new ConsoleForegroundColor(ConsoleColor.Green);

        public void Dispose()
        {
            Console.ForegroundColor = _previousColor;
        }
    }
}
