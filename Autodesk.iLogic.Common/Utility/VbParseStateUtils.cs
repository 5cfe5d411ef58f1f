/*
 * Decides whether a character is a double quote. It accepts the ASCII quote and the curly quotes “
 * and ”.
 */
using System;

namespace Autodesk.iLogic.Common.Utility
{
    public static class VbParseStateUtils
    {
        public static bool IsDoubleQuote(char ch)
        {
            return (ch == '"') || IsUnicodeDoubleQuote(ch);
        }

        public static bool IsUnicodeDoubleQuote(char ch)
        {
            // The char is widened to its UTF-16 code unit so the int overload can switch on it.
            return IsUnicodeDoubleQuote(Convert.ToInt32(ch));
        }

        public static bool IsUnicodeDoubleQuote(int ich)
        {
            // Only the two curly quotes match here; the ASCII quote returns false unless the check
            // goes through IsDoubleQuote.
            switch (ich)
            {
                /// UNICODEWIDE
                case (int)'“':
                case (int)'”':
                    /// Alternate unicode double quote somehow.
                    return true;
                default:
                    return false;
            }
        }
    }
}
