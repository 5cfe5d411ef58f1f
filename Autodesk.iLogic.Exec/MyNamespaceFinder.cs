using System;

namespace Autodesk.iLogic.Exec
{
    // We need to decide if we want to turn on the My namespace or not.
    // Right now, our solution is to simply see if the code references it
    // or not.
    class MyNamespaceFinder
    {
        /// <summary>
        /// Returns true as soon as any one piece references one of the My sub-namespaces. An empty
        /// array gives false.
        /// </summary>
        internal static bool UsesMy(string[] code)
        {
            foreach (var codePiece in code)
            {
                var result = UsesMy(codePiece);
                if (result) { return result; }
            }
            return false;
        }

        static bool UsesMy(string code)
        {
            // The search ignores case, which matches VB identifier rules. Text inside strings and
            // comments is not skipped.
            var myIx = code.IndexOf("My.", StringComparison.OrdinalIgnoreCase);
            while (myIx != -1)
            {
                bool wasPreceededByPeriodOrWhitespace = true;
                // A preceding letter or digit means "My" is the tail of a longer identifier, such
                // as "DummyMy.User", so the match is not counted. An underscore before it does not
                // rule it out.
                if (myIx > 0 && char.IsLetterOrDigit(code[myIx - 1]))
                {
                    // we aren't interested in variables named MyX, since the
                    // namespace must stand on its own
                    wasPreceededByPeriodOrWhitespace = false;
                }

                // The next search starts after "My.", so the loop always moves forward and ends.
                int startIx = myIx + "My.".Length;
                if (wasPreceededByPeriodOrWhitespace)
                {
                    // "My.User", "My.Computer", "My.WebServices", "My.Settings", "My.Resources"
                    if (string.Compare(code, startIx, "User", 0, "User".Length, StringComparison.OrdinalIgnoreCase) == 0
                        || string.Compare(code, startIx, "Computer", 0, "Computer".Length, StringComparison.OrdinalIgnoreCase) == 0
                        || string.Compare(code, startIx, "WebServices", 0, "WebServices".Length, StringComparison.OrdinalIgnoreCase) == 0
                        || string.Compare(code, startIx, "Settings", 0, "Settings".Length, StringComparison.OrdinalIgnoreCase) == 0
                        || string.Compare(code, startIx, "Resources", 0, "Resources".Length, StringComparison.OrdinalIgnoreCase) == 0
                        )
                    {
                        return true;
                    }
                }
                myIx = code.IndexOf("My.", startIx, StringComparison.OrdinalIgnoreCase);
            }
            return false;
        }

    }
}
