using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Autodesk.AutoCAD.DatabaseServices;

namespace psAcCommon
{
    /// <summary>
    /// The ps attributes: the tag names that mark each value of a project symbol, and reading and
    /// writing those values on block references.
    /// </summary>
    public static class Methods
    {
        /// <summary>
        /// The tags of each value come from the categories of the user's att.ini (keys 1 to 7,
        /// read by psCommon); without that file each value has its standard tag.
        /// </summary>
        public static string[] attDefsPartNum = attTags("PartNum", "PARTNUMB");
        public static string[] attDefsEnterpriseCode = attTags("EnterpriseCode", "PSEC");
        public static string[] attDefsCatalogCode = attTags("CatalogCode", "PSMC");
        public static string[] attDefsQty = attTags("Qty", "PSQT");
        public static string[] attDefsOptions = attTags("Options", "PSON");
        public static string[] attDefsDescrip = attTags("Descrip", "PSDESC");
        public static string[] attDefsTag1 = attTags("Tag1", "PST1");
        public static string[] attDefsTag2 = attTags("Tag2", "PST2");
        public static string[] attDefsTag3 = attTags("Tag3", "PST3");
        public static string[] attDefsTag4 = attTags("Tag4", "PST4");
        public static string[] attDefsTag5 = attTags("Tag5", "PST5");
        public static string[] attDefsIText = attTags("IText", "ITEXT");
        public static string[] attDefsIText2 = attTags("IText2", "ITEXT1");
        public static string[] attDefsIText3 = attTags("IText3", "ITEXT2");
        public static string[] attDefsIText4 = attTags("IText4", "ITEXT3");
        public static string[] attDefsIText5 = attTags("IText5", "ITEXT4");
        public static string[] attDefsIText6 = attTags("IText6", "ITEXT5");
        public static string[] attDefsConn1 = attTags("Conn1", "PSCONN1");
        public static string[] attDefsConn2 = attTags("Conn2", "PSCONN2");
        public static string[] attDefsConn3 = attTags("Conn3", "PSCONN3");
        public static string[] attDefsConn4 = attTags("Conn4", "PSCONN4");
        static string[] attDefsUserText1 = attTags("UserText1", "PSUT1");
        static string[] attDefsUserText2 = attTags("UserText2", "PSUT2");
        static string[] attDefsUserText3 = attTags("UserText3", "PSUT3");

        static string[] attTags(string category, string standardTag)
        {
            string attIni = psCommon.Methods.psAttR22PathFilename;
            string[] tags = psCommon.Methods.getAttIniAttributes(File.Exists(attIni), attIni, category);
            tags = tags == null ? new string[0] : tags.Where(t => !string.IsNullOrEmpty(t)).ToArray();
            return tags.Length > 0 ? tags : new[] { standardTag };
        }

        static bool isTag(string[] tags, string tag)
        {
            return tag != null && tags.Contains(tag, StringComparer.OrdinalIgnoreCase);
        }

        /// <summary>
        /// A project symbol is a block reference with a part number attribute.
        /// </summary>
        public static bool isThisAProjectSymbol(ObjectId id)
        {
            if (id.IsNull)
                return false;
            using (Transaction tr = id.Database.TransactionManager.StartTransaction())
            {
                BlockReference br = tr.GetObject(id, OpenMode.ForRead) as BlockReference;
                bool isPs = br != null && getAttribute(tr, br, attDefsPartNum) != null;
                tr.Commit();
                return isPs;
            }
        }

        #region values from the tags and values of a block (blockTools.Methods.getAllAttributeTagsAndValues)

        static string getAttributeValue(string[,] tagsAndValues, string[] tags, bool trim)
        {
            if (tagsAndValues == null)
                return null;
            for (int i = 0; i < tagsAndValues.GetLength(0); i++)
                if (isTag(tags, tagsAndValues[i, 0]))
                    return trim && tagsAndValues[i, 1] != null ? tagsAndValues[i, 1].Trim() : tagsAndValues[i, 1];
            return null;
        }

