/*
 * Turns a catalog contents XML into two line-based ASC files. SaveSCS1File loads the XML into a
 * WinForms TreeView that mirrors its elements, leaving out ProductList and NoteList subtrees, then
 * walks that tree depth-first and writes a CR line for the version, an indented SL line per
 * Section and a PN line per ProductCode. SaveSCS2File instead reads the first ProductList into
 * ProductList objects and writes PN, PD and price lines, using PriceList.mapPriceZone to name each
 * zone. Both save methods create a missing target folder and overwrite the target file.
 */
using System.Xml;

namespace Fenvalor
{
    public class CatalogContents
    {
        private string xmlFilePath = System.AppDomain.CurrentDomain.BaseDirectory + "CatalogContents.xml";
        /// <summary>
        /// Space count of the most recent SL line; being static, it is shared by every call to
        /// WriteToSCS1File.
        /// </summary>
        private static int indent = 0;
        private static string CSC1Filepath = System.AppDomain.CurrentDomain.BaseDirectory + "CSC1.ASC";
        /// <summary>
        /// Load XML file
        /// </summary>
        /// <param name="xmlFilePath"></param>
        /// <returns></returns>
        public static System.Windows.Forms.TreeView LoadSectionLists(string xmlFilePath)
        {
            System.Windows.Forms.TreeView treeView = new System.Windows.Forms.TreeView(); //Define Tree view
            XmlDocument doc = new XmlDocument(); // Define XML Document
            doc.Load(xmlFilePath);
            // The root tree node stands for the document element at level 0, so each XML node's
            // tree level equals its depth below that element, which the Section indent in
            // WriteToSCS1File depends on.
            System.Windows.Forms.TreeNode rootNode = new System.Windows.Forms.TreeNode(doc.DocumentElement.Name);
            treeView.Nodes.Add(rootNode);
            AddSectionListNode(doc.DocumentElement, rootNode);
            return treeView;

        }
        /// <summary>
        /// Add nodes to the tree view
        /// </summary>
        /// <param name="xmlNode"></param>
        /// <param name="treeNode"></param>
        public static void AddSectionListNode(XmlNode xmlNode, System.Windows.Forms.TreeNode treeNode)
        {
            foreach (XmlNode childNode in xmlNode.ChildNodes)
            {
                System.Windows.Forms.TreeNode newNode = new System.Windows.Forms.TreeNode(childNode.Name);
                // ProductList and NoteList nodes are still built and recursed into below, but they
                // are never attached, so their whole subtrees are left out of the tree and out of
                // the SCS1 output.
                if (childNode.Name != "ProductList" && childNode.Name != "NoteList")
                {
                    treeNode.Nodes.Add(newNode);
                }
                if (childNode.HasChildNodes)
                {
                    AddSectionListNode(childNode, newNode);
                }
                else
                {
                    // A node with no children is a text node or an empty element, and its title
                    // becomes its text: <Version>7</Version> yields a "Version" node with one
                    // child titled "7", and an empty element yields a node titled "".
                    newNode.Text = childNode.InnerText;
                }
            }
        }
        /// <summary>
        /// Saves Tree View into ASC file
        /// </summary>
        /// <param name="xmlFilePath"></param>
        /// <param name="ascFilePath"></param>
        public static void SaveSCS1File(string xmlFilePath, string ascFilePath)
        {
            // The folder is created first because StreamWriter does not create missing
            // directories.
            string folderPath = Path.GetDirectoryName(ascFilePath);
            if (!Directory.Exists(folderPath))
            {
                Directory.CreateDirectory(folderPath);
            }
            System.Windows.Forms.TreeView treeView = LoadSectionLists(xmlFilePath);
            var root = treeView.Nodes[0];
            using (StreamWriter writer = new StreamWriter(ascFilePath))
            {
                WriteToSCS1File(writer, root);
            }
        }
        /// <summary>
        /// Write XML file to file </summary>
        /// <param name="writer"></param>
        /// <param name="treeNode"></param>
        private static void WriteToSCS1File(StreamWriter writer, System.Windows.Forms.TreeNode treeNode)
        {
            string str = "";
            // Each node is matched against three titles before its children are visited, so lines
            // come out in document order: a Section's SL line precedes the lines of everything
            // nested inside it.
            if (treeNode.Text == "Version")
            {
                // FirstNode is the text child holding the version, so <Version>7</Version> writes
                // "CR=7".
                str = treeNode.FirstNode.Text;
                writer.WriteLine("CR=" + str);
            }
            if (treeNode.Text == "Section")
            {
                // Indent grows by three spaces for every two tree levels beyond level 2: level 2
                // or 3 gives 0 spaces, level 4 gives 3 and level 6 gives 6. A Section at level 0
                // or 1 would give a negative count, which new string rejects.
                indent = ((treeNode.Level / 2) - 1) * 3;
                string spaces = new string(' ', indent);
                // FirstNode.FirstNode is the text of the Section's first child element; at level 4
                // with a first child <Name>Desks</Name> this writes "SL=   Desks".
                string str1 = "SL=" + spaces + treeNode.FirstNode.FirstNode.Text;
                writer.WriteLine(str1);
            }
            if (treeNode.Text == "ProductCode")
            {
                indent = 0;
                // ProductCode elements inside a ProductList are not in the tree, so PN lines here
                // come only from ProductCode elements outside ProductList and NoteList.
                string str1 = "PN=" + treeNode.FirstNode.Text;
                writer.WriteLine(str1);
            }
            foreach (System.Windows.Forms.TreeNode childNode in treeNode.Nodes)
            {
                WriteToSCS1File(writer, childNode);
            }
        }

