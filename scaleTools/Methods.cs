/*
 * Scales a block reference about its insertion point by a relative factor, and reads an insertion
 * scale from a settings entry with 1 as the fallback. The two methods share no state.
 */
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.Runtime;
using psCommon;
using System;
using System.Globalization;

namespace scaleTools
{
    public class Methods
    {
        public static void scaleBlock(Database db, ObjectId id, double scaleFactor)
        {
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                // An id that is not a BlockReference gives null and is left untouched, but the
                // transaction still commits.
                BlockReference blk = tr.GetObject(id, OpenMode.ForRead) as BlockReference;
                if (blk != null)
                {
                    blk.UpgradeOpen();
                    // Scaling about the insertion point keeps the block in place while its scale
                    // factors are multiplied by scaleFactor.
                    blk.TransformBy(Matrix3d.Scaling(scaleFactor, blk.Position));
                }
                tr.Commit();
            }
        }

        public static double GetScaleFactor()
        {
            // The default is 1 when the settings entry is missing or empty.
            double retval = 1;
            string stemp = Common.Ini.IniReadValue(psCommon.Methods.psPlaceAPathFilename, "PSPlace", "PSInsertionScale").Trim();
            if (Common.valid.str(stemp))
            {
                // Invariant culture is tried first, so "1.5" parses anywhere. The current culture
                // then catches forms like "1,5" where a comma is the decimal separator.
                if (!double.TryParse(stemp, NumberStyles.Float, CultureInfo.InvariantCulture, out retval)
                    && !double.TryParse(stemp, NumberStyles.Float, CultureInfo.CurrentCulture, out retval))
                {
                    // A failed TryParse leaves 0 in retval, so 1 is restored here.
                    retval = 1;
                }
            }
            return retval;
        }
    }
}
