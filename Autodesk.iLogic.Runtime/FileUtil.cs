/*
 * Resolves and classifies Inventor file names that may carry a trailing level-of-detail suffix in
 * angle brackets, such as "Drive.iam<Master>". SplitInventorFileName is the shared first step:
 * every lookup strips the suffix, works on the bare path, and then appends the suffix again.
 * GetRelativeFileNames builds the ordered candidate paths for a relative name, and
 * AbsoluteFileNameRelativeToDoc returns the first of them whose bare file exists on disk. The
 * remaining helpers test extensions and compare partial paths without touching the Inventor API,
 * except that .dwg files are checked through the server's FileManager.
 */
using System;
using System.Collections.Generic;
using Inventor;

namespace Autodesk.iLogic.Runtime
{
  public static class FileUtil
  {
    /// <summary>
    /// Returns names in the order to search for the file.
    /// </summary>
    public static ICollection<string> GetRelativeFileNames(string fileNameA,
        Inventor.Document doc,
        Inventor.Application app)
    {
      // Both overloads share one body; the Application is cast to the server interface so only
      // that overload holds the search logic.
      return GetRelativeFileNames(fileNameA, doc, app as InventorServerObject);
    }
    public static ICollection<string> GetRelativeFileNames(string fileNameA,
        Inventor.Document doc,
        Inventor.InventorServerObject server)
    {
      // Order of entries is the search order: document folder, then project workspace, then each
      // library path. A rooted name yields an empty list.
      List<string> names = new List<string>();

      string lodSuffixA;
      string fileNameBareA = SplitInventorFileName(fileNameA, out lodSuffixA);
      if (!System.IO.Path.IsPathRooted(fileNameBareA))
      {
        // An unsaved document has no FullFileName, so its folder is skipped and the search starts
        // at the project paths.
        if (!string.IsNullOrEmpty(doc.FullFileName))  // It has a document path
        {
          string pathA = System.IO.Path.GetDirectoryName(doc.FullFileName);
          AddFullPathName(names, pathA, fileNameBareA, lodSuffixA);
        }

        DesignProject pDesignProject = null;
        try  // Throws exception when no design projects?
        {
          // If reading the active project fails, pDesignProject stays null and the workspace and
          // library paths are left out of the list.
          pDesignProject = server.DesignProjectManager.ActiveDesignProject;
        }
        catch
        {
        }
        if (pDesignProject != null)
        {
          string workspacePath = pDesignProject.WorkspacePath;
          if (!string.IsNullOrEmpty(workspacePath))
          {
            AddFullPathName(names, workspacePath, fileNameBareA, lodSuffixA);
          }
          foreach (ProjectPath pathObj in pDesignProject.LibraryPaths)
          {
            // Library paths may be relative to the project file, so they are made absolute before
            // the name is joined to them.
            AddFullPathName(names, GetAbsoluteLibraryPath(pathObj.Path, pDesignProject), fileNameBareA, lodSuffixA);
          }
        }
      }

      return names;
    }

    private static void AddFullPathName(IList<string> names, string folderName, string fileName, string lodSuffix)
    {
      try
      {
        // A candidate that exceeds the path length limit is dropped; any other exception from
        // building the path still reaches the caller.
        names.Add(GetFullPathName(folderName, fileName, lodSuffix));
      }
      catch (System.IO.PathTooLongException)  // Ignore; we can't use it anyway
      {
      }
    }
    private static string GetFullPathName(string folderName, string fileName, string lodSuffix)
    {
      // FileInfo.FullName collapses segments such as "..", so "C:\Docs" + "..\Parts\A.ipt" gives
      // "C:\Parts\A.ipt" before the suffix is appended.
      return new System.IO.FileInfo(System.IO.Path.Combine(folderName, fileName)).FullName + lodSuffix;
    }
    private static string GetAbsoluteLibraryPath(
        string libraryPath,
        DesignProject project)
    {
      // A rooted library path is used as it is; a relative one is also left unchanged when the
      // project has never been saved, since there is no folder to resolve it against.
      if (System.IO.Path.IsPathRooted(libraryPath) ||
          string.IsNullOrEmpty(project.FullFileName))
      {
        return libraryPath;
      }
      else
      {
        return System.IO.Path.GetFullPath(System.IO.Path.Combine(
            System.IO.Path.GetDirectoryName(project.FullFileName),
            libraryPath));
      }
    }