        /// <summary>
        /// Product List Details from Catalog Contents XML
        /// </summary>
        public class ProductList
        {
            public string ProductCode { get; set; }
            public string Description { get; set; }
            public string SpecPricezone { get; set; }
            public List<string> price { get; set; }
            public List<string> PriceListCode { get; set; }
            public string productName { get; set; }
            public ProductList()
            {
                ProductCode = "";
                Description = "";
                productName = "";
                PriceListCode = new List<string>();
                SpecPricezone = "";
                price = new List<string>();
            }
        }
        /// <summary>
        /// Returns an empty list when the file is missing or has no ProductList element; only the
        /// first ProductList in document order is read.
        /// </summary>
        public static List<ProductList> GetProductList(string xmlFile)
        {
            // Loading the xml file and retrieve the Product list 
            List<ProductList> productList = new List<ProductList>();
            if (File.Exists(xmlFile))
            {
                using (XmlReader reader = XmlReader.Create(xmlFile))
                {
                    XmlDocument doc = new XmlDocument();
                    doc.Load(reader);
                    // Get the product list nodes
                    XmlNodeList prodNodes = doc.GetElementsByTagName("ProductList");
                    if (prodNodes.Count > 0)
                    {
                        XmlNodeList prodchldNodes = prodNodes[0].ChildNodes; // Get the child Nodes
                        // Each child of the ProductList is cast to XmlElement, so all of them must
                        // be elements; each one becomes one ProductList object.
                        foreach (XmlElement prod in prodchldNodes)
                        {
                            ProductList prod1 = new ProductList();
                            foreach (XmlNode pNode in prod.ChildNodes)
                            {
                                switch (pNode.Name)
                                {
                                    case "Code":
                                        prod1.ProductCode = pNode.InnerText;
                                        break;
                                    case "Name":
                                        prod1.productName = pNode.InnerText;
                                        break;
                                    case "Description":
                                        // Only the Description's first child is read; any later
                                        // child elements are ignored.
                                        if(pNode.HasChildNodes)
                                            if (pNode.FirstChild.InnerText != null)  
                                                prod1.Description = pNode.FirstChild.InnerText;

                                        break;
                                    case "PriceInfoList":
                                        XmlNodeList priceinfNodes = pNode.ChildNodes;
                                        if (priceinfNodes.Count > 0)
                                        {
                                            // Every child of PriceInfoList adds one entry to both
                                            // lists, with "" values when the child is not a
                                            // PriceInfo, so PriceListCode and price stay the same
                                            // length and index i in one matches index i in the
                                            // other; SaveSCS2File relies on this.
                                            foreach(XmlNode priceNode in priceinfNodes)
                                            {
                                                string priceListCode = "";
                                                string price = "";
                                                if (priceNode.Name == "PriceInfo")
                                                {
                                                    // A PriceInfo element must carry a PriceList
                                                    // attribute; its value is the code that mapPriceZone
                                                    // later turns into a zone.
                                                    priceListCode = priceNode.Attributes["PriceList"].Value;
                                                    XmlNodeList prclstNodes = priceNode.ChildNodes;
                                                    if(prclstNodes.Count > 0)
                                                    {
                                                        foreach(XmlNode prNode in prclstNodes)
                                                        {
                                                            switch (prNode.Name)
                                                            {
                                                                case "Price":
                                                                    // With several Price elements the last one wins;
                                                                    // with none, price stays "".
                                                                    price = prNode.InnerText;
                                                                    break;
                                                            }
                                                        }
                                                    }
                                                }
                                                prod1.PriceListCode.Add(priceListCode);
                                                prod1.price.Add(price);
                                            }
                                        }
                                        break;
                                }
                            }
                            // A product without description text falls back to its name for the PD
                            // line.
                            if (prod1.Description == "")
                            {
                                prod1.Description = prod1.productName;
                            }
                            productList.Add(prod1);
                        }
                    }
                }
            }
            return productList;
        }
        /// <summary>
        /// Write Producct List details into ASC2 File
        /// </summary>
        /// <param name="xmlFilePath"></param>
        /// <param name="ascFilePath"></param>
        public static void SaveSCS2File(string xmlFilePath, string ascFilePath)
        {
            // When the XML is missing or holds no products, nothing is written and no folder or
            // file is created.
            List<ProductList> products = GetProductList(xmlFilePath);
            if (products.Count > 0)
            {
                string folderPath = Path.GetDirectoryName(ascFilePath);
                if (!Directory.Exists(folderPath))
                {
                    Directory.CreateDirectory(folderPath);
                }
                using (StreamWriter writer = new StreamWriter(ascFilePath))
                {
                    foreach (var product in products)
                    {
                        writer.WriteLine("PN=" + product.ProductCode);
                        writer.WriteLine("PD=" + product.Description);
                        for (int i = 0; i < product.PriceListCode.Count; i++)
                        {
                            // Codes that mapPriceZone does not know give "" and are skipped; code
                            // "202" with price "150.00" writes "P2=150.00". SpecPricezone is
                            // overwritten on each pass and ends holding the last code's zone.
                            product.SpecPricezone = PriceList.mapPriceZone(product.PriceListCode[i]).ToString();
                            if (product.SpecPricezone != "")
                                writer.WriteLine(product.SpecPricezone + "=" + product.price[i]);
                        }
                    }
                }
            }
        }
    }
  
}
