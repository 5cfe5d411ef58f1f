using System;
using System.Linq;
using System.Runtime.InteropServices;
using System.Security;
using System.Text;

namespace Autodesk.iLogic.Common.Utility
{
    public static class StringExtensions
    {
        private static class SafeNativeMethods
        {
            /// <summary>
            /// StrCmpLogicalW gives the Explorer order, e.g. "file2" before "file10", and exists
            /// only on Windows.
            /// </summary>
            [DllImport("Shlwapi.dll", CharSet = CharSet.Unicode)]
            internal static extern int StrCmpLogicalW(string psz1, string psz2);
        }

        /// <summary>
        /// Compares two strings the way Windows Explorer orders file names,
        /// treating runs of digits as numbers.
        /// </summary>
        public static int CompareToLogical(this string s, string value)
        {
            if (s == null) throw new ArgumentNullException("s");
            return NaturalStringCompare.StrCmpLogicalW(s, value);
        }

        /// <summary>
        /// Determines whether a specified string occurs within this string, using the specified comparison rules. 
        /// </summary>
        public static bool Contains(this string s, string value, StringComparison comparisonType)
        {
            if (s == null) throw new ArgumentNullException("s");
            // Unlike the built-in Contains, this applies the given rules, e.g. OrdinalIgnoreCase;
            // an empty value matches at 0 and gives true.
            return s.IndexOf(value, comparisonType) != -1;
        }

        /// <summary>
        /// Replace all occurrences of a given string with another string.
        /// </summary>
        public static string ReplaceString(this string str, string oldValue, string newValue, StringComparison comparison)
        {
            // An empty oldValue would match at every position without advancing, so the input
            // comes back unchanged.
            if (oldValue != null && oldValue.Length == 0)
                return str;

            StringBuilder stringBuilder = new StringBuilder();

            int informRegionStart = 0;
            // Each search resumes just past the previous match, so matches never overlap:
            // replacing "aa" with "b" in "aaa" gives "ba".
            for (int regionStart = str.IndexOf(oldValue, comparison); regionStart != -1; regionStart = str.IndexOf(oldValue, regionStart, comparison))
            {
                /// Copy the section in between occurrences unchanged.
                stringBuilder.Append(str.Substring(informRegionStart, regionStart - informRegionStart));
                stringBuilder.Append(newValue);

                /// Jump ahead to the end of the copied string.
                regionStart += oldValue.Length;
                /// Start copying from there.
                informRegionStart = regionStart;
            }

            /// Complete the final copy after the final region.
            stringBuilder.Append(str.Substring(informRegionStart));

            return stringBuilder.ToString();
        }
    }
}