    public static string AbsoluteFileNameRelativeToDoc(string fileNameA,
        Inventor.Document doc,
        Inventor.Application app,
        bool tryProject)
    {
      return AbsoluteFileNameRelativeToDoc(fileNameA, doc, app as InventorServerObject, tryProject);
    }
    public static string AbsoluteFileNameRelativeToDoc(string fileNameA,
        Inventor.Document doc,
        Inventor.InventorServerObject server,
        bool tryProject)
    {
      if (string.IsNullOrEmpty(fileNameA)) return fileNameA;

      // The first candidate whose bare file exists wins; if none exists, the input is returned
      // unchanged, suffix included.
      foreach (string fullPathOfFileName in GetRelativeFileNames(fileNameA, doc, server))
      {
        if (InventorFileExists(fullPathOfFileName))
        {
          return fullPathOfFileName;
        }
      }

      return fileNameA;
    }

    public static string NewFileNameRelativeToDoc(string fileNameA,
        Inventor.Document doc)
    {
      // Unlike AbsoluteFileNameRelativeToDoc, this does not check the disk and only tries the
      // document's folder, so it can name a file that does not exist yet.
      if (string.IsNullOrEmpty(fileNameA)) return fileNameA;

      string lodSuffixA;
      string fileNameBareA = SplitInventorFileName(fileNameA, out lodSuffixA);
      if (!System.IO.Path.IsPathRooted(fileNameBareA))
      {
        if (!string.IsNullOrEmpty(doc.FullFileName))  // It has a document path
        {
          string pathA = System.IO.Path.GetDirectoryName(doc.FullFileName);
          return System.IO.Path.Combine(pathA, fileNameBareA + lodSuffixA);
        }
      }

      return fileNameA;
    }

    public static bool IsInventorFilename(string fileName,
        InventorServerObject server)
    {
      if (fileName == null || fileName.Length < 4) return false;

      string lodSuffix;
      string fileNameBare = SplitInventorFileName(fileName, out lodSuffix);
      // The last four characters of the bare name are compared, so the LOD suffix cannot hide the
      // extension.
      string ext = fileNameBare.Substring(fileNameBare.Length - 4);
      if (string.Equals(ext, ".ipt", StringComparison.OrdinalIgnoreCase) ||  // Part
          string.Equals(ext, ".iam", StringComparison.OrdinalIgnoreCase) ||  // Assembly
          string.Equals(ext, ".ide", StringComparison.OrdinalIgnoreCase) ||  // iFeature
          string.Equals(ext, ".ipn", StringComparison.OrdinalIgnoreCase) ||  // Presentation view
          string.Equals(ext, ".idw", StringComparison.OrdinalIgnoreCase))    // Drawing view
      {
        return true;
      }
      else if (string.Equals(ext, ".dwg", StringComparison.OrdinalIgnoreCase))  // Drawing
      {
        // A .dwg can be an AutoCAD drawing or an Inventor drawing, so the server decides; the full
        // name, suffix included, is passed on.
        return server.FileManager.IsInventorDWG(fileName);
      }

      return false;
    }

    /// <summary>
    /// Returns the input file name without any .LOD component part name;
    /// sets the LOD component part name including the angle brackets.
    /// Returns the input filename and sets the LOD part name to null if the file name
    /// does not end in angle brackets.
    /// </summary>
    public static string SplitInventorFileName(string fileName, out string lodSuffix)
    {
      lodSuffix = null;

      if (string.IsNullOrEmpty(fileName)) return fileName;
      if (!fileName.EndsWith(">")) return fileName;

      // The first '<' starts the suffix: "C:\A\Drive.iam<Master>" splits into "C:\A\Drive.iam" and
      // "<Master>". A name ending in '>' with no '<' is returned whole and lodSuffix stays null.
      int indx = fileName.IndexOf('<');
      if (indx < 0) return fileName;

      lodSuffix = fileName.Substring(indx);
      return fileName.Substring(0, indx);
    }

