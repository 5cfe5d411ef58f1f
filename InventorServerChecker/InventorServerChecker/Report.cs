/*
 * Writes one console line per call, colored by kind: green for success, yellow for information,
 * red for errors. Each method sets the color only for its own line and restores the previous color
 * afterwards, even if writing throws. The overloads with arguments use Console.WriteLine composite
 * formatting, so {0} and {1} in the format take obj, obj1 and obj2.
 */
using System;

namespace InventorServerChecker
{
    internal static class Report
    {
        public static void Success(string msg)
        {
            using (ConsoleForegroundColor.Green)
            {
                Console.WriteLine(msg);
            }
        }

        public static void Success(string format, object obj)
        {
            using (ConsoleForegroundColor.Green)
            {
                Console.WriteLine(format, obj);
            }
        }

        /// <summary>
        /// Called with an empty string, this prints a blank line, which TryCreateInventorDocument
        /// uses to separate its stages.
        /// </summary>
        public static void Info(string msg)
        {
            using (ConsoleForegroundColor.Yellow)
            {
                Console.WriteLine(msg);
            }
        }

        public static void Info(string format, object obj)
        {
            using (ConsoleForegroundColor.Yellow)
            {
                Console.WriteLine(format, obj);
            }
        }

        public static void Info(string format, object obj1, object obj2)
        {
            using (ConsoleForegroundColor.Yellow)
            {
                Console.WriteLine(format, obj1, obj2);
            }
        }

        public static void Error(string error)
        {
            using (ConsoleForegroundColor.Red)
            {
                Console.WriteLine(error);
            }
        }

        public static void Error(string format, object obj)
        {
            using (ConsoleForegroundColor.Red)
            {
                Console.WriteLine(format, obj);
            }
        }

        public static void Error(string format, object obj1, object obj2)
        {
            using (ConsoleForegroundColor.Red)
            {
                Console.WriteLine(format, obj1, obj2);
            }
        }
    }
}
