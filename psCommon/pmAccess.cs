/*
 * Declares a public class whose sole member, a parameterless constructor, returns at once, so an
 * instance holds no state and creating one does nothing.
 */
using System.Windows.Forms;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DynamicBlockReferenceProperty;

using pfStructures;
using Common;
using aCommon;
using aCommonCollections;

#region "Ed pm access"
namespace psCommon
{
  public class pmAccess
  {
    public pmAccess ()
    {
      return;
    }
  }
}
#endregion
