/*
 * Loads a catalog export XML file from the user's roaming application-data folder and copies its
 * manufacturer, catalog, part, option, multigraphic and tag values, as text, into the shared
 * blockInfoXML object. ReadXMLFile reads single elements directly, and joins each field of
 * repeated Option, MultiGraphicInformation and LayerMaterialInformation elements into one
 * delimited string. Some results go into static members of CatalogPaletteControl: six iText
 * fields, optionsMG, the mgSymbol2D/3D name arrays, and BlockData entries appended to
 * mgBlocksData2D/3D. When MultiGraphicInformation is present, ReadXMLFile first builds the
 * Drawing2D string and then calls Multigraphics2D and Multigraphics3D, which split names and
 * offsets and turn each group of four offset numbers into an insertion point and angle. All state
 * is static: each call replaces most fields, while the BlockData lists only grow.
 */
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using System.Collections.Generic;
using Application = Autodesk.AutoCAD.ApplicationServices.Application;

namespace prideRa
{
    using Autodesk.AutoCAD.ApplicationServices;
    using Autodesk.AutoCAD.DatabaseServices;
    using Autodesk.AutoCAD.EditorInput;
    using System;

    using System.IO;
    using System.Linq;
    using System.Collections.Generic;
    using Common;
    using Autodesk.AutoCAD.Geometry;

    /// <summary>
    /// Static holder for the parsed export. It has no instances; callers run ReadXMLFile and then
    /// read blockInfoXML and the CatalogPaletteControl members it fills.
    /// </summary>
    internal class ReadXML
    {

        /// <summary>
        /// After ReadXMLFile runs, this holds the full path of the export file, not just a folder.
        /// It is rebuilt from ApplicationData on every call, so repeated calls do not keep
        /// extending it.
        /// </summary>
        public static string folderPath;
        public static string[] mgSymbol2D = new string[0];
        public static string[] mgSymbol3D = new string[0];
        /// <summary>
        /// Single shared instance overwritten in place by every ReadXMLFile call. Code that reads
        /// it sees the values of the most recent successful read, plus any fields a failed read
        /// left unchanged.
        /// </summary>
        public static BlockInfoXML blockInfoXML = new BlockInfoXML();

        /// <summary>
        /// Flat bag of string properties, one per XML value or joined list of values. No field is
        /// parsed into a number here; conversions such as quantity, offsets and default height
        /// happen where the values are used.
        /// </summary>
        public class BlockInfoXML
        {
            /// <summary>
            /// Manufacturer fields come straight from the InnerText of the single Manufacturer/Id,
            /// Code and Name elements.
            /// </summary>
            public string ManufacturerId { get; set; }
            public string ManufacturerCode { get; set; }
            public string ManufacturerName { get; set; }

            /// <summary>
            /// Catalog fields come from single elements under Manufacturer/Catalog.
            /// CatalogTableOfContents is read from the TableOfContentsPath element.
            /// </summary>
            public string CatalogId { get; set; }
            public string CatalogCode { get; set; }
            public string CatalogName { get; set; }
            public string CatalogDescription { get; set; }
            public string CatalogVersion { get; set; }
            public string CatalogStartDate { get; set; }
            public string CatalogEndDate { get; set; }
            public string CatalogTableOfContents { get; set; }

            /// <summary>
            /// Part fields are read from single elements under Manufacturer/Catalog/Part.
            /// PartQuantity is the only one rewritten after reading: a value of 0 becomes "1".
            /// </summary>
            public string PartPriceLine { get; set; }
            public string PartReoption { get; set; }
            public string PartRegenerateImage { get; set; }
            public string PartId { get; set; }
            public string PartQuantity { get; set; }
            public string PartName { get; set; }
            public string PartDescription { get; set; }
            public string PartListPrice { get; set; }
            public string PartPriceZone { get; set; }
            public string PartVendorCode { get; set; }
            public string PartGenericCode { get; set; }
            public string PartPartType { get; set; }
            public string PartWeight { get; set; }
            public string PartVolume { get; set; }
            public string PartHeight { get; set; }
            public string PartWidth { get; set; }
            public string PartDepth { get; set; }
            public string PartPackageCount { get; set; }
            public string PartDefaultHeight { get; set; }
            public string PartCustomerTag { get; set; }
            public string PartInstallHeight { get; set; }
            public string PartMediafile { get; set; }
            public string PartLockCount { get; set; }
            public string PartDimensions { get; set; }
            public string PartPackageType { get; set; }
            public string PartImageFile { get; set; }
            public string PartDXFFile { get; set; }
            public string PartDrawing2D { get; set; }
            public string PartDrawing3D { get; set; }
            public string PartAON { get; set; }
            public string PartPON { get; set; }
            public string PartPOD { get; set; }
            public string PartQT { get; set; }
            public string PartIT { get; set; }
            public string PartT { get; set; }
            public string PartDH { get; set; }
            public string PartCONN { get; set; }
            public string PartOptionGroups { get; set; }
            public string PartOptionCount { get; set; }
            public string PartOptioningComplete { get; set; }

