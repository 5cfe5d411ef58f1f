/*
 * Reads and rewrites the catalog list XML kept at a fixed path under the application base
 * directory. CatalogData holds one Catalog element's fields as strings. GetCatalogList parses
 * every Catalog element, drops restricted ones unless asked, then keeps only AMER catalogs of type
 * OCD and, unless asked, drops Future ones. GetActiveCatalogList and GetCatalogByVersion build on
 * that result and differ in what they return when nothing is found. GenerateCatalogListXml
 * replaces the existing file with a filtered copy of a supplied list, using the element names the
 * reader expects.
 */
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml;

namespace Fenvalor
{
    /// <summary>
    /// Catalog details 
    /// </summary>
    public class CatalogData
    {
        public string FenvalorRegion { get; set; }
        public string DistributionRegion { get; set; }
        public string Name { get; set; }
        public string Description { get; set; }
        public string Type { get; set; }
        public string Version { get; set; }
        public string Code { get; set; }
        public string VendorCode { get; set; }
        public string VendorName { get; set; }
        public string PublishDate { get; set; }
        public string UpdateDate { get; set; }
        public string Status { get; set; }
        public string OrderType { get; set; }
        public string Restricted { get; set; }
        /// <summary>
        /// Every field starts as "", so a field whose element is missing from the XML reads as
        /// empty rather than null, and the region, type and status filters always compare against a
        /// string.
        /// </summary>
        public CatalogData()
        {
            FenvalorRegion = "";
            DistributionRegion = "";
            Name = "";
            Description = "";
            Type = "";
            Code = "";
            Version = "";
            VendorCode = "";
            VendorName = "";
            PublishDate = "";
            UpdateDate = "";
            Status = "";
            OrderType = "";
            Restricted = "";
        }
    }
    /// <summary>
    /// Catalog List
    /// </summary>
    public class CatalogList
    {
        /// <summary>
        /// Every method in this class reads or writes this one file.
        /// </summary>
        private static string CatalogListFileName = System.AppDomain.CurrentDomain.BaseDirectory + "CatalogActiveList.xml";

