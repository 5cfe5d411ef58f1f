using System;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// Compares strings the way Windows Explorer orders file names (StrCmpLogicalW of Shlwapi, which only
    /// Windows has): case is ignored and runs of digits compare by their numeric value, e.g. "file2" before "file10".
    /// </summary>
    internal static class NaturalStringCompare
    {
        internal static int StrCmpLogicalW(string psz1, string psz2)
        {
            if (psz2 == null) return 1;
            int i = 0, j = 0;
            while (i < psz1.Length && j < psz2.Length)
            {
                if (char.IsDigit(psz1[i]) && char.IsDigit(psz2[j]))
                {
                    int si = i, sj = j;
                    while (i < psz1.Length && char.IsDigit(psz1[i])) i++;
                    while (j < psz2.Length && char.IsDigit(psz2[j])) j++;
                    string n1 = psz1.Substring(si, i - si).TrimStart('0'), n2 = psz2.Substring(sj, j - sj).TrimStart('0');
                    if (n1.Length != n2.Length) return n1.Length < n2.Length ? -1 : 1;
                    int c = string.CompareOrdinal(n1, n2);
                    if (c != 0) return Math.Sign(c);
                }
                else
                {
                    int c = string.Compare(psz1, i, psz2, j, 1, StringComparison.CurrentCultureIgnoreCase);
                    if (c != 0) return Math.Sign(c);
                    i++; j++;
                }
            }
            return Math.Sign((psz1.Length - i) - (psz2.Length - j));
        }
    }
}
