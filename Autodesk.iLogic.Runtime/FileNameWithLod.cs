using Microsoft.VisualBasic;

namespace Autodesk.iLogic.Runtime
{
  /// <summary>
  /// Separates .../MyDrive.ipt&lt;MyLOD&gt; into file name .../MyDrive.ipt and LOD name &lt;MyLOD&gt;;
  /// this is for Inventor .ipt, .iam files.
  /// </summary>
  public class FileNameWithLod
  {
    public string FileName { get; set; }
    /// <summary>
    /// Null when the name has no LOD suffix. Concatenating null adds nothing, so ConcatenatedName
    /// then equals FileName.
    /// </summary>
    public string LodName { get; set; }

    public FileNameWithLod(string fileName)
    {
      string lodSuffix;
      this.FileName = FileUtil.SplitInventorFileName(fileName, out lodSuffix);
      this.LodName = lodSuffix;
    }

    /// <summary>
    /// File name concatenated with the LOD suffix, including angle brackets.
    /// </summary>
    public string ConcatenatedName
    {
      get
      {
        return this.FileName + this.LodName;
      }
    }
    /// <summary>
    /// Concatenates the full path of the .FileName part with the LOD suffix,
    /// constructing a full path if the file name is relative.
    /// </summary>
    public string ConcatentatedFullPath
    {
      get
      {
        // A relative FileName is resolved against the process's current directory, not a
        // document's folder.
        return System.IO.Path.GetFullPath(this.FileName) + this.LodName;
      }
    }
  }
}