        /// <summary>
        /// Get Catalog List from the XML catalog
        /// </summary>
        /// <param name="showRestrictedCatalog"></param>
        /// <param name="showFutureCatalog"></param>
        /// <returns></returns>
        public static List<CatalogData> GetCatalogList(bool showRestrictedCatalog = false, bool showFutureCatalog = false)
        {
            // Returns null when the file is missing but an empty list when the file has no Catalog
            // elements, so callers must handle both.
            List<CatalogData> catalogDataList = new List<CatalogData>();
            if (File.Exists(CatalogListFileName))
            {
                XmlDocument doc = new XmlDocument();
                doc.Load(CatalogListFileName);
                // Get the list of catalog from the XML tag
                XmlNodeList catNodes = doc.GetElementsByTagName("Catalog");
                // Get the values from the XML Catalog list
                if (catNodes.Count > 0)
                {
                    // GetElementsByTagName finds Catalog elements at any depth, in document order.
                    foreach (XmlElement catalogNode in catNodes)
                    {
                        // Values input in to the data model
                        CatalogData catlg = new CatalogData();
                        if (catalogNode.HasAttribute("Restricted"))
                        {
                            catlg.Restricted = catalogNode.Attributes["Restricted"].Value;
                        }
                        // Only the exact value "true" hides a catalog; "True" or "1" are kept. A
                        // restricted catalog is skipped before its children are read.
                        if(!showRestrictedCatalog)
                            if(catlg.Restricted == "true")
                            {
                                continue;
                            }
                        foreach (XmlNode pNode in catalogNode.ChildNodes)
                        {
                            switch (pNode.Name)
                            {
                                case "FenvalorRegion":
                                    catlg.FenvalorRegion = pNode.InnerText;
                                    break;
                                case "DistributionRegion":
                                    catlg.DistributionRegion = pNode.InnerText;
                                    break;
                                case "Name":
                                    catlg.Name = pNode.InnerText;
                                    break;
                                case "Description":
                                    catlg.Description = pNode.InnerText;
                                    break;
                                case "Type":
                                    catlg.Type = pNode.InnerText;
                                    break;
                                case "Version":
                                    catlg.Version = pNode.InnerText;
                                    break;
                                case "Code":
                                    catlg.Code = pNode.InnerText;
                                    break;
                                case "VendorCode":
                                    catlg.VendorCode = pNode.InnerText;
                                    break;
                                case "VendorName":
                                    catlg.VendorName = pNode.InnerText;
                                    break;
                                case "PublishDate":
                                    catlg.PublishDate = pNode.InnerText;
                                    break;
                                // The XML element is LastUpdateDate while the field is UpdateDate;
                                // GenerateCatalogListXml writes it back under the same element
                                // name.
                                case "LastUpdateDate":
                                    catlg.UpdateDate = pNode.InnerText;
                                    break;
                                case "Status":
                                    catlg.Status = pNode.InnerText;
                                    break;
                                case "OrderType":
                                    catlg.OrderType = pNode.InnerText;
                                    break;
                            }

                        }
                        catalogDataList.Add(catlg);
                    }
                    // Region and type are filtered whatever the flags say. With default flags,
                    // catalogs AMER/OCD/Current, EMEA/OCD/Current and AMER/OCD/Future reduce to
                    // the first one only.
                    catalogDataList = catalogDataList.Where(cat => cat.FenvalorRegion == "AMER" && cat.Type == "OCD").ToList();
                    // showFutureCatalog controls whether catalogs with Status
                    // "Future" are kept.
                    if(!showFutureCatalog)
                        catalogDataList = catalogDataList.Where(cat => cat.Status != "Future").ToList();
                }
                return catalogDataList;
            }
            return null;
        }
        /// <summary>
        /// Generate xml content for catalog data
        /// </summary>
        /// <param name="catalogDataList"></param>
        /// <returns></returns>
        public static List<CatalogData> GenerateCatalogListXml(List<CatalogData> catalogDataList)
        {
            // Stays empty, and the file is left untouched, when the file does not exist or the
            // input list is null or empty.
            List<CatalogData> filteredCatalogList = new List<CatalogData>();
            try
            {
                // The list file must already exist; this method only replaces it and never creates
                // it from nothing.
                if (File.Exists(CatalogListFileName))
                {
                    if (catalogDataList != null && catalogDataList.Count > 0)
                    {
                        File.Delete(CatalogListFileName);

                        // Create an instance of XmlWriterSettings
                        XmlWriterSettings settings = new XmlWriterSettings
                        {
                            Indent = true // Set to true for indented XML
                        };

                        // Create an XmlWriter using the file path and settings
                        XmlWriter writer = XmlWriter.Create(CatalogListFileName, settings);

                        writer.WriteStartDocument();
                        writer.WriteStartElement("CatalogList");
                        // Uses the same AMER, OCD and non-Future rule as GetCatalogList but does
                        // not look at Restricted. If nothing passes, the whole input list is
                        // written unfiltered, so the rewritten file is never empty of catalogs.
                        filteredCatalogList = catalogDataList.Where(cat => cat.FenvalorRegion == "AMER" && cat.Type == "OCD" && cat.Status != "Future").ToList();

                        if (!(filteredCatalogList.Count > 0))
                            filteredCatalogList = catalogDataList;
                        for (int i = 0; i < filteredCatalogList.Count; i++)
                        {
                            // Each Catalog gets the thirteen child elements that GetCatalogList
                            // reads. Restricted is not written, so catalogs read back from this
                            // file are not hidden as restricted.
                            writer.WriteStartElement("Catalog");
                            writer.WriteStartElement("FenvalorRegion");
                            writer.WriteString(filteredCatalogList[i].FenvalorRegion);
                            writer.WriteEndElement();
                            writer.WriteStartElement("DistributionRegion");
                            writer.WriteString(filteredCatalogList[i].DistributionRegion);
                            writer.WriteEndElement();
                            writer.WriteStartElement("Name");
                            writer.WriteString(filteredCatalogList[i].Name);
                            writer.WriteEndElement();
                            writer.WriteStartElement("Description");
                            writer.WriteString(filteredCatalogList[i].Description);
                            writer.WriteEndElement();
                            writer.WriteStartElement("Type");
                            writer.WriteString(filteredCatalogList[i].Type);
                            writer.WriteEndElement();
                            writer.WriteStartElement("Version");
                            writer.WriteString(filteredCatalogList[i].Version);
                            writer.WriteEndElement();
                            writer.WriteStartElement("Code");
                            writer.WriteString(filteredCatalogList[i].Code);
                            writer.WriteEndElement();
                            writer.WriteStartElement("VendorCode");
                            writer.WriteString(filteredCatalogList[i].VendorCode);
                            writer.WriteEndElement();
                            writer.WriteStartElement("VendorName");
                            writer.WriteString(filteredCatalogList[i].VendorName);
                            writer.WriteEndElement();
                            writer.WriteStartElement("PublishDate");
                            writer.WriteString(filteredCatalogList[i].PublishDate);
                            writer.WriteEndElement();
                            writer.WriteStartElement("LastUpdateDate");
                            writer.WriteString(filteredCatalogList[i].UpdateDate);
                            writer.WriteEndElement();
                            writer.WriteStartElement("Status");
                            writer.WriteString(filteredCatalogList[i].Status);
                            writer.WriteEndElement();
                            writer.WriteStartElement("OrderType");
                            writer.WriteString(filteredCatalogList[i].OrderType);
                            writer.WriteEndElement();
                            writer.WriteEndElement();
                        }
                        writer.WriteEndElement();
                        writer.WriteEndDocument();
                        // Close the XmlWriter
                        writer.Close();
                    }
                }
            }
            catch (Exception)
            {
                
                throw;
            }
            // Returns exactly what was written: the filtered list, or the full input when the
            // filter left nothing.
            return filteredCatalogList;
        }
        public static List<CatalogData> GetActiveCatalogList(bool showRestrictedCatalog = false, bool showFutureCatalog = false)
        {
            List<CatalogData> filteredCatalogData = GetCatalogList(showRestrictedCatalog, showFutureCatalog);
            // A missing file and an empty filtered result both come back as null, unlike
            // GetCatalogList, which returns an empty list for a file without catalogs.
            if (filteredCatalogData != null && filteredCatalogData.Count > 0)
            {
                // Only read: the list file keeps the restricted, Future and other-region entries
                // that the flags filter out here.
                return filteredCatalogData;
            }
            return null;
        }
        public static List<CatalogData> GetCatalogByVersion(string catVersion)
        {
            List<CatalogData> filteredCatalogData = new List<CatalogData>();
            if (File.Exists(CatalogListFileName))
            {
                // Called with the default flags, so restricted and Future catalogs never match a
                // version here.
                List<CatalogData> catalogList = GetCatalogList();
                if (catalogList != null && catalogList.Count > 0)
                {
                    // Matching is exact string equality, so "12" does not match "12.0"; a null or
                    // empty version returns every catalog that passed the filters.
                    if (catVersion != null && catVersion != "")
                        filteredCatalogData = catalogList.Where(cat => cat.Version == catVersion).ToList();
                    else
                        filteredCatalogData = catalogList;
                }
            }
            // Unlike GetActiveCatalogList, this returns an empty list, not null, when the file is
            // missing or nothing matches.
            return filteredCatalogData;
        }

    }
}
