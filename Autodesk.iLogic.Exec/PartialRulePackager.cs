using System;

namespace Autodesk.iLogic.Exec
{
  /// <summary>
  /// Class for taking two parts of a rule - the rule text and parms - and converting them into a single rule,
  /// and for splitting them apart again.
  /// The combined string starts with a header line holding the lengths of both parts, separated by tabs.
  /// </summary>
  public class PartialRulePackager
  {
    /// <summary>
    /// The combined string starts with this header. IsCombinedString relies on it.
    /// </summary>
    const string HeaderText = "'''' concatenated string lengths:";

    static public string CombineStrings(string a, string b)
    {
      int a1len = a.Length;
      int a2len = b.Length;
      // For example, a = "ab" and b = "xyz" gives the header, then a tab, "2", a tab, "3", "\r\n",
      // and then "abxyz".
      return string.Format("{0}\t{1}\t{2}\r\n", HeaderText, a1len, a2len) + a + b;
    }

    static public bool IsCombinedString(string c)
    {
      // This is a culture-sensitive StartsWith, because no StringComparison is given.
      return c.StartsWith(HeaderText);
    }

    static public string[] SeparateStrings(string c)
    {
      string[] sep = new string[2];
      if (!string.IsNullOrEmpty(c))
      {
       // A null or empty input, or one with no newline after position 0, returns two null entries.
       int eol = c.IndexOf('\n');
        if (eol > 0)
        {
          string firstLine = c.Substring(0, eol);
          // The first line still ends in '\r', but only tokens[1], the length of the first part,
          // is parsed. The second length is not read.
          var tokens = firstLine.Split('\t');
          int a1len = int.Parse(tokens[1]);
          int ix = eol + 1;
          sep[0] = c.Substring(ix, a1len);
          ix += a1len;
          // The second part is everything after the first, so its stored length is not checked.
          sep[1] = c.Substring(ix);
        }
      }
      return sep;
    }
  }
}
