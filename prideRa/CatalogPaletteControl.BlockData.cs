/*
 * Holds one placement entry for building a combined multi-view block: the block file name, its
 * insertion point, its rotation in degrees, and a height added to the origin Z of a 3D definition.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Internal;
using Acad = Autodesk.AutoCAD.ApplicationServices.Application;

using static aCommon.Methods;

namespace prideRa
{
    public partial class CatalogPaletteControl
    {
        public class BlockData
        {
            public string BlockName { get; set; }
            public Point3d InsertionPoint { get; set; }
            public double Angle { get; set; }
            public double Default3DHt { get; set; }
        }
    }
}
