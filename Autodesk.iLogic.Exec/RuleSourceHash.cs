/*
 * Computes a rule's hash by writing its DLL names, resource file names and source texts into one
 * string, with a header line before each item, and passing that string to
 * SHA1HashFunction.CalculateHash. Empty lists add nothing to the text.
 */
using Autodesk.iLogic.Common.Utility;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Autodesk.iLogic.Exec
{
  class RuleSourceHash
  {
    /// <summary>
    /// For a single rule, calculate its hash based on its referenced DLLs,
    /// resources, and the source texts.
    /// </summary>
    internal static string Calculate(List<string> dllNames,
                                     List<string> resourceFileNames,
                                     string[] sourceStrings)
    {
      // create a source of the file
      StringBuilder sb = new StringBuilder(100 +
                                           2 * (dllNames.Count + resourceFileNames.Count + sourceStrings.Length) +
                                           dllNames.Sum(s => s.Length) +
                                           resourceFileNames.Sum(s => s.Length) +
                                           sourceStrings.Sum(s => s.Length));
      // The order of these three calls fixes the text layout, so reordering them changes the hash
      // for the same inputs.
      AppendStringList(sb, "DLL", dllNames);
      AppendStringList(sb, "Resource", resourceFileNames);
      AppendStringList(sb, "Source", sourceStrings);

      return SHA1HashFunction.CalculateHash(sb.ToString());
    }

    static void AppendStringList(StringBuilder sb, string header, IEnumerable<string> strings)
    {
      foreach (var s in strings)
      {
        // The header keeps a DLL named X and a source text X apart: they write "** DLL" and "**
        // Source" before X.
        sb.AppendLine("** " + header);
        sb.AppendLine(s);
      }
    }
  }
}
