using System;
using System.Collections.Generic;
using System.IO;

namespace Autodesk.iLogic.Exec
{
  /// <summary>
  /// Class that manages a list of temp files, supporting deleting them all at once.
  /// </summary>
  public class TempFiles
  {
    /// <summary>
    /// Static, so every caller shares one list. The list is not synchronized.
    /// </summary>
    static readonly List<string> tempPaths = new List<string>();

    /// <summary>
    /// Add a temp file path to track.
    /// </summary>
    public static void Add(string path)
    {
      if (!string.IsNullOrEmpty(path))
        tempPaths.Add(path);
    }

    /// <summary>
    /// Add a list of temp files to track.
    /// </summary>
    internal static void Add(IEnumerable<string> tempFiles)
    {
      // Unlike the single-path overload, this one does not skip null or empty entries.
      foreach (var tempPath in tempFiles)
        tempPaths.Add(tempPath);
    }

    /// <summary>
    /// DELETE all the temp files that are being tracked.
    /// </summary>
    public static void DeleteAll()
    {
      foreach (var tempName in tempPaths)
      {
        // Failures are ignored and the path is still dropped from the list, so a locked file is
        // never retried.
        try { File.Delete(tempName); }
        catch (Exception) { }
      }
      tempPaths.Clear();
    }
  }
}
