using System.Collections.Generic;
using System.Linq;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using EnterpriseManagerControl.v8;

namespace psAcCommon
{
    /// <summary>
    /// Reads project symbols from block references. The _Lite readers leave out the enterprise
    /// name and the preview icon.
    /// </summary>
    public static class getPsSymbolMethods
    {
        /// <summary>
        /// The block references without ps attributes in the last selection read by
        /// selectPsSymbols_Lite.
        /// </summary>
        public static ObjectId[] blockName = new ObjectId[0];

        static Editor editor
        {
            get { return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor; }
        }

        /// <summary>
        /// The symbol of a block reference; its values are empty when the reference carries no ps
        /// attributes, or when the object is no block reference (a typical may hold any entity).
        /// </summary>
        public static psSymbol getPsSymbol(ObjectId id, Database db = null, bool withPreviewIcon = true)
        {
            if (id.IsNull)
                return null;
            db = db ?? id.Database;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                psSymbol ps = read(id, tr);
                if (ps == null)
                    ps = new psSymbol { id = id };
                else
                {
                    ps.enterpriseName = ps.enterpriseCodeSet ? psCommon.Methods.getPsEnterpriseName(ps.enterpriseCode) : null;
                    if (withPreviewIcon)
                    {
                        BlockReference br = (BlockReference)tr.GetObject(id, OpenMode.ForRead);
                        ps.previewIcon = ((BlockTableRecord)tr.GetObject(br.BlockTableRecord, OpenMode.ForRead)).PreviewIcon;
                    }
                }
                tr.Commit();
                return ps;
            }
        }

        public static psSymbol getPsSymbol_Lite(ObjectId id, Database db, Transaction tr)
        {
            return read(id, tr);
        }

        static psSymbol read(ObjectId id, Transaction tr)
        {
            BlockReference br = tr.GetObject(id, OpenMode.ForRead) as BlockReference;
            if (br == null)
                return null;
            psSymbol ps = new psSymbol();
            ps.id = id;
            ps.blockName = br.Name;
            ps.position = br.Position;
            ps.rotation = br.Rotation;
            ps.scale = br.ScaleFactors;
            foreach (ObjectId arId in br.AttributeCollection)
            {
                AttributeReference ar = tr.GetObject(arId, OpenMode.ForRead) as AttributeReference;
                if (ar == null)
                    continue;
                string tag = ar.Tag, value = ar.TextString;
                if (is_(Methods.attDefsPartNum, tag)) ps.partNumber = value;
                else if (is_(Methods.attDefsEnterpriseCode, tag)) ps.enterpriseCode = value;
                else if (is_(Methods.attDefsCatalogCode, tag)) ps.catalogCode = value;
                else if (is_(Methods.attDefsQty, tag)) ps.quantity = value;
                else if (is_(Methods.attDefsOptions, tag)) ps.options = value;
                else if (is_(Methods.attDefsDescrip, tag)) ps.description = ps.partDescription = value;
                else if (is_(Methods.attDefsTag1, tag)) ps.tag1 = value;
                else if (is_(Methods.attDefsTag2, tag)) ps.tag2 = value;
                else if (is_(Methods.attDefsTag3, tag)) ps.tag3 = value;
                else if (is_(Methods.attDefsTag4, tag)) ps.tag4 = value;
                else if (is_(Methods.attDefsTag5, tag)) ps.tag5 = value;
                else if (is_(Methods.attDefsIText, tag)) ps.iText1 = value;
                else if (is_(Methods.attDefsIText2, tag)) ps.iText2 = value;
                else if (is_(Methods.attDefsIText3, tag)) ps.iText3 = value;
                else if (is_(Methods.attDefsIText4, tag)) ps.iText4 = value;
                else if (is_(Methods.attDefsIText5, tag)) ps.iText5 = value;
                else if (is_(Methods.attDefsIText6, tag)) ps.iText6 = value;
            }
            ps.enterpriseCodeSet = !string.IsNullOrEmpty(ps.enterpriseCode);
            return ps;
        }

        /// <summary>
        /// The catalog's 2D drawing of the symbol's part, the block a 2D placement uses; for a part no catalog
        /// holds, the block name less a final "-3".
        /// </summary>
        internal static string symbol2dOf(psSymbol ps)
        {
            ManufactureInformation part = string.IsNullOrEmpty(ps.partNumber) ? null : CatalogReaderControl.LookUpPart(new ManufactureInformation
                { Code = ps.enterpriseCode ?? "", CatalogInfo = new CatalogInfo { Code = ps.catalogCode ?? "" }, PartInformation = new PartInformation { Name = ps.partNumber } });
            if (part != null && !string.IsNullOrEmpty(part.PartInformation.Drawing2D))
                return part.PartInformation.Drawing2D;
            return ps.blockName.EndsWith("-3") ? ps.blockName.Substring(0, ps.blockName.Length - 2) : ps.blockName;
        }

