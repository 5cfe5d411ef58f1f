using System;
using System.Linq;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

using psAcCommon;

namespace prideRa
{
    /// <summary>
    /// The part data kept on a placed symbol under the application name "xData". Three layouts are
    /// written, read back by position: the catalog placement (CPC, 10 values, read by 3DTO2D), the
    /// multi-graphic placement (12 values, read by 2DTO3D) and the full record of DXD's table
    /// (32 values).
    /// </summary>
    public static class xData
    {
        public const string appName = "xData";

        /// <summary>
        /// Catalog placement of a converted symbol, from the part and place that 2DTO3D's insert
        /// has just set: [1] enterprise code, [2] part number, [3] 2D symbol, [4] 3D symbol,
        /// [5] catalog code, [6] description, [7] options, [8] origin "(x,y,z)", [9] rotation.
        /// </summary>
        public static void SetXDataCPC(DBObject obj)
        {
            write(obj,
                Convert2DTo3D._enterpriseCode,
                Convert2DTo3D._partNumber,
                Convert2DTo3D._symbol2D,
                Convert2DTo3D._symbol3D,
                Convert2DTo3D._catalogCode,
                CatalogPaletteControl.PartDescription,
                Convert2DTo3D._options,
                Convert2DTo3D.positionBlock.ToString(),
                Convert2DTo3D.rotationBlock.ToString());
        }

        /// <summary>
        /// Multi-graphic placement: [1] manufacturer id, [2] enterprise code, [3] 2D symbol, [4] 3D
        /// symbol, [5] catalog code, [6] part number, [7] options, [8] 2D symbols and [9] 3D
        /// symbols '|'-separated, [10] description, [11] the 3D pieces' layout "x;y;z;angle|...".
        /// </summary>
        public static void SetXDataMultiGraph(DBObject obj)
        {
            string layout = string.Join("|", CatalogPaletteControl.mgBlocksData3D.Select(b =>
                $"{b.InsertionPoint.X};{b.InsertionPoint.Y};{b.InsertionPoint.Z};{b.Angle}"));
            write(obj,
                CatalogPaletteControl.ManufactureID,
                CatalogPaletteControl.EnterpriseCode,
                CatalogPaletteControl.Symbol2D,
                CatalogPaletteControl.Symbol3D,
                CatalogPaletteControl.CatalogCode,
                CatalogPaletteControl.PartNumber,
                CatalogPaletteControl.optionsMG,
                string.Join("|", CatalogPaletteControl.mgSymbol2D),
                string.Join("|", CatalogPaletteControl.mgSymbol3D),
                CatalogPaletteControl.PartDescription,
                layout);
        }

        /// <summary>
        /// The full record, in the order of DXD's columns (2D block .. table of contents index),
        /// taken from the symbol's attributes.
        /// </summary>
        public static void SetXData(DBObject obj)
        {
            psSymbol ps = getPsSymbolMethods.getPsSymbol(obj.ObjectId, obj.Database, false);
            if (ps == null || ps.blockName == null) return;
            write(obj,
                ps.symbol2d, ps.blockName, ps.partNumber, ps.options,
                ps.iText1, ps.iText2, ps.iText3, ps.iText4, ps.iText5, ps.iText6,
                "", "", "", "", "",
                ps.description, ps.partDescription, "",
                ps.enterpriseCode, ps.catalogCode, ps.enterpriseName, ps.quantity, "", "",
                ps.listPrice, "", "", "", "", "", "");
        }

        /// <summary>Prints the "xData" values of a picked entity on the command line.</summary>
        public static void GetXData()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            PromptEntityResult per = ed.GetEntity("\nSelect entity: ");
            if (per.Status != PromptStatus.OK) return;
            using (Transaction tr = doc.Database.TransactionManager.StartTransaction())
            {
                DBObject obj = tr.GetObject(per.ObjectId, OpenMode.ForRead);
                ResultBuffer rb = obj.GetXDataForApplication(appName);
                if (rb == null)
                {
                    ed.WriteMessage("\nNo xData.");
                }
                else
                {
                    TypedValue[] tvs = rb.AsArray();
                    for (int i = 0; i < tvs.Length; i++)
                        ed.WriteMessage("\n[{0}] {1}", i, tvs[i].Value);
                }
                tr.Commit();
            }
        }

        static void write(DBObject obj, params string[] values)
        {
            insertPn.AddRegAppTableRecord(appName);
            Database db = obj.Database;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                ResultBuffer rb = new ResultBuffer(new TypedValue((int)DxfCode.ExtendedDataRegAppName, appName));
                foreach (string value in values)
                    rb.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, value ?? ""));
                DBObject target = tr.GetObject(obj.ObjectId, OpenMode.ForWrite);
                target.XData = rb;
                rb.Dispose();
                tr.Commit();
            }
        }
    }
}
