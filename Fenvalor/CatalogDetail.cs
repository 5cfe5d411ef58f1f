/*
 * Reads a catalog's header fields and the price list file, then writes the header ASC file.
 * GetCatalogDetail fills one CatalogDetail from the Catalog elements of the given XML.
 * GetPriceList reads PriceList.xml beside the application and keeps Current and Past lists with
 * six known codes, ordered so that they map to zones P1 to P6. SaveSCS0File combines both into MC,
 * MN, CR, TY and XX lines followed by ZD and CU lines per zone, substituting a single fixed price
 * list for one catalog. PriceList.mapPriceZone is the code-to-zone table that CatalogContents also
 * uses.
 */
using System.Xml;

namespace Fenvalor
{
    /// <summary>
    /// Contents in Catalog Detail XML file
    /// </summary>
    public class CatalogDetail
    {
        public string CatalogCode { get; set; }
        public string CatalogVersion { get; set; }
        public string CatalogType { get; set; }
        public string CatalogName { get; set; }
        /// <summary>
        /// Empty defaults mean that a missing file or element leaves "" in the matching header line
        /// rather than null.
        /// </summary>
        public CatalogDetail()
        {
            CatalogCode = "";
            CatalogVersion = "";
            CatalogType = "";
            CatalogName = "";
        }
        /// <summary>
        /// Returns the Detail of Catalog contents
        /// </summary>
        /// <param name="xmlFileName"></param>
        /// <returns></returns>
        public static CatalogDetail GetCatalogDetail(string xmlFileName)
        {
            // Loading the xml file and retrieve the catalog
            CatalogDetail catalogDetail = new CatalogDetail();
            // When the file is missing, the returned CatalogDetail has every field "".
            if (File.Exists(xmlFileName))
            {
                XmlDocument doc = new XmlDocument();
                doc.Load(xmlFileName);
                // Get the Catalog node
                XmlNodeList catNode = doc.GetElementsByTagName("Catalog");
                if (catNode.Count > 0)
                {

                    // Every Catalog element at any depth is read into the same object, so with
                    // several of them each field keeps the value from the last one that has it.
                    foreach (XmlElement catlst in catNode) //Loop through Catalog-Catalog List (XML)
                    {
                        foreach (XmlNode cNode in catlst.ChildNodes) //Loop through the childs of the Catalog node (XML)
                        {
                            // Check for specific nodes and store the value

                            switch (cNode.Name) //Write into the catalog model
                            {
                                case "Code":
                                    catalogDetail.CatalogCode = cNode.InnerText;
                                    break;
                                case "Version":
                                    catalogDetail.CatalogVersion = cNode.InnerText;
                                    break;
                                case "Type":
                                    catalogDetail.CatalogType = cNode.InnerText;
                                    break;
                                case "Name":
                                    // Takes the text of the first child node, so Name must have at
                                    // least one child; when Name wraps several elements, the first
                                    // one supplies the name.
                                    catalogDetail.CatalogName = cNode.FirstChild.InnerText;
                                    break;
                            }
                        }
                    }
                }
            }
            return catalogDetail;
        }
        /// <summary>
        /// Get the Product Detail from the Catalog Contents
        /// </summary>
        /// <returns></returns>
        public static List<Product> GetProductDetail()
        {
            // The path is fixed under the application base directory; this method takes no file
            // argument.
            string xmlFileName = System.AppDomain.CurrentDomain.BaseDirectory + "\\CatalogContents.xml";

            // Loading the xml file and retrieve the Product list 
            List<Product> productList = new List<Product>();
            if (File.Exists(xmlFileName))
            {
                XmlDocument doc = new XmlDocument();
                doc.Load(xmlFileName);
                // Get the product list nodes 
                XmlNodeList prodNodes = doc.GetElementsByTagName("Product");
                if (prodNodes.Count > 0)
                {
                    foreach (XmlElement prod in prodNodes)
                    {
                        // Create model class for each nodes in the list
                        Product prod1 = new Product();
                        foreach (XmlNode pNode in prod.ChildNodes)
                        {
                            switch (pNode.Name)
                            {
                                case "Name":
                                    prod1.Name = pNode.InnerText;
                                    break;
                                case "Description":
                                    prod1.Description = pNode.InnerText;
                                    break;
                                case "Code":
                                    prod1.Code = pNode.InnerText;
                                    break;
                                case "Configuration":
                                    prod1.Configuration = pNode.InnerText;
                                    break;
                                // Only direct children named PriceInfo or Feature are collected,
                                // each as its full InnerText, which joins the text of all its
                                // descendants; PriceInfo elements wrapped in another child element
                                // are not collected.
                                case "PriceInfo":
                                    prod1.PriceInfoList.Add(pNode.InnerText);
                                    break;
                                case "Feature":
                                    prod1.FeatureList.Add(pNode.InnerText);
                                    break;
                            }

                        }
                        productList.Add(prod1);
                    }
                }
            }
            return productList;
        }
        /// <summary>
        /// Get a list of Price list from PriceList.xml
        /// </summary>
        /// <returns></returns>
        public static List<PriceList> GetPriceList()
        {
            string xmlFileName = System.AppDomain.CurrentDomain.BaseDirectory + "\\PriceList.xml";

            List<PriceList> priceList = new List<PriceList>();
            if (File.Exists(xmlFileName))
            {
                using (XmlReader reader = XmlReader.Create(xmlFileName))
                {
                    XmlDocument doc = new XmlDocument();
                    doc.Load(reader);
                    XmlNodeList priceListNode = doc.GetElementsByTagName("PriceList");
                    if (priceListNode.Count > 0)
                    {
                        foreach (XmlElement prclst in priceListNode)
                        {
                            // GetAttribute returns "" when Status is absent, so lists without a
                            // status are skipped along with any status other than Current or Past.
                            string status = prclst.GetAttribute("Status");
                            if (status != "Current" && status != "Past")
                                continue;
                            // Create model class for each nodes in the list
                            PriceList prc1 = new PriceList();
                            prc1.Status = status;
                            foreach (XmlNode pNode in prclst.ChildNodes)
                            {
                                switch (pNode.Name)
                                {
                                    case "Region":
                                        prc1.Region = pNode.InnerText;
                                        break;
                                    case "PriceListCode":
                                        prc1.PriceListCode = pNode.InnerText;
                                        // SpecPriceZone is derived from the code as soon as the
                                        // code is read; an unknown code gives "".
                                        prc1.SpecPriceZone = PriceList.mapPriceZone(prc1.PriceListCode);
                                        break;
                                    case "SAPPriceList":
                                        prc1.SAPPriceList = pNode.InnerText;
                                        break;
                                    case "SAPPriceGroup":
                                        prc1.SAPPriceGroup = pNode.InnerText;
                                        break;
                                    case "Currency":
                                        prc1.Currency = pNode.InnerText;
                                        break;
                                    case "BeginDate":
                                        prc1.BeginDate = pNode.InnerText;
                                        break;
                                    case "EndDate":
                                        prc1.EndDate = pNode.InnerText;
                                        break;
                                }
                            }
                            priceList.Add(prc1);
                        }
                        // Only the six codes that mapPriceZone knows remain, sorted descending as
                        // strings. Since all six have three digits this is numeric order, 204,
                        // 202, 200, 158, 157, 156, which is P1 to P6. A code present in both a
                        // Current and a Past list appears twice.
                        if(priceList.Count > 0)
                            priceList = priceList.Where(x => x.PriceListCode == "204" || x.PriceListCode == "202" 
                                                    || x.PriceListCode == "200" || x.PriceListCode == "158" ||x.PriceListCode == "157" || x.PriceListCode == "156")
                                .OrderByDescending(x => x.PriceListCode).ToList();
                    }
                }
            }
            return priceList;
        }
        /// <summary>
        /// Generates ASC0 file
        /// </summary>
        /// <param name="xmlFilePath"></param>
        /// <param name="ascFilePath"></param>
        public static void SaveSCS0File(string xmlFilePath, string ascFilePath)
        {
            // The header comes from the given file, but the price lists always come from
            // PriceList.xml beside the application.
            CatalogDetail catlgDet = GetCatalogDetail(xmlFilePath);
            List<PriceList> prList = GetPriceList();
            PriceList pr = new PriceList();
            string folderPath = Path.GetDirectoryName(ascFilePath);
            if (!Directory.Exists(folderPath))
            {
                Directory.CreateDirectory(folderPath);
            }
            using (StreamWriter writer = new StreamWriter(ascFilePath))
            {
                    // These header lines are written even when the catalog detail fields are
                    // empty.
                    writer.WriteLine("MC="+ catlgDet.CatalogCode);
                    writer.WriteLine("MN=VERSION " + catlgDet.CatalogVersion + " - " + catlgDet.CatalogName);
                    writer.WriteLine("CR=" + catlgDet.CatalogVersion);
                    writer.WriteLine("TY=1");
                    writer.WriteLine("XX=The above value is related to Fenvalor and indicates an OCD catalog which is Web based.");
                    List<string> priceList = new List<string>();
                    List<string> moneyZoneList = new List<string>();
                    List<string> currCodeList = new List<string>();
                // For this catalog code and name, the price lists read from the file are discarded
                // and replaced by one fixed SMS007 list, which mapPriceZone maps to P1.
                if (catlgDet.CatalogCode == "SM1" && catlgDet.CatalogName.Contains("Smith System"))
                {

                    prList.Clear();
                    PriceList priceList1 = new PriceList();
                    priceList1.Region = "AMER";
                    priceList1.PriceListCode = "SMS007";
                    priceList1.SAPPriceList = "SMS007";
                    priceList1.SAPPriceGroup = "SMS007";
                    priceList1.Currency = "USD";
                    priceList1.BeginDate = "2025-06-18";
                    priceList1.EndDate = "2025-06-18";
                    priceList1.Status = "Current";
                    prList.Add(priceList1);
                }
                for (int i = 0; i < prList.Count; i++)
                {
                    pr = prList[i];
                    // Every code reaching here maps to a zone, because GetPriceList keeps only
                    // mapped codes and the fixed list uses SMS007; an unmapped code would give ""
                    // and make Substring(1) throw.
                    string priceZone = PriceList.mapPriceZone(pr.PriceListCode);
                    // Turns the price zone into a money zone number, e.g. P3 becomes Z3, so zoneNumber
                    // is "3" and the lines are ZD3 and CU3.
                    priceZone = priceZone.Replace("P", "Z");
                    string zoneNumber = priceZone.Substring(1);
                    priceList.Add(priceZone + "=" + pr.PriceListCode);
                    // Each ZD line holds the code, currency and begin date, for example "ZD3=200
                    // USD EFFECTIVE " followed by the BeginDate text as stored in the XML.
                    moneyZoneList.Add("ZD" + zoneNumber + "=" + pr.PriceListCode + " " + pr.Currency + " EFFECTIVE " + pr.BeginDate);
                    currCodeList.Add("CU" + zoneNumber + "=" + pr.Currency);
                }
                // Lines sharing a prefix and a single zone digit from 1 to 6 sort by zone number;
                // all ZD lines are written before all CU lines.
                priceList.Sort();
                moneyZoneList.Sort();
                currCodeList.Sort();
                for (int i = 0; i < moneyZoneList.Count; i++)
                    writer.WriteLine(moneyZoneList[i]);
                for (int i = 0; i < currCodeList.Count; i++)
                    writer.WriteLine(currCodeList[i]);
            }
        }

    }
    /// <summary>
    /// Product details
    /// </summary>
    public class Product
    {
        public string Name { get; set; }
        public string Description { get; set; }
        public string Code { get; set; }
        public string Configuration { get; set; }
        public List<string> PriceInfoList { get; set; }
        public List<string> FeatureList { get; set; }
        /// <summary>
        /// The lists start empty so that GetProductDetail can append to them directly.
        /// </summary>
        public Product()
        {
            Name = "";
            Description = "";
            Code = "";
            Configuration = "";
            PriceInfoList = new List<string>();
            FeatureList = new List<string>();
        }
    }
    /// <summary>
    /// PriceList details
    /// </summary>
    public class PriceList
    {
        public string Region { get; set; }
        public string PriceListCode { get; set; }
        public string SAPPriceList { get; set; }
        public string SAPPriceGroup { get; set; }
        public string Currency { get; set; }
        public string BeginDate { get; set; }
        public string EndDate { get; set; }
        public string SpecPriceZone { get; set; }
        public string Status { get; set; }
        /// <summary>
        /// Empty defaults keep every field non-null, because GetPriceList only sets fields whose
        /// elements are present.
        /// </summary>
        public PriceList()
        {
            Region = "";
            PriceListCode = "";
            SAPPriceList = "";
            SAPPriceGroup = "";
            Currency = "";
            BeginDate = "";
            EndDate = "";
            SpecPriceZone = "";
            Status = "";
        }


        /// <summary>
        /// Mapping PriceList code to PriceZone code 
        /// </summary>
        /// <param name="PriceListCode"></param>
        /// <returns></returns>
        public static string mapPriceZone(string PriceListCode)
        {
            // "200" gives "P3", and "204" and "SMS007" both give "P1"; any other code, including
            // null, gives "", which callers treat as no zone.
            switch (PriceListCode)
            {
                case "204":
                case "SMS007":
                    return "P1";
                case "202":
                    return "P2";
                case "200":
                    return "P3";
                case "158":
                    return "P4";
                case "157":
                    return "P5";
                case "156":
                    return "P6";
                default:
                    return "";
            }
        }
    }
}
