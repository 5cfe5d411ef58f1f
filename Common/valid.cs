using System.IO;

namespace Common
{
    /// <summary>
    /// Validity tests used by every part before a value is used.
    /// </summary>
    public static class valid
    {
        /// <summary>
        /// A string with at least one character that is not white space.
        /// </summary>
        public static bool str(string value)
        {
            return !string.IsNullOrWhiteSpace(value);
        }

        /// <summary>
        /// A finite, non-zero number.
        /// </summary>
        public static bool dbl(double value)
        {
            return !double.IsNaN(value) && !double.IsInfinity(value) && value != 0.0;
        }

        public static bool notNull(object value)
        {
            return value != null;
        }

        public static bool file(string path)
        {
            return str(path) && File.Exists(path);
        }

        public static bool folder(string path)
        {
            return str(path) && Directory.Exists(path);
        }
    }
}
