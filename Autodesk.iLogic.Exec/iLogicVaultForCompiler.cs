using System;
using System.IO;
using System.Text;

namespace Autodesk.iLogic.Exec
{
  /// <summary>
  /// Rewrites rule glue code so an iLogicVault object from the host replaces one a rule would
  /// otherwise construct itself.
  /// </summary>
  class iLogicVaultForCompiler
  {
    /// <summary>
    /// Checks if the glue code contains objects of iLogicVaultClass type
    /// </summary>
    static internal bool HasiLogicVaultObject(string glueCode)
    {
      // This is a plain substring test with no word boundaries, so any identifier or text
      // containing the name counts as a match.
      return (glueCode.IndexOf(iLogicVaultNames.iLogicVault, StringComparison.OrdinalIgnoreCase) >= 0);
    }

    /// <summary>
    /// Comment out a constructor call for ilogicvault-derived object. Return false
    /// if a constructor call was commented out, or true if it wasn't found.
    /// </summary>
    static internal bool RemoveConstructorCall(ref string codeText)
    {
      // Each line is copied into a new builder. The caller's string is replaced only if at least
      // one line changed.
      var sr = new StringReader(codeText); 
      string line;

      bool modified = false;
      // ReadLine strips the line breaks and AppendLine adds Environment.NewLine back, so
      // unmodified output can still differ from the input in its line endings.
      var sb = new StringBuilder(codeText.Length + 2);
      while ((line = sr.ReadLine()) != null)
      {
        bool commentAdded = false;
        int dimIx = line.IndexOf("Dim", StringComparison.OrdinalIgnoreCase);
        if (dimIx >= 0)
        {
          // get quick check for "Dim iLogicVault As New"
          string[] tokens = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
          // All five leading tokens must match, ignoring case, so the declaration has to fit on
          // one line. Spacing between the tokens does not matter because empty entries are
          // dropped.
          if (tokens.Length >= 5 && 
            string.Equals(tokens[0], "Dim", StringComparison.OrdinalIgnoreCase) &&
            string.Equals(tokens[1], "iLogicVault", StringComparison.OrdinalIgnoreCase) &&
            string.Equals(tokens[2], "As", StringComparison.OrdinalIgnoreCase) &&
            string.Equals(tokens[3], "New", StringComparison.OrdinalIgnoreCase) &&
            string.Equals(tokens[4], "QuickstartiLogicLibrary.QuickstartiLogicLib", StringComparison.OrdinalIgnoreCase)
            )
          {
            // Any indentation before "Dim" is kept. The "D" is replaced by the comment mark, so
            // the line length stays the same.
            commentAdded = true;
            // split and comment out
            if (dimIx > 0)
              sb.Append(line.Substring(0, dimIx));
            sb.Append("'");
            sb.AppendLine(line.Substring(dimIx + 1));
            modified = true;
          }
        }
        if (!commentAdded)
          sb.AppendLine(line);
      }

      if (modified)
        codeText = sb.ToString();
      // The result is inverted: true means nothing was found, false means at least one line was
      // commented out.
      return !modified;
    }

    /// <summary>
    /// Adds an iLogicVault field to the RulesHost class in the VB source,
    /// and sets it from the host.
    /// </summary>
    static internal string AddiLogicVaultObject(string glueCode)
    {
      // Inserts a field after the m_iLogicHost declaration and an assignment after "m_iLogicHost =
      // host". Each insert happens at most once.
      var sr = new StringReader(glueCode); 
      string line;

      var sb = new StringBuilder(glueCode.Length + 2);
      // Phase values: 0 means not yet seen, 1 means insert after this line, 2 means done. Only the
      // first match of each pattern is used.
      int addFieldPhase = 0;
      int addSetPhase = 0;
      while ((line = sr.ReadLine()) != null)
      {
        // get quick check for the glue text I need to get hold of
        string[] tokens = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
        // The whole line must be exactly these four tokens. Anything extra on the line, such as a
        // trailing comment, prevents the match.
        if (addFieldPhase == 0 && tokens.Length == 4
          && string.Equals(tokens[0], "Private", StringComparison.OrdinalIgnoreCase)
          && string.Equals(tokens[1], "m_iLogicHost", StringComparison.OrdinalIgnoreCase)
          && string.Equals(tokens[2], "As", StringComparison.OrdinalIgnoreCase)
          && string.Equals(tokens[3], "IRulesHost", StringComparison.OrdinalIgnoreCase)
          )
        {
          addFieldPhase = 1;
        }
        else if (addSetPhase == 0 && tokens.Length == 3
          && string.Equals(tokens[0], "m_iLogicHost", StringComparison.OrdinalIgnoreCase)
          && string.Equals(tokens[1], "=", StringComparison.OrdinalIgnoreCase)
          && string.Equals(tokens[2], "host", StringComparison.OrdinalIgnoreCase)
          )
        {
          addSetPhase = 1;
        }

        // The matched line is written first, so the new line always follows it.
        sb.AppendLine(line);

        // If neither anchor line is found, the code comes back unchanged apart from line endings.
        if (addFieldPhase == 1)
        {
          sb.AppendLine("  Private iLogicVault As iLogicVaultClass");
          addFieldPhase = 2;
        }
        else if (addSetPhase == 1)
        {
          sb.AppendLine("    Me.iLogicVault = host.GetiLogicVault()");
          addSetPhase = 2;
        }
      }
      return sb.ToString();
    }
  }
}