            /// <summary>
            /// Each Option property joins that child's text from every Option element with a comma
            /// after each value, e.g. two prompts "Color" and "Size" give "Color,Size,". OptionCode
            /// is the exception: it puts a backslash before each value instead.
            /// </summary>
            public string OptionSwatch { get; set; }
            public string OptionOptionGroup { get; set; }
            public string OptionSubOption { get; set; }
            public string OptionId { get; set; }
            public string OptionPrompt { get; set; }
            public string OptionCode { get; set; }
            public string OptionDescription { get; set; }
            public string OptionPrice { get; set; }
            public string OptionLayer { get; set; }
            public string OptionMaterial { get; set; }
            public string OptionUserEnteredText { get; set; }


            /// <summary>
            /// Filled only when at least one MultiGraphicInformation element exists. Values are
            /// comma-terminated except Drawing2D and Drawing3D, which use '|' so they can be split
            /// into symbol names. The offset fields are built inside Multigraphics2D and
            /// Multigraphics3D.
            /// </summary>
            public string MultiGraphicInformationID { get; set; }
            public string MultiGraphicInformationPartNumber { get; set; }
            public string MultiGraphicInformationMGT { get; set; }
            public string MultiGraphicInformationMGTI { get; set; }
            public string MultiGraphicInformationMGTN { get; set; }
            public string MultiGraphicInformationMGType { get; set; }
            public string MultiGraphicInformationMGV { get; set; }
            public string MultiGraphicInformationDrawing2D { get; set; }
            public string MultiGraphicInformationDrawing2DOffset { get; set; }
            public string MultiGraphicInformationDrawing3D { get; set; }
            public string MultiGraphicInformationDrawing3DOffset { get; set; }


            public string DXFBlockInformationFile { get; set; }
            public string DXFBlockInformationBlockName_GUID_Offset { get; set; }
            /// <summary>
            /// Layer and material texts from every LayerMaterialInformation element are joined with
            /// no separator between them.
            /// </summary>
            public string LayerMaterialInformationLayer { get; set; }
            public string LayerMaterialInformationMaterial { get; set; }

            /// <summary>
            /// Tag values are read from Manufacturer/Catalog/TagInformation, directly under Catalog
            /// and not under Part.
            /// </summary>
            public string TagInformationTag1 { get; set; }
            public string TagInformationTag2 { get; set; }
            public string TagInformationTag3 { get; set; }
            public string TagInformationTag4 { get; set; }
            public string TagInformationTag5 { get; set; }
        }

