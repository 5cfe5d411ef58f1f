/*
 * Reads the manufacturers' catalog XML files, lists their parts in a searchable list, and answers
 * part requests by filling a ManufactureInformation from the catalog elements.
 * GetServerInformation loads every Part element into the shared parts list, and FillList shows the
 * parts that match the search box. A request goes through Find, which loads the catalogs on first
 * use and picks the part, then Fill, which copies the catalog values into the request and prices
 * it. Answer then writes the export file through WriteExport before it raises
 * MfcInformationDataChanged. Picking a part in the list only refreshes CurrentPart, while a double
 * click or a search runs the whole Find, Fill and Answer path.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;

namespace EnterpriseManagerControl.v8
{
    /// <summary>
    /// The catalog browser of the catalog palette. It reads the manufacturers' catalogs from the
    /// catalog files in the CatalogReader folder of the user's application data (each file one
    /// Manufacturer element with Id, Code, Name and Catalog elements holding Part elements, a Part
    /// holding Option elements), lists their parts, answers part requests and, for every part
    /// picked or looked up, writes the export file ManufacturerExport_AutoCAD.xml beside them.
    /// </summary>
    public class CatalogReaderControl : UserControl
    {
        public enum CallingApplicationEnum { Pridera, CommandLine, psPartInfoSearch }

        /// <summary>
        /// Answer always sends Count 1 with the filled request, and c_MfgInformationChanged passes
        /// on the args object it received.
        /// </summary>
        public class MfcInformationDataChangedEventArgs : EventArgs
        {
            public int Count { get; set; }
            public ManufactureInformation mfgInformation { get; set; }
        }

        /// <summary>
        /// FileName is always the ExportFile path.
        /// </summary>
        public class XmlGeneratedEventArgs : EventArgs
        {
            public string FileName { get; set; }
        }

        /// <summary>
        /// Raised with the part's information when a part is picked or looked up.
        /// </summary>
        public event EventHandler<MfcInformationDataChangedEventArgs> MfcInformationDataChanged;
        /// <summary>
        /// Raised after the export file is written, when GenerateXMLOutput is set.
        /// </summary>
        public event EventHandler<XmlGeneratedEventArgs> XmlFileGenerated;

        public CallingApplicationEnum CallingApplication { get; set; }
        public bool AutoOption { get; set; }
        public bool ForceAcceptSelection { get; set; }
        public bool GenerateXMLOutput { get; set; }
        public bool OptionPartOnDragOperation { get; set; }
        public bool PerformingF2Operation { get; set; }
        public bool StandardOptioning { get; set; }
        public object DraggedItem { get; set; }
        public ManufactureInformation CurrentPart { get; set; }
        public ManufactureInformation PreviousPart { get; set; }
        public LinkedList<string> OptionGroupsToProcess { get; set; }
        public Stack<ProcessedOption> OptionsProcessed { get; set; }
        public List<string> OriginalOptionGroupList { get; set; }
        public DataTable TestingCatalogData { get; set; }

        /// <summary>
        /// Lies under the roaming application data folder, and both the Catalogs folder and the
        /// export file hang off it.
        /// </summary>
        public static string CatalogReaderFolder
        {
            get { return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ProjectMatrix", "CatalogReader"); }
        }

        /// <summary>
        /// Only *.xml files directly in this folder are read, sorted by full path, so the parts
        /// list follows file-name order.
        /// </summary>
        public static string CatalogsFolder
        {
            get { return Path.Combine(CatalogReaderFolder, "Catalogs"); }
        }

        public static string ExportFile
        {
            get { return Path.Combine(CatalogReaderFolder, "ManufacturerExport_AutoCAD.xml"); }
        }

        /// <summary>
        /// One part of a loaded catalog file.
        /// </summary>
        private class CatalogPart
        {
            /// <summary>
            /// Manufacturer is the root element of the part's file and is shared by all parts from
            /// that file, while Catalog and Part are elements inside it.
            /// </summary>
            public XmlElement Manufacturer, Catalog, Part;

            /// <summary>
            /// This text is both the list entry and what the search box matches, e.g. Name A100,
            /// Description Desk, manufacturer M1 and catalog C2 give "A100  Desk  (M1 C2)", and
            /// missing elements show as empty.
            /// </summary>
            public override string ToString()
            {
                return Text(Part, "Name") + "  " + Text(Part, "Description") + "  (" + Text(Manufacturer, "Code") + " " + Text(Catalog, "Code") + ")";
            }
        }

        /// <summary>
        /// Holds every part from the last load; GetServerInformation clears and refills it, and
        /// Find reloads it while it is empty.
        /// </summary>
        private readonly List<CatalogPart> parts = new List<CatalogPart>();
        private readonly TextBox searchBox = new TextBox { Dock = DockStyle.Top };
        private readonly ListBox partList = new ListBox { Dock = DockStyle.Fill, IntegralHeight = false };

        public CatalogReaderControl()
        {
            Controls.Add(partList);
            Controls.Add(searchBox);
            searchBox.TextChanged += (s, e) => FillList();
            // A selection builds a fresh request with no options, so ListPrice is only the part's
            // own price; it writes no export, raises no event, and DraggedItem refers to the same
            // object as CurrentPart.
            partList.SelectedIndexChanged += (s, e) =>
            {
                CatalogPart part = partList.SelectedItem as CatalogPart;
                if (part == null)
                    return;
                PreviousPart = CurrentPart;
                CurrentPart = Fill(new ManufactureInformation(), part);
                DraggedItem = CurrentPart;
            };
            // Raises this control's MouseDown for presses inside the list, with coordinates
            // relative to the list.
            partList.MouseDown += (s, e) => OnMouseDown(e);
            partList.DoubleClick += (s, e) =>
            {
                CatalogPart part = partList.SelectedItem as CatalogPart;
                if (part != null)
                    Answer(Fill(new ManufactureInformation(), part), part);
            };
        }

        /// <summary>
        /// When loadCatalogs is false, the catalogs load on the first Find instead.
        /// </summary>
        public void InitializeControl(CallingApplicationEnum callingApplication, bool loadCatalogs)
        {
            CallingApplication = callingApplication;
            if (loadCatalogs)
                GetServerInformation();
        }

        /// <summary>
        /// Loads the catalog files and lists their parts.
        /// </summary>
        public void GetServerInformation()
        {
            // A missing folder leaves the list empty, and a file that fails to load throws, which
            // keeps only the parts from files loaded before it.
            parts.Clear();
            if (Directory.Exists(CatalogsFolder))
            {
                foreach (string file in Directory.GetFiles(CatalogsFolder, "*.xml").OrderBy(f => f))
                {
                    XmlDocument doc = new XmlDocument();
                    doc.Load(file);
                    // Only files whose root element is Manufacturer give any parts, and they are
                    // taken catalog by catalog in document order.
                    foreach (XmlElement catalog in doc.SelectNodes("Manufacturer/Catalog"))
                        foreach (XmlElement part in catalog.SelectNodes("Part"))
                            parts.Add(new CatalogPart { Manufacturer = doc.DocumentElement, Catalog = catalog, Part = part });
                }
            }
            // Applies the current search text again to the fresh parts.
            FillList();
        }

        private void FillList()
        {
            // The match is case-insensitive and by substring; empty search text matches every
            // part, because IndexOf of an empty string is 0.
            partList.Items.Clear();
            foreach (CatalogPart part in parts)
                if (part.ToString().IndexOf(searchBox.Text, StringComparison.OrdinalIgnoreCase) >= 0)
                    partList.Items.Add(part);
        }

        /// <summary>
        /// Looks the part up by name (within the manufacturer and catalog when they are given); when
        /// found, fills it in, writes the export and raises MfcInformationDataChanged.
        /// </summary>
        public bool SearchForParts(ManufactureInformation information, bool selectInList)
        {
            // Find sets ErrorInformation on the request whether or not the part is found.
            CatalogPart part = Find(information);
            if (part == null)
                return false;
            // When the part is shown in the list, the selection handler also runs and sets
            // CurrentPart to its own copy, which is separate from information.
            if (selectInList)
                partList.SelectedItem = part;
            Answer(Fill(information, part), part);
            return true;
        }

        /// <summary>
        /// Fills in the requested part and returns it; null (with ErrorInformation set on the
        /// request) when no catalog holds it.
        /// </summary>
        public ManufactureInformation GetPartInformation(ManufactureInformation information)
        {
            // On success the returned object is the request itself, filled in place.
            CatalogPart part = Find(information);
            if (part == null)
                return null;
            return Answer(Fill(information, part), part);
        }

        /// <summary>
        /// The part as GetPartInformation fills it in from the installed catalogs, with no export
        /// written and no event raised; null when no catalog holds it.
        /// </summary>
        public static ManufactureInformation LookUpPart(ManufactureInformation information)
        {
            // A temporary control has an empty parts list, so each call loads all catalog files
            // afresh.
            using (CatalogReaderControl reader = new CatalogReaderControl())
            {
                CatalogPart part = reader.Find(information);
                return part == null ? null : Fill(information, part);
            }
        }

        /// <summary>
        /// Prices the part with the options given by their codes: each option's prompt,
        /// description and price come from the catalog, the list price is the part's plus its
        /// options'.
        /// </summary>
        public ManufactureInformation PriceLine(ManufactureInformation information, bool updateDescription, bool showDialog)
        {
            // The answer is GetPartInformation's, so the pricing is Fill's: the part's price plus
            // its matched options' prices.
            return GetPartInformation(information);
        }

        /// <summary>
        /// Takes changed part information (such as new options), prices it and passes it on.
        /// </summary>
        public void c_MfgInformationChanged(object sender, MfcInformationDataChangedEventArgs args)
        {
            // When the part is not found, the method returns with ErrorInformation set and raises
            // no event.
            CatalogPart part = Find(args.mfgInformation);
            if (part == null)
                return;
            Fill(args.mfgInformation, part);
            WriteExport(args.mfgInformation, part);
            MfcInformationDataChanged?.Invoke(this, args);
        }

        /// <summary>
        /// The catalog manager: lists the installed manufacturers and catalogs.
        /// </summary>
        public void LaunchCatalogManager()
        {
            // Reloads the catalogs before listing them; each part of a catalog gives the same
            // line, so Distinct leaves one line per catalog.
            GetServerInformation();
            using (Form form = new Form { Text = "Catalog Manager", Size = new Size(480, 320) })
            {
                ListBox list = new ListBox { Dock = DockStyle.Fill };
                foreach (var catalog in parts.Select(p => Text(p.Manufacturer, "Code") + " - " + Text(p.Manufacturer, "Name") + ": " + Text(p.Catalog, "Code") + " " + Text(p.Catalog, "Name") + " " + Text(p.Catalog, "Version")).Distinct())
                    list.Items.Add(catalog);
                form.Controls.Add(list);
                form.ShowDialog();
            }
        }

        /// <summary>
        /// Name is compared exactly and is case-sensitive, while an empty manufacturer or catalog
        /// code matches any. The first part in load order wins, e.g. Name A100 with catalog code C2
        /// and no manufacturer code takes the first A100 found in any catalog coded C2.
        /// </summary>
        private CatalogPart Find(ManufactureInformation information)
        {
            if (parts.Count == 0)
                GetServerInformation();
            CatalogPart part = parts.FirstOrDefault(p => Text(p.Part, "Name") == information.PartInformation.Name
                && (string.IsNullOrEmpty(information.Code) || Text(p.Manufacturer, "Code") == information.Code)
                && (string.IsNullOrEmpty(information.CatalogInfo.Code) || Text(p.Catalog, "Code") == information.CatalogInfo.Code));
            // A new object replaces any earlier error, so a successful lookup leaves Code and
            // Message empty.
            information.ErrorInformation = new ErrorInformation();
            if (part == null)
            {
                information.ErrorInformation.Code = "ERROR";
                information.ErrorInformation.Message = "Part " + information.PartInformation.Name + " is not active or not available";
            }
            return part;
        }

        /// <summary>
        /// Overwrites the request with catalog values and returns the same object. Requested
        /// options keep their codes, and only options found in the catalog are refilled and priced.
        /// </summary>
        private static ManufactureInformation Fill(ManufactureInformation information, CatalogPart part)
        {
            information.Code = Text(part.Manufacturer, "Code");
            information.Name = Text(part.Manufacturer, "Name");
            information.CatalogInfo.Code = Text(part.Catalog, "Code");
            information.CatalogInfo.Name = Text(part.Catalog, "Name");
            information.CatalogInfo.Version = Text(part.Catalog, "Version");
            PartInformation info = information.PartInformation;
            int id;
            // A missing or non-integer Id gives 0, because TryParse sets 0 when it fails.
            int.TryParse(Text(part.Part, "Id"), out id);
            info.ID = id;
            info.Name = Text(part.Part, "Name");
            info.Description = Text(part.Part, "Description");
            info.GenericCode = Text(part.Part, "GenericCode");
            info.Weight = Text(part.Part, "Weight");
            info.Volume = Text(part.Part, "Volume");
            info.Drawing2D = Text(part.Part, "Drawing2D");
            info.Drawing3D = Text(part.Part, "Drawing3D");
            // Prices are summed as numbers, e.g. part "100.50" with options "20" and "abc" gives
            // 120.5. An option whose code is not in the catalog keeps its old Price and adds
            // nothing.
            info.ListPrice = Number(Text(part.Part, "ListPrice"));
            if (info.PartOptions == null)
                info.PartOptions = new List<PartOptions>();
            foreach (PartOptions option in info.PartOptions)
            {
                XmlElement found = CatalogOption(part, option.Code);
                if (found == null)
                    continue;
                int.TryParse(Text(found, "Id"), out id);
                option.OptionID = id;
                option.OptionGroup = Text(found, "OptionGroup");
                option.SubOption = Text(found, "SubOption");
                option.Prompt = Text(found, "Prompt");
                option.Description = Text(found, "Description");
                option.Price = Text(found, "Price");
                option.Layer = Text(found, "Layer");
                option.Material = Text(found, "Material");
                info.ListPrice += Number(option.Price);
            }
            return information;
        }

        private ManufactureInformation Answer(ManufactureInformation information, CatalogPart part)
        {
            // The export is written before the event is raised, so handlers find the file already
            // written.
            WriteExport(information, part);
            MfcInformationDataChanged?.Invoke(this, new MfcInformationDataChangedEventArgs { Count = 1, mfgInformation = information });
            return information;
        }

        /// <summary>
        /// Writes the export of one part with the chosen options; every element that the export's
        /// readers select is written, empty when the catalog has no value for it.
        /// </summary>
        private void WriteExport(ManufactureInformation information, CatalogPart part)
        {
            // Builds a new document each time and saves it over the previous export, so the file
            // only ever holds the last part answered.
            XmlDocument doc = new XmlDocument();
            XmlElement manufacturer = doc.CreateElement("Manufacturer");
            doc.AppendChild(manufacturer);
            foreach (string name in new[] { "Id", "Code", "Name" })
                Add(manufacturer, name, Text(part.Manufacturer, name));
            XmlElement catalog = doc.CreateElement("Catalog");
            manufacturer.AppendChild(catalog);
            // The catalog's own child elements are copied first, so Ensure below only adds the
            // elements the catalog lacks.
            foreach (XmlNode node in part.Catalog.ChildNodes)
                if (node.Name != "Part")
                    catalog.AppendChild(doc.ImportNode(node, true));
            foreach (string name in new[] { "Id", "Code", "Name", "Description", "Version", "StartDate", "EndDate", "TableOfContentsPath", "TagInformation/Tag1", "TagInformation/Tag2", "TagInformation/Tag3", "TagInformation/Tag4", "TagInformation/Tag5" })
                Ensure(catalog, name, "");
            XmlElement exported = doc.CreateElement("Part");
            catalog.AppendChild(exported);
            foreach (XmlNode node in part.Part.ChildNodes)
                if (node.Name != "Option")
                    exported.AppendChild(doc.ImportNode(node, true));
            // Quantity defaults to 1 only when the catalog part has no Quantity element.
            Ensure(exported, "Quantity", "1");
            foreach (string name in new[] { "PriceLine", "Reoption", "RegenerateImage", "Id", "Name", "Description", "ListPrice", "PriceZone", "VendorCode", "GenericCode", "PartType", "Weight", "Volume", "Height", "Width", "Depth", "PackageCount", "DefaultHeight", "CustomerTag", "InstallHeight", "MediaFile", "LockCount", "Dimensions", "ImageFile", "DXFFile", "Drawing2D", "Drawing3D", "AON", "PON", "POD", "QT", "IT", "T", "DH", "CONN", "OptionGroups", "OptionCount", "OptioningComplete", "LayerMaterialInformation/Layer", "LayerMaterialInformation/Material" })
                Ensure(exported, name, "");
            // Ensure above guarantees that these elements exist, and the answer's values replace
            // whatever was copied from the catalog.
            exported.SelectSingleNode("Description").InnerText = information.PartInformation.Description;
            exported.SelectSingleNode("ListPrice").InnerText = information.PartInformation.ListPrice.ToString(CultureInfo.InvariantCulture);
            // Counts every requested option, including any not found in the catalog.
            exported.SelectSingleNode("OptionCount").InnerText = information.PartInformation.PartOptions.Count.ToString();
            foreach (PartOptions option in information.PartInformation.PartOptions)
            {
                XmlElement found = CatalogOption(part, option.Code);
                // An option found in the catalog is copied whole, and any other option is rebuilt
                // from the request's code, prompt, description and price.
                XmlElement exportedOption = found != null ? (XmlElement)doc.ImportNode(found, true) : doc.CreateElement("Option");
                if (found == null)
                {
                    Add(exportedOption, "Code", option.Code);
                    Add(exportedOption, "Prompt", option.Prompt);
                    Add(exportedOption, "Description", option.Description);
                    Add(exportedOption, "Price", option.Price);
                }
                exported.AppendChild(exportedOption);
            }
            // Has no effect when the folder already exists, but lets the first save succeed on a
            // fresh profile.
            Directory.CreateDirectory(CatalogReaderFolder);
            doc.Save(ExportFile);
            if (GenerateXMLOutput)
                XmlFileGenerated?.Invoke(this, new XmlGeneratedEventArgs { FileName = ExportFile });
        }

        private static XmlElement CatalogOption(CatalogPart part, string code)
        {
            // Takes the first Option whose Code text equals code exactly, case included.
            return part.Part.SelectNodes("Option").Cast<XmlElement>().FirstOrDefault(o => Text(o, "Code") == code);
        }

        private static string Text(XmlElement element, string path)
        {
            // The path is an XPath relative to the element, such as "TagInformation/Tag1", and a
            // missing node gives an empty string, never null.
            XmlNode node = element.SelectSingleNode(path);
            return node == null ? "" : node.InnerText;
        }

        private static double Number(string text)
        {
            double value;
            // A failed parse gives 0. Float with the invariant culture takes "1.5" as 1.5, but it
            // allows no thousands separator, so "1,200" gives 0.
            double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out value);
            return value;
        }

        private static void Add(XmlElement parent, string name, string text)
        {
            XmlElement element = parent.OwnerDocument.CreateElement(name);
            // Always appends a new child, even when one of that name exists, and null text becomes
            // empty.
            element.InnerText = text ?? "";
            parent.AppendChild(element);
        }

        private static void Ensure(XmlElement parent, string path, string text)
        {
            // Walks the path one name at a time and creates only the missing steps. An existing
            // element keeps its text, and a created step, even one in the middle, starts with
            // text.
            foreach (string name in path.Split('/'))
            {
                XmlElement child = parent.SelectSingleNode(name) as XmlElement;
                if (child == null)
                {
                    child = parent.OwnerDocument.CreateElement(name);
                    child.InnerText = text;
                    parent.AppendChild(child);
                }
                parent = child;
            }
        }
    }
}