        static bool is_(string[] tags, string tag)
        {
            return tags.Contains(tag, System.StringComparer.OrdinalIgnoreCase);
        }

        /// <summary>
        /// The symbol of a block the user picks; null when cancelled or when no block is picked.
        /// </summary>
        public static psSymbol selectPsSymbol(string promptMessage)
        {
            PromptEntityOptions peo = new PromptEntityOptions("\n" + promptMessage);
            peo.SetRejectMessage("\nSelect a block.");
            peo.AddAllowedClass(typeof(BlockReference), false);
            PromptEntityResult res = editor.GetEntity(peo);
            return res.Status == PromptStatus.OK ? getPsSymbol(res.ObjectId) : null;
        }

        /// <summary>
        /// The project symbols the user selects; null when cancelled.
        /// </summary>
        public static psSymbol[] selectPsSymbols(string promptMessage)
        {
            ObjectIdCollection ids = Selection.ssGetPsInserts(promptMessage);
            return ids == null ? null : ids.Cast<ObjectId>().Select(id => getPsSymbol(id, null, false)).ToArray();
        }

        /// <summary>
        /// The project symbols the user selects; the other selected blocks are kept in blockName.
        /// </summary>
        public static psSymbol[] selectPsSymbols_Lite(string promptMessage)
        {
            PromptSelectionOptions pso = new PromptSelectionOptions();
            pso.MessageForAdding = promptMessage;
            PromptSelectionResult res = editor.GetSelection(pso, new SelectionFilter(new[] { new TypedValue((int)DxfCode.Start, "INSERT") }));
            if (res.Status != PromptStatus.OK)
                return null;
            ObjectId[] ids = res.Value.GetObjectIds();
            blockName = ids.Where(id => !Methods.isThisAProjectSymbol(id)).ToArray();
            return readAll(ids.Where(Methods.isThisAProjectSymbol));
        }

        /// <summary>
        /// Every project symbol in model space.
        /// </summary>
        public static psSymbol[] getAllPsBlockReferencesInModelSpace_Lite(bool messageWhenNone)
        {
            psSymbol[] all = readAll(Selection.ssGetAllPsInserts().Cast<ObjectId>());
            if (messageWhenNone && all.Length == 0)
                Methods.noPsExitMessageBox("ProjectSymbols");
            return all;
        }

        /// <summary>
        /// One project symbol of each block in model space.
        /// </summary>
        public static psSymbol[] getOneOfEachPsInModelSpace_2()
        {
            return getAllPsBlockReferencesInModelSpace_Lite(false).GroupBy(ps => ps.blockName).Select(g => g.First()).ToArray();
        }

        static psSymbol[] readAll(IEnumerable<ObjectId> ids)
        {
            Database db = HostApplicationServices.WorkingDatabase;
            using (Transaction tr = db.TransactionManager.StartTransaction())
            {
                psSymbol[] all = ids.Select(id => read(id, tr)).ToArray();
                tr.Commit();
                return all;
            }
        }
    }

    public static class getpsSymbolHITMethods
    {
        /// <summary>
        /// The project symbols in model space with the given part number.
        /// </summary>
        public static psSymbolHITCollection getAllSpecificPsBlockReferencesInModelSpaceCollection(string partNumber)
        {
            psSymbolHITCollection hits = new psSymbolHITCollection();
            hits.AddRange(getPsSymbolMethods.getAllPsBlockReferencesInModelSpace_Lite(false).Where(ps => ps.partNumber == partNumber));
            return hits;
        }
    }

    public static class psSymbolMethods
    {
        /// <summary>
        /// The name of the block that joins a part's 2D and 3D symbols; null when a piece is
        /// missing. Characters a block name may not hold become '_'.
        /// </summary>
        public static string make2d3dBlockName(string enterpriseCode, string catalogCode, string symbol2d, string symbol3d)
        {
            if (string.IsNullOrEmpty(enterpriseCode) || string.IsNullOrEmpty(catalogCode) || string.IsNullOrEmpty(symbol2d) || string.IsNullOrEmpty(symbol3d))
                return null;
            string name = string.Join("_", enterpriseCode, catalogCode, symbol2d, symbol3d);
            foreach (char c in "<>/\\\":;?*|,=`")
                name = name.Replace(c, '_');
            return name;
        }
    }
}