        /// <summary>
        /// Entry point. It locates and loads the export file, copies single values into
        /// blockInfoXML, joins repeated option values, fills the CatalogPaletteControl statics, and
        /// for multigraphic parts delegates block placement to Multigraphics2D and Multigraphics3D.
        /// Apart from those two helpers, nothing here catches exceptions, so a load or lookup
        /// failure stops the read partway and propagates to the caller.
        /// </summary>
        public static void ReadXMLFile()
        {

            XmlDocument xml = new XmlDocument();

            // ApplicationData resolves to the current user's roaming profile folder. The fixed
            // relative path is appended with a backslash separator, so the result is a
            // Windows-style path.
            folderPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
            folderPath += @"\ProjectMatrix\CatalogReader\ManufacturerExport_AutoCAD.xml";
            string filePath = folderPath;

            // When the file is missing, only a warning box is shown. blockInfoXML and the palette
            // statics keep whatever values they already had.
            if (File.Exists(filePath))
            {
                // Load parses the whole document. Malformed XML throws here, before any field has
                // been changed.
                xml.Load(filePath);

                // These XPath lookups are relative to the document, so the root element must be
                // Manufacturer. Each required element must exist: SelectSingleNode returns null
                // for a missing path, and reading InnerText on null throws, leaving earlier fields
                // updated and later ones stale.
                ReadXML.blockInfoXML.ManufacturerId = xml.SelectSingleNode("Manufacturer/Id").InnerText;
                ReadXML.blockInfoXML.ManufacturerCode = xml.SelectSingleNode("Manufacturer/Code").InnerText;
                ReadXML.blockInfoXML.ManufacturerName = xml.SelectSingleNode("Manufacturer/Name").InnerText;

                ReadXML.blockInfoXML.CatalogId = xml.SelectSingleNode("Manufacturer/Catalog/Id").InnerText;
                ReadXML.blockInfoXML.CatalogCode = xml.SelectSingleNode("Manufacturer/Catalog/Code").InnerText;
                ReadXML.blockInfoXML.CatalogName = xml.SelectSingleNode("Manufacturer/Catalog/Name").InnerText;
                ReadXML.blockInfoXML.CatalogDescription = xml.SelectSingleNode("Manufacturer/Catalog/Description").InnerText;
                ReadXML.blockInfoXML.CatalogVersion = xml.SelectSingleNode("Manufacturer/Catalog/Version").InnerText;
                ReadXML.blockInfoXML.CatalogStartDate = xml.SelectSingleNode("Manufacturer/Catalog/StartDate").InnerText;
                ReadXML.blockInfoXML.CatalogEndDate = xml.SelectSingleNode("Manufacturer/Catalog/EndDate").InnerText;
                ReadXML.blockInfoXML.CatalogTableOfContents = xml.SelectSingleNode("Manufacturer/Catalog/TableOfContentsPath").InnerText;

                ReadXML.blockInfoXML.PartPriceLine = xml.SelectSingleNode("Manufacturer/Catalog/Part/PriceLine").InnerText;
                ReadXML.blockInfoXML.PartReoption = xml.SelectSingleNode("Manufacturer/Catalog/Part/Reoption").InnerText;
                ReadXML.blockInfoXML.PartRegenerateImage = xml.SelectSingleNode("Manufacturer/Catalog/Part/RegenerateImage").InnerText;
                ReadXML.blockInfoXML.PartId = xml.SelectSingleNode("Manufacturer/Catalog/Part/Id").InnerText;
                ReadXML.blockInfoXML.PartQuantity = xml.SelectSingleNode("Manufacturer/Catalog/Part/Quantity").InnerText;
                // Convert.ToInt32 needs integer text. Empty or non-numeric quantity throws a
                // FormatException. A quantity of "0" or "00" is stored as "1", while other values,
                // negatives included, are kept as read.
                if (Convert.ToInt32(ReadXML.blockInfoXML.PartQuantity) == 0)
                {
                    ReadXML.blockInfoXML.PartQuantity = "1";
                }
                ReadXML.blockInfoXML.PartName = xml.SelectSingleNode("Manufacturer/Catalog/Part/Name").InnerText;
                ReadXML.blockInfoXML.PartDescription = xml.SelectSingleNode("Manufacturer/Catalog/Part/Description").InnerText;
                ReadXML.blockInfoXML.PartListPrice = xml.SelectSingleNode("Manufacturer/Catalog/Part/ListPrice").InnerText;
                ReadXML.blockInfoXML.PartPriceZone = xml.SelectSingleNode("Manufacturer/Catalog/Part/PriceZone").InnerText;
                ReadXML.blockInfoXML.PartVendorCode = xml.SelectSingleNode("Manufacturer/Catalog/Part/VendorCode").InnerText;
                ReadXML.blockInfoXML.PartGenericCode = xml.SelectSingleNode("Manufacturer/Catalog/Part/GenericCode").InnerText;
                ReadXML.blockInfoXML.PartPartType = xml.SelectSingleNode("Manufacturer/Catalog/Part/PartType").InnerText;
                ReadXML.blockInfoXML.PartWeight = xml.SelectSingleNode("Manufacturer/Catalog/Part/Weight").InnerText;
                ReadXML.blockInfoXML.PartVolume = xml.SelectSingleNode("Manufacturer/Catalog/Part/Volume").InnerText;
                ReadXML.blockInfoXML.PartHeight = xml.SelectSingleNode("Manufacturer/Catalog/Part/Height").InnerText;
                ReadXML.blockInfoXML.PartWidth = xml.SelectSingleNode("Manufacturer/Catalog/Part/Width").InnerText;
                ReadXML.blockInfoXML.PartDepth = xml.SelectSingleNode("Manufacturer/Catalog/Part/Depth").InnerText;
                ReadXML.blockInfoXML.PartPackageCount = xml.SelectSingleNode("Manufacturer/Catalog/Part/PackageCount").InnerText;
                ReadXML.blockInfoXML.PartDefaultHeight = xml.SelectSingleNode("Manufacturer/Catalog/Part/DefaultHeight").InnerText;
                ReadXML.blockInfoXML.PartCustomerTag = xml.SelectSingleNode("Manufacturer/Catalog/Part/CustomerTag").InnerText;
                ReadXML.blockInfoXML.PartInstallHeight = xml.SelectSingleNode("Manufacturer/Catalog/Part/InstallHeight").InnerText;
                ReadXML.blockInfoXML.PartMediafile = xml.SelectSingleNode("Manufacturer/Catalog/Part/MediaFile").InnerText;
                ReadXML.blockInfoXML.PartLockCount = xml.SelectSingleNode("Manufacturer/Catalog/Part/LockCount").InnerText;
                ReadXML.blockInfoXML.PartDimensions = xml.SelectSingleNode("Manufacturer/Catalog/Part/Dimensions").InnerText;
                ReadXML.blockInfoXML.PartImageFile = xml.SelectSingleNode("Manufacturer/Catalog/Part/ImageFile").InnerText;
                ReadXML.blockInfoXML.PartDXFFile = xml.SelectSingleNode("Manufacturer/Catalog/Part/DXFFile").InnerText;
                ReadXML.blockInfoXML.PartDrawing2D = xml.SelectSingleNode("Manufacturer/Catalog/Part/Drawing2D").InnerText;
                ReadXML.blockInfoXML.PartDrawing3D = xml.SelectSingleNode("Manufacturer/Catalog/Part/Drawing3D").InnerText;
                ReadXML.blockInfoXML.PartAON = xml.SelectSingleNode("Manufacturer/Catalog/Part/AON").InnerText;
                ReadXML.blockInfoXML.PartPON = xml.SelectSingleNode("Manufacturer/Catalog/Part/PON").InnerText;
                ReadXML.blockInfoXML.PartPOD = xml.SelectSingleNode("Manufacturer/Catalog/Part/POD").InnerText;
                ReadXML.blockInfoXML.PartQT = xml.SelectSingleNode("Manufacturer/Catalog/Part/QT").InnerText;
                ReadXML.blockInfoXML.PartIT = xml.SelectSingleNode("Manufacturer/Catalog/Part/IT").InnerText;

                // The IT value is a '|'-separated list. Its first six pieces feed the palette's
                // iText fields.
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.PartIT))
                {
                    string[] partItArray = ReadXML.blockInfoXML.PartIT.Split('|');

                    // At least six pieces are needed, e.g. "a|b|c|d|e|f" sets iText to "a" and
                    // iText6 to "f". With five or fewer pieces, the iText fields are left as they
                    // were, not cleared.
                    if (partItArray.Length > 5)
                    {
                        CatalogPaletteControl.iText = partItArray[0].ToString();
                        CatalogPaletteControl.iText2 = partItArray[1].ToString();
                        CatalogPaletteControl.iText3 = partItArray[2].ToString();
                        CatalogPaletteControl.iText4 = partItArray[3].ToString();
                        CatalogPaletteControl.iText5 = partItArray[4].ToString();
                        CatalogPaletteControl.iText6 = partItArray[5].ToString();
                    }
                }
                else
                {
                    // Only an empty or missing IT text resets all six palette texts to empty.
                    CatalogPaletteControl.iText = "";
                    CatalogPaletteControl.iText2 = "";
                    CatalogPaletteControl.iText3 = "";
                    CatalogPaletteControl.iText4 = "";
                    CatalogPaletteControl.iText5 = "";
                    CatalogPaletteControl.iText6 = "";
                }