    public static bool InventorFileExists(string fileName)
    {
      string lodSuffix;
      // The suffix is removed because the file on disk has no angle brackets in its name.
      fileName = SplitInventorFileName(fileName, out lodSuffix);
      return System.IO.File.Exists(fileName);
    }

    /// <summary>
    /// Tells whether the file name ends with the given last levels of a path,
    /// with or without the file extension.
    /// </summary>
    public static bool MatchesPartialPath(string lastLevels, string fileName)
    {
      if (string.Equals(fileName, lastLevels, StringComparison.OrdinalIgnoreCase)) return true;
      if (LastLevelsMatch(lastLevels, fileName)) return true;

      // The second pass drops the extension, so "Parts\Bolt" matches "C:\Work\Parts\Bolt.ipt".
      string folder = System.IO.Path.GetDirectoryName(fileName);
      string bareName = System.IO.Path.GetFileNameWithoutExtension(fileName);
      if (string.IsNullOrEmpty(bareName)) return false;

      fileName = string.IsNullOrEmpty(folder) ? bareName : System.IO.Path.Combine(folder, bareName);
      return LastLevelsMatch(lastLevels, fileName);
    }

    private static bool LastLevelsMatch(string lastLevels, string fileName)
    {
      // The match must start at a path boundary: for "C:\Work\Parts\Bolt.ipt" and
      // "Parts\Bolt.ipt", start is 8 and the character at 7 is '\', so it matches; "arts\Bolt.ipt"
      // gives start 9 with 'P' at 8, so it fails.
      int start = fileName.Length - lastLevels.Length;
      if (start < 0) return false;

      int separatorIndex = start - 1;
      if (separatorIndex >= 0)
      {
        char separator = fileName[separatorIndex];
        // ':' also counts as a boundary so that a drive-relative name such as "C:Bolt.ipt" matches
        // "Bolt.ipt".
        if (separator != '\\' && separator != ':') return false;
      }
      return string.Equals(fileName.Substring(separatorIndex + 1), lastLevels, StringComparison.OrdinalIgnoreCase);
    }

    public static bool IsAllowedExtension(string extension)
    {
      if (string.IsNullOrEmpty(extension)) return false;
      // Set entries are lower case with a leading dot, so ".PDF" matches but "pdf" does not.
      return _allowedExtensions.Contains(extension.ToLower());
    }

    private static HashSet<string> _allowedExtensions = new HashSet<string>
    {
      ".txt", ".csv", ".html", ".htm", ".xml",
      ".xls", ".xlsx", ".xlsm", ".xlsb", ".xltx",
      ".doc", ".docx", ".pdf",
      ".dwg", ".dxf", ".dwf", ".dwfx",
      ".sat", ".sab", ".smt", ".svf", ".svf2",
      ".stl", ".stla", ".stlb",
      ".stp", ".step", ".ste", ".stpz",
      ".igs", ".ige", ".iges",
      ".prt", ".asm", ".par", ".psm",
      ".sldprt", ".sldasm", ".slddrw",
      ".catpart", ".catproduct", ".cgr", ".model",
      ".jt", ".obj", ".x_b", ".x_t", ".g", ".neu", ".qif",
      ".gltf", ".glb", ".wire", ".3dm", ".f3d", ".u3d",
      ".usd", ".usda", ".usdc", ".usdz",
      ".rvt", ".rfa", ".rte", ".rft",
      ".ifc", ".ifcxml", ".ifczip",
      ".brd", ".emn", ".bdf", ".idb", ".dgn", ".atfx", ".atfxz",
      ".bmp", ".png", ".jpg", ".jpeg", ".tif", ".tiff", ".gif"
    };
  }
}
