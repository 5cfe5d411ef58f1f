/*
 * Declares a public class with only an empty parameterless constructor; creating an instance has
 * no effect and the class carries no fields.
 */
using System.Windows.Forms;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DynamicBlockReferenceProperty;

using aCommon;

using pfStructures;
using Common;

#region "Ed pm access"
namespace psCommon

{
  public class pmAccess64
  {
    public pmAccess64 ()
    {
      return;
    }
  }
}
#endregion