        public static string getPartNumAttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsPartNum, trim); }
        public static string getEnterpriseCodeAttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsEnterpriseCode, trim); }
        public static string getCatalogCodeAttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsCatalogCode, trim); }
        public static string getQtyAttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsQty, trim); }
        public static string getOptionsAttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsOptions, trim); }
        public static string getTag1AttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsTag1, trim); }
        public static string getTag2AttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsTag2, trim); }
        public static string getTag3AttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsTag3, trim); }
        public static string getTag4AttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsTag4, trim); }
        public static string getTag5AttributeValue(string[,] tagsAndValues, bool trim) { return getAttributeValue(tagsAndValues, attDefsTag5, trim); }

        #endregion

        #region attribute references of a block reference

        static AttributeReference getAttribute(Transaction tr, BlockReference br, string[] tags)
        {
            foreach (ObjectId arId in br.AttributeCollection)
            {
                AttributeReference ar = tr.GetObject(arId, OpenMode.ForRead) as AttributeReference;
                if (ar != null && isTag(tags, ar.Tag))
                    return ar;
            }
            return null;
        }

        public static AttributeReference getPartNumAttribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsPartNum); }
        public static AttributeReference getEnterpriseCodeAttribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsEnterpriseCode); }
        public static AttributeReference getCatalogCodeAttribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsCatalogCode); }
        public static AttributeReference getOptionsAttribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsOptions); }
        public static AttributeReference getTag1Attribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsTag1); }
        public static AttributeReference getTag2Attribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsTag2); }
        public static AttributeReference getTag3Attribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsTag3); }
        public static AttributeReference getTag4Attribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsTag4); }
        public static AttributeReference getTag5Attribute(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsTag5); }
        public static AttributeReference getUserTextAttribute1(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsUserText1); }
        public static AttributeReference getUserTextAttribute2(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsUserText2); }
        public static AttributeReference getUserTextAttribute3(Transaction tr, BlockReference br) { return getAttribute(tr, br, attDefsUserText3); }

        public static bool hasUserTextAttribute(Transaction tr, BlockReference br)
        {
            return getUserTextAttribute1(tr, br) != null || getUserTextAttribute2(tr, br) != null || getUserTextAttribute3(tr, br) != null;
        }

        #endregion

        #region writing values

        /// <summary>
        /// The symbol's value for an attribute tag; null for a tag that is no ps value.
        /// </summary>
        public static string getAttributeValue(string tag, psSymbol ps)
        {
            if (isTag(attDefsPartNum, tag)) return ps.partNumber;
            if (isTag(attDefsEnterpriseCode, tag)) return ps.enterpriseCode;
            if (isTag(attDefsCatalogCode, tag)) return ps.catalogCode;
            if (isTag(attDefsQty, tag)) return ps.quantity;
            if (isTag(attDefsOptions, tag)) return ps.options;
            if (isTag(attDefsDescrip, tag)) return ps.description;
            if (isTag(attDefsTag1, tag)) return ps.tag1;
            if (isTag(attDefsTag2, tag)) return ps.tag2;
            if (isTag(attDefsTag3, tag)) return ps.tag3;
            if (isTag(attDefsTag4, tag)) return ps.tag4;
            if (isTag(attDefsTag5, tag)) return ps.tag5;
            if (isTag(attDefsIText, tag)) return ps.iText1;
            if (isTag(attDefsIText2, tag)) return ps.iText2;
            if (isTag(attDefsIText3, tag)) return ps.iText3;
            if (isTag(attDefsIText4, tag)) return ps.iText4;
            if (isTag(attDefsIText5, tag)) return ps.iText5;
            if (isTag(attDefsIText6, tag)) return ps.iText6;
            return null;
        }

        /// <summary>
        /// Gives the reference the symbol's values. A reference in the drawing that has no
        /// attributes yet first gets those of its block definition.
        /// </summary>
        public static void setAttributeValues(Transaction tr, BlockReference br, psSymbol ps)
        {
            if (br.AttributeCollection.Count == 0 && !br.ObjectId.IsNull)
            {
                BlockTableRecord btr = (BlockTableRecord)tr.GetObject(br.BlockTableRecord, OpenMode.ForRead);
                if (!br.IsWriteEnabled)
                    br.UpgradeOpen();
                foreach (ObjectId entId in btr)
                {
                    AttributeDefinition ad = tr.GetObject(entId, OpenMode.ForRead) as AttributeDefinition;
                    if (ad == null || ad.Constant)
                        continue;
                    AttributeReference ar = new AttributeReference();
                    ar.SetAttributeFromBlock(ad, br.BlockTransform);
                    br.AttributeCollection.AppendAttribute(ar);
                    tr.AddNewlyCreatedDBObject(ar, true);
                }
            }
            foreach (ObjectId arId in br.AttributeCollection)
            {
                AttributeReference ar = (AttributeReference)tr.GetObject(arId, OpenMode.ForWrite);
                string value = getAttributeValue(ar.Tag, ps);
                if (value != null)
                    ar.TextString = value;
            }
        }

        static void setValue(Transaction tr, BlockReference br, string[] tags, string value)
        {
            if (value == null)
                return;
            AttributeReference ar = getAttribute(tr, br, tags);
            if (ar != null)
            {
                if (!ar.IsWriteEnabled)
                    ar.UpgradeOpen();
                ar.TextString = value;
            }
        }

        /// <summary>
        /// Tags 1 to 5 from values[0] to values[4].
        /// </summary>
        public static void setTagAttributeValues(Transaction tr, BlockReference br, string[] values)
        {
            string[][] tags = { attDefsTag1, attDefsTag2, attDefsTag3, attDefsTag4, attDefsTag5 };
            for (int i = 0; i < tags.Length && i < values.Length; i++)
                setValue(tr, br, tags[i], values[i]);
        }

        /// <summary>
        /// Install texts 1 to 6 from values[0] to values[5].
        /// </summary>
        public static void setITextAttributeValues(Transaction tr, BlockReference br, string[] values)
        {
            string[][] tags = { attDefsIText, attDefsIText2, attDefsIText3, attDefsIText4, attDefsIText5, attDefsIText6 };
            for (int i = 0; i < tags.Length && i < values.Length; i++)
                setValue(tr, br, tags[i], values[i]);
        }

        public static void setOptionAttributeValues(Transaction tr, BlockReference br, string options)
        {
            setValue(tr, br, attDefsOptions, options);
        }

        /// <summary>
        /// Without a transaction, the reference's own drawing is changed in one of its own.
        /// </summary>
        public static void setOptionAttributeValues(Transaction tr, ObjectId id, string options)
        {
            if (tr != null)
            {
                setOptionAttributeValues(tr, (BlockReference)tr.GetObject(id, OpenMode.ForRead), options);
                return;
            }
            using (Transaction own = id.Database.TransactionManager.StartTransaction())
            {
                setOptionAttributeValues(own, (BlockReference)own.GetObject(id, OpenMode.ForRead), options);
                own.Commit();
            }
        }

        public static void setEnterpriseCodeAttributeValues(Transaction tr, BlockReference br, string enterpriseCode)
        {
            setValue(tr, br, attDefsEnterpriseCode, enterpriseCode);
        }

        public static void setCatalogCodeAttributeValues(Transaction tr, BlockReference br, string catalogCode)
        {
            setValue(tr, br, attDefsCatalogCode, catalogCode);
        }

        #endregion

        /// <summary>
        /// The values that a symbol's block definition gives its attributes, laid out as the
        /// catalog palette's cross-reference data: [0] enterprise code, [1] part number, [2] and
        /// [3] the 2D and 3D symbols, [4] catalog code, [5] options, [6] to [11] install texts,
        /// [12] quantity. Empty when the definition has no part number attribute.
        /// </summary>
        public static string[] getAllPsAttributeValues(Transaction tr, BlockTableRecord btr)
        {
            string[] values = new string[18];
            string[][] tags = { attDefsEnterpriseCode, attDefsPartNum, null, null, attDefsCatalogCode, attDefsOptions,
                attDefsIText, attDefsIText2, attDefsIText3, attDefsIText4, attDefsIText5, attDefsIText6, attDefsQty };
            bool isPs = false;
            foreach (ObjectId entId in btr)
            {
                AttributeDefinition ad = tr.GetObject(entId, OpenMode.ForRead) as AttributeDefinition;
                if (ad == null)
                    continue;
                for (int i = 0; i < tags.Length; i++)
                    if (tags[i] != null && isTag(tags[i], ad.Tag))
                        values[i] = ad.TextString;
                isPs |= isTag(attDefsPartNum, ad.Tag);
            }
            return isPs ? values : new string[0];
        }

        public static string[] getAllCatalogCodeValues(psSymbol[] symbols)
        {
            return symbols.Select(s => s.catalogCode).Where(v => !string.IsNullOrEmpty(v)).Distinct().ToArray();
        }

        /// <summary>
        /// The different values of tag 1 to 5 among the symbols.
        /// </summary>
        public static string[] getAllTagNumberValues(psSymbol[] symbols, int tagNumber)
        {
            Func<psSymbol, string>[] tags = { s => s.tag1, s => s.tag2, s => s.tag3, s => s.tag4, s => s.tag5 };
            return symbols.Select(tags[tagNumber - 1]).Where(v => !string.IsNullOrEmpty(v)).Distinct().ToArray();
        }

        /// <summary>
        /// The 3D symbol of a 2D symbol name: the name with "-3" added.
        /// </summary>
        public static string makeUniqueSymbol3d(string symbol)
        {
            return symbol + "-3";
        }

        public static DirectoryInfo makeTypicalsFolder()
        {
            return Directory.CreateDirectory(psCommon.Methods.psTypicalsPath);
        }

        public static DirectoryInfo makeSpecialsFolder()
        {
            return Directory.CreateDirectory(psCommon.Methods.psSpecialsPath);
        }

        /// <summary>
        /// Tells that the drawing holds no project symbols, so the command ends.
        /// </summary>
        public static void noPsExitMessageBox(string title)
        {
            MessageBox.Show("No ProjectSymbols found in this drawing. Exiting.", title, MessageBoxButtons.OK, MessageBoxIcon.Information);
        }
    }
}
