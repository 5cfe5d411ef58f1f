/*
 * getDxfFiles calls findDxf and then insertDxf for each symbol the placement option calls for, so
 * the 2D/3D option imports both. A symbol for which no file is found is skipped without a message.
 */
using System.IO;
using System.Linq;

using Autodesk.AutoCAD.DatabaseServices;

using static psCommon.registry;

namespace prideRa
{
    /// <summary>
    /// Brings a part's symbol blocks that the drawing lacks in from their DXF files: the 2D symbol
    /// and, under its unique name, the 3D symbol. A file is looked for under the symbols folder
    /// (in its enterprise\catalog folder first), then on AutoCAD's support paths.
    /// </summary>
    public class dxfFiles
    {
        public static void getDxfFiles(string psPlacementOptionsValue,
                                       Database acCurDb,
                                       string psActiveEnterpriseCode,
                                       string psCatalog,
                                       string psSyladsSymbols,
                                       string symbol2d,
                                       string symbol3d,
                                       string uniqueSpSymbol3D,
                                       bool updateBlockDefinition)
        {
            if (isPsPlacementOption2D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue))
                insertDxf(acCurDb, findDxf(psSyladsSymbols, psActiveEnterpriseCode, psCatalog, symbol2d), symbol2d, updateBlockDefinition);
            if (isPsPlacementOption3D(psPlacementOptionsValue) || isPsPlacementOption2D3D(psPlacementOptionsValue))
                insertDxf(acCurDb, findDxf(psSyladsSymbols, psActiveEnterpriseCode, psCatalog, symbol3d), uniqueSpSymbol3D, updateBlockDefinition);
        }

        static string findDxf(string folder, string enterpriseCode, string catalog, string symbol)
        {
            if (!Common.valid.str(symbol))
                return null;
            string fileName = symbol + ".dxf";
            if (Common.valid.str(folder) && Directory.Exists(folder))
            {
                // Null enterprise or catalog codes become empty parts, so Path.Combine then looks
                // directly in folder. For enterprise E1 and catalog C1, the first try is
                // folder\E1\C1\symbol.dxf.
                string inCatalog = Path.Combine(folder, enterpriseCode ?? "", catalog ?? "", fileName);
                if (File.Exists(inCatalog))
                    return inCatalog;
                // Failing that, the first match anywhere below folder is taken, in the order the
                // file system returns them.
                string found = Directory.GetFiles(folder, fileName, SearchOption.AllDirectories).FirstOrDefault();
                if (found != null)
                    return found;
            }
            try
            {
                // FindFile throws an AutoCAD runtime exception when the file is on no support
                // path, and that is turned into null.
                return HostApplicationServices.Current.FindFile(fileName, HostApplicationServices.WorkingDatabase, FindFileHint.Default);
            }
            catch (Autodesk.AutoCAD.Runtime.Exception)
            {
                return null;
            }
        }

        static void insertDxf(Database acCurDb, string dxfFile, string blockName, bool updateBlockDefinition)
        {
            if (!Common.valid.str(dxfFile) || !File.Exists(dxfFile))
                return;
            // The temporary database is built empty and with no document, as DxfIn needs, and is
            // disposed once its contents have been inserted.
            using (Database db = new Database(false, true))
            {
                db.DxfIn(dxfFile, Path.Combine(Path.GetTempPath(), "log.txt"));
                // The whole DXF becomes one block definition named blockName, and
                // updateBlockDefinition is passed as Insert's third argument.
                acCurDb.Insert(blockName, db, updateBlockDefinition);
            }
        }
    }

    /// <summary>The same retrieval on a 64 bit system.</summary>
    public class dxfFiles64 : dxfFiles
    {
    }
}