                ReadXML.blockInfoXML.PartT = xml.SelectSingleNode("Manufacturer/Catalog/Part/T").InnerText;
                ReadXML.blockInfoXML.PartDH = xml.SelectSingleNode("Manufacturer/Catalog/Part/DH").InnerText;
                ReadXML.blockInfoXML.PartCONN = xml.SelectSingleNode("Manufacturer/Catalog/Part/CONN").InnerText;
                ReadXML.blockInfoXML.PartOptionGroups = xml.SelectSingleNode("Manufacturer/Catalog/Part/OptionGroups").InnerText;
                ReadXML.blockInfoXML.PartOptionCount = xml.SelectSingleNode("Manufacturer/Catalog/Part/OptionCount").InnerText;
                ReadXML.blockInfoXML.PartOptioningComplete = xml.SelectSingleNode("Manufacturer/Catalog/Part/OptioningComplete").InnerText;

                // Every joined field is reset before it is rebuilt. If the property is still null,
                // it stays null, but C# string concatenation treats null as empty, so the first
                // append still yields plain text.
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionSwatch))
                {
                    ReadXML.blockInfoXML.OptionSwatch = "";
                }
                // SelectNodes returns every Swatch under every Option, in document order. Only the
                // text of each element's last child node is taken. An empty element has no child
                // and adds nothing, not even a comma.
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Swatch"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionSwatch = ReadXML.blockInfoXML.OptionSwatch + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionOptionGroup))
                {
                    ReadXML.blockInfoXML.OptionOptionGroup = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/OptionGroup"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionOptionGroup = ReadXML.blockInfoXML.OptionOptionGroup + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionSubOption))
                {
                    ReadXML.blockInfoXML.OptionSubOption = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/SubOption"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionSubOption = ReadXML.blockInfoXML.OptionSubOption + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionId))
                {
                    ReadXML.blockInfoXML.OptionId = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Id"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionId = ReadXML.blockInfoXML.OptionId + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionPrompt))
                {
                    ReadXML.blockInfoXML.OptionPrompt = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Prompt"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionPrompt = ReadXML.blockInfoXML.OptionPrompt + node.LastChild.InnerText + ",";


                }

                // optionsMG is cleared together with OptionCode, and only in this branch, i.e.
                // when OptionCode held a value from an earlier read.
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionCode))
                {
                    ReadXML.blockInfoXML.OptionCode = "";
                    CatalogPaletteControl.optionsMG = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Code"))
                {
                    if (node.LastChild != null)
                    {
                        // Codes are prefixed rather than suffixed, e.g. codes "A" and "B" give
                        // "\A\B".
                        ReadXML.blockInfoXML.OptionCode = ReadXML.blockInfoXML.OptionCode + @"\" + node.LastChild.InnerText;

                        // For a text-only Code element, FirstChild is its text node, so Value is
                        // the code itself. Codes written as "??" still go into OptionCode but are
                        // kept out of optionsMG.
                        if (node.FirstChild.Value.ToString() != "??")
                        {
                            CatalogPaletteControl.optionsMG = CatalogPaletteControl.optionsMG + node.LastChild.InnerText + "_";
                            if (CatalogPaletteControl.optionsMG.Length > 0)
                            {
                                CatalogPaletteControl.optionsMG = CatalogPaletteControl.optionsMG.Remove(CatalogPaletteControl.optionsMG.Length - 1);
                            }
                        }
                    }
                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionDescription))
                {
                    ReadXML.blockInfoXML.OptionDescription = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Description"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionDescription = ReadXML.blockInfoXML.OptionDescription + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionPrice))
                {
                    ReadXML.blockInfoXML.OptionPrice = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Price"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionPrice = ReadXML.blockInfoXML.OptionPrice + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionLayer))
                {
                    ReadXML.blockInfoXML.OptionLayer = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Layer"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionLayer = ReadXML.blockInfoXML.OptionLayer + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionMaterial))
                {
                    ReadXML.blockInfoXML.OptionMaterial = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/Material"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionMaterial = ReadXML.blockInfoXML.OptionMaterial + node.LastChild.InnerText + ",";


                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.OptionUserEnteredText))
                {
                    ReadXML.blockInfoXML.OptionUserEnteredText = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/UserEnteredText"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.OptionUserEnteredText = ReadXML.blockInfoXML.OptionUserEnteredText + node.LastChild.InnerText + ",";


                }

                // The whole multigraphic section depends on at least one MultiGraphicInformation
                // element under Part/Option. Without one, the palette symbol arrays are emptied
                // instead.
                if (xml.SelectSingleNode("Manufacturer/Catalog/Part/Option/MultiGraphicInformation") != null)
                {
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationID))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationID = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/ID"))
                    {
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationID = ReadXML.blockInfoXML.MultiGraphicInformationID + node.LastChild.InnerText + ",";


                    }
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationPartNumber))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationPartNumber = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/PartNumber"))
                    {
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationPartNumber = ReadXML.blockInfoXML.MultiGraphicInformationPartNumber + node.LastChild.InnerText + ",";


                    }
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationMGT))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationMGT = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/MGT"))
                    {
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationMGT = ReadXML.blockInfoXML.MultiGraphicInformationMGT + node.LastChild.InnerText + ",";


                    }
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationMGTI))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationMGTI = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/MGTI"))
                    {
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationMGTI = ReadXML.blockInfoXML.MultiGraphicInformationMGTI + node.LastChild.InnerText + ",";


                    }
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationMGTN))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationMGTN = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/MGTN"))
                    {
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationMGTN = ReadXML.blockInfoXML.MultiGraphicInformationMGTN + node.LastChild.InnerText + ",";


                    }
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationMGType))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationMGType = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/MGType"))
                    {
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationMGType = ReadXML.blockInfoXML.MultiGraphicInformationMGType + node.LastChild.InnerText + ",";


                    }
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationMGV))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationMGV = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/MGV"))
                    {
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationMGV = ReadXML.blockInfoXML.MultiGraphicInformationMGV + node.LastChild.InnerText + ",";


                    }
                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D = "";
                    }
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/Drawing2D"))
                    {
                        // '|' is used here, unlike the comma of the other fields, because
                        // Multigraphics2D strips the last '|' and splits on it to get one name per
                        // element.
                        if (node.LastChild != null)
                            ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D + node.LastChild.InnerText + "|";


                    }

                    // Order matters. Multigraphics2D reads the Drawing2D string built just above,
                    // and both helpers read MGType and ManufacturerCode, which are already set by
                    // this point. Multigraphics3D gathers its own Drawing3D names.
                    Multigraphics2D(xml);
                    Multigraphics3D(xml);

                }
                else
                {
                    // Fresh empty arrays rather than null, so palette code can take Length without
                    // a null check. mgBlocksData2D/3D are not touched in this branch.
                    CatalogPaletteControl.mgSymbol2D = new string[0];
                    CatalogPaletteControl.mgSymbol3D = new string[0];
                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.LayerMaterialInformationLayer))
                {
                    ReadXML.blockInfoXML.LayerMaterialInformationLayer = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/LayerMaterialInformation/Layer"))
                {
                    // Unlike the Option fields, no separator is added, so "Wood" and "Glass"
                    // become "WoodGlass".
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.LayerMaterialInformationLayer = ReadXML.blockInfoXML.LayerMaterialInformationLayer + node.LastChild.InnerText;




                }
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.LayerMaterialInformationMaterial))
                {
                    ReadXML.blockInfoXML.LayerMaterialInformationMaterial = "";
                }
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/LayerMaterialInformation/Material"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.LayerMaterialInformationMaterial = ReadXML.blockInfoXML.LayerMaterialInformationMaterial + node.LastChild.InnerText;




                }

                ReadXML.blockInfoXML.TagInformationTag1 = xml.SelectSingleNode("Manufacturer/Catalog/TagInformation/Tag1").InnerText;
                ReadXML.blockInfoXML.TagInformationTag2 = xml.SelectSingleNode("Manufacturer/Catalog/TagInformation/Tag2").InnerText;
                ReadXML.blockInfoXML.TagInformationTag3 = xml.SelectSingleNode("Manufacturer/Catalog/TagInformation/Tag3").InnerText;
                ReadXML.blockInfoXML.TagInformationTag4 = xml.SelectSingleNode("Manufacturer/Catalog/TagInformation/Tag4").InnerText;
                ReadXML.blockInfoXML.TagInformationTag5 = xml.SelectSingleNode("Manufacturer/Catalog/TagInformation/Tag5").InnerText;



            }
            else
            {
                // Only a warning is shown; the method returns without loading anything.
                MessageBox.Show("XML File not found", "Warning");
            }
        }

        /// <summary>
        /// Turns the '|'-joined Drawing2D names and the Drawing2DOffset values into BlockData
        /// entries in CatalogPaletteControl.mgBlocksData2D. Offsets are used four at a time (x, y,
        /// z, angle) per name, in order. Any exception, such as non-numeric offset text, is shown
        /// in a message box, and entries added before it remain in the list.
        /// </summary>
        private static void Multigraphics2D(XmlDocument xml)
        {
            try
            {

                List<string> mgSymbol2DQuery = new List<string>();
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D))
                {
                    // Removes the '|' left after the last name, so "A|B|" splits into exactly
                    // ["A", "B"] with no empty trailing entry.
                    ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D.Remove(ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D.Length - 1, 1);
                    mgSymbol2DQuery = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D.Split('|').ToList();

                    // The palette gets its own array of the same names as the local list used for
                    // placement below.
                    CatalogPaletteControl.mgSymbol2D = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2D.Split('|');


                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset = "";
                    }

                    // Each offset element's text has leading '|' removed. The trimmed text is
                    // written back into the loaded XmlDocument before being joined with a trailing
                    // '|'.
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/Drawing2DOffset"))
                    {
                        if (node.LastChild != null)
                        {
                            node.LastChild.InnerText = node.LastChild.InnerText.TrimStart('|');
                            ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset + node.LastChild.InnerText + "|";


                        }

                    }

                    // Trims outer '|' and then treats '|' and ';' as the same separator, so
                    // "1;2;0;90|3;4;0;0" becomes eight values. Empty offsets give a single empty
                    // entry, which the padding step below replaces with zeros.
                    ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset != null ? ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset.TrimStart('|') : "";
                    ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset != null ? ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset.TrimEnd('|') : "";
                    var innerTextMultiGraphicInformationDrawing2DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset != null ? ReadXML.blockInfoXML.MultiGraphicInformationDrawing2DOffset.Replace("|", ";") : "";
                    string[] array3;
                    array3 = new string[0];
                    List<string> mgSymbol2DOffsetQuery = innerTextMultiGraphicInformationDrawing2DOffset.Split(';').ToList();

                    // For manufacturer code "HON", or when the first comma-separated MGType is
                    // "2", the part's own Drawing2D file is added first at the origin with angle
                    // 0. If the code is not "HON" and no MGType was read, MGType is null and Split
                    // throws, which the catch below reports.
                    if (ReadXML.blockInfoXML.ManufacturerCode == "HON" || ReadXML.blockInfoXML.MultiGraphicInformationMGType.Split(',')[0] == "2")
                    {
                        CatalogPaletteControl.BlockData blockData2d = new CatalogPaletteControl.BlockData();
                        blockData2d.BlockName = ReadXML.blockInfoXML.PartDrawing2D + ".dxf";
                        blockData2d.InsertionPoint = new Point3d(0.0, 0.0, 0.0);
                        blockData2d.Angle = 0.0;
                        CatalogPaletteControl.mgBlocksData2D.Add(blockData2d);
                    }
                    array3 = mgSymbol2DOffsetQuery.ToArray();
                    List<string> list3;
                    int i = 0;
                    // Name j uses offsets i to i+3, with i stepping by 4. For example, names "A|B"
                    // and offsets "1;2;0;90;3;4;0;0" place A at (1,2,0) with angle 90 and B at
                    // (3,4,0) with angle 0.
                    for (var j = 0; j < mgSymbol2DQuery.Count(); j++)
                    {
                        CatalogPaletteControl.BlockData blockData2d = new CatalogPaletteControl.BlockData();
                        blockData2d.BlockName = mgSymbol2DQuery[j] + ".dxf";
                        list3 = new List<string>();
                        // When fewer than four values remain for this name, the offset array is
                        // replaced by i+4 zeros. The earlier real values are dropped too, not just
                        // extended. With 4 offsets and two names, B gets (0,0,0) and angle 0, and
                        // every later name also reads zeros.
                        if ((i + 4) > array3.Length)
                        {
                            var valueToAdd = i + 4;
                            list3 = array3.ToList();
                            list3.Clear();
                            for (int l = 0; l < valueToAdd; l++)
                            {
                                list3.Add("0");
                            }
                        }

                        if (list3.Count > 0)
                        {
                            array3 = list3.ToArray();
                        }

                        blockData2d.InsertionPoint = new Point3d(Convert.ToDouble(array3[i]), Convert.ToDouble(array3[1 + i]), Convert.ToDouble(array3[2 + i]));
                        blockData2d.Angle = Convert.ToDouble(array3[3 + i]);
                        i = i + 4;

                        // Entries are appended to the palette list, which this method never
                        // clears, so repeated reads add to whatever is already there.
                        CatalogPaletteControl.mgBlocksData2D.Add(blockData2d);

                    }
                    Array.Clear(array3, 0, array3.Length);
                }
                else
                {
                    // With no Drawing2D names, the palette symbol array is emptied. Offsets are
                    // not read, and no blocks are added.
                    CatalogPaletteControl.mgSymbol2D = new string[0];
                }


                mgSymbol2DQuery.Clear();
            }
            catch (Exception exe)
            {
                // Any failure in this method is reported to the user instead of propagating, so
                // ReadXMLFile still goes on to call Multigraphics3D.
                MessageBox.Show(exe.Message);
            }

        }



        /// <summary>
        /// 3D counterpart of Multigraphics2D that fills mgBlocksData3D. It also gathers the
        /// Drawing3D names itself, and it sets each block's Default3DHt from the part's
        /// DefaultHeight. Offsets, padding and the optional leading base block follow the same
        /// rules as the 2D path.
        /// </summary>
        private static void Multigraphics3D(XmlDocument xml)
        {

            try
            {

                List<string> mgSymbol3DQuery = new List<string>();
                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D))
                {
                    ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D = "";
                }

                // Drawing3D names are joined with '|' here, the same way ReadXMLFile builds
                // Drawing2D before calling the 2D method.
                foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/Drawing3D"))
                {
                    if (node.LastChild != null)
                        ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D + node.LastChild.InnerText + "|";


                }


                if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D))
                {
                    // Drops the final '|' so the split gives one entry per Drawing3D element with
                    // text.
                    ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D.Remove(ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D.Length - 1, 1);
                    mgSymbol3DQuery = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D.Split('|').ToList();

                    CatalogPaletteControl.mgSymbol3D = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3D.Split('|');



                    if (!string.IsNullOrEmpty(ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset))
                    {
                        ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset = "";
                    }

                    // As in the 2D path, leading '|' on each offset text is trimmed in the loaded
                    // document, and the pieces are joined with '|'.
                    foreach (XmlNode node in xml.SelectNodes("Manufacturer/Catalog/Part/Option/MultiGraphicInformation/Drawing3DOffset"))
                    {
                        if (node.LastChild != null)
                        {
                            node.LastChild.InnerText = node.LastChild.InnerText.TrimStart('|');
                            ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset + node.LastChild.InnerText + "|";


                        }


                    }

                    // Outer '|' are trimmed, and then '|' and ';' both act as value separators for
                    // the four-per-name split.
                    ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset != null ? ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset.TrimStart('|') : "";
                    ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset != null ? ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset.TrimEnd('|') : "";

                    var innerTextMultiGraphicInformationDrawing3DOffset = ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset != null ? ReadXML.blockInfoXML.MultiGraphicInformationDrawing3DOffset.Replace("|", ";") : "";
                    string[] array3;
                    array3 = new string[0];

                    List<string> mgSymbol3DOffsetQuery = innerTextMultiGraphicInformationDrawing3DOffset.Split(';').ToList();

                    // Same condition as the 2D path. The base block uses PartDrawing3D at the
                    // origin with angle 0, and, unlike the looped entries, it gets no Default3DHt
                    // here.
                    if (ReadXML.blockInfoXML.ManufacturerCode == "HON" || ReadXML.blockInfoXML.MultiGraphicInformationMGType.Split(',')[0] == "2")
                    {
                        CatalogPaletteControl.BlockData blockData3d = new CatalogPaletteControl.BlockData();
                        blockData3d.BlockName = ReadXML.blockInfoXML.PartDrawing3D + ".dxf";
                        blockData3d.InsertionPoint = new Point3d(0.0, 0.0, 0.0);
                        blockData3d.Angle = 0.0;
                        CatalogPaletteControl.mgBlocksData3D.Add(blockData3d);
                    }

                    array3 = mgSymbol3DOffsetQuery.ToArray();
                    List<string> list3;
                    int i = 0;
                    for (var j = 0; j < mgSymbol3DQuery.Count(); j++)
                    {

                        CatalogPaletteControl.BlockData blockData3d = new CatalogPaletteControl.BlockData();
                        blockData3d.BlockName = mgSymbol3DQuery[j] + ".dxf";


                        list3 = new List<string>();
                        // Same padding rule as 2D: a short offset list is replaced entirely by i+4
                        // zeros, so this name and all later ones are placed at the origin with
                        // angle 0.
                        if ((i + 4) > array3.Length)
                        {
                            var valueToAdd = i + 4;
                            list3 = array3.ToList();
                            list3.Clear();
                            for (int l = 0; l < valueToAdd; l++)
                            {
                                list3.Add("0");
                            }
                        }

                        if (list3.Count > 0)
                        {
                            array3 = list3.ToArray();
                        }

                        blockData3d.InsertionPoint = new Point3d(Convert.ToDouble(array3[i]), Convert.ToDouble(array3[1 + i]), Convert.ToDouble(array3[2 + i]));
                        blockData3d.Angle = Convert.ToDouble(array3[3 + i]);

                        if (blockInfoXML.PartDefaultHeight != "")
                        {
                            blockData3d.Default3DHt = Convert.ToDouble(blockInfoXML.PartDefaultHeight);
                        }
                        else
                        {
                            blockData3d.Default3DHt = 0.00;
                        }


                        // Advances to the next group of four offsets only after the current
                        // block's values are read.
                        i = i + 4;
                        CatalogPaletteControl.mgBlocksData3D.Add(blockData3d);
                    }
                    Array.Clear(array3, 0, array3.Length);
                }
                else
                {
                    // With no Drawing3D names, the palette's 3D symbol array is emptied and no 3D
                    // blocks are added.
                    CatalogPaletteControl.mgSymbol3D = new string[0];
                }
                mgSymbol3DQuery.Clear();
            }
            catch (Exception exe)
            {
                // Failures are shown in a message box and not rethrown, so ReadXMLFile continues
                // with layer, material and tag reading.
                MessageBox.Show(exe.Message);
            }
        }


    }
}
