// Stand-in for the Revit converter's broker program (and the converter host behind it), which can't
// be had. It answers the commands that 006_RceBrokerUtils sends (INIT, OPEN, INFO, CREATE3DVIEW,
// VIEWS, VIEWINFO, EXCLUDECATEGORIES, IMAGE, GETCOORDINATES, CLOSE, SHUTDOWN, CreateRVT, CreateIFC,
// CreateRFA, UpdateRVT, Version, TRANSLATE, INCREMENTALTRANSLATE) with files made from its input.
// Revit is not rebuilt: a model here is a plain XML file of this stand-in's own, optionally zipped in
// an entry named like the file:
//   <Model Version="24" Language="1033">
//     <ProjectBasePoint X="0" Y="0" Z="0"/> <SurveyPoint X="10" Y="20" Z="0"/>
//     <View Id="1" Name="{3D}"/>  <Element Id="100" Category="-2000011" CategoryName="Walls"/>
//     <Warning>text reported on opening</Warning>
//   </Model>
// INIT starts the "host": the folder host/ in the working folder (the RCE folder), where the open
// documents are kept between commands, with their created views and excluded categories; SHUTDOWN
// removes it. Errors go to the error output, one line each, with exit code 1.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Reflection;
using System.Security.Cryptography;
using System.Text;
using System.Xml.Linq;

// A 2024 broker: category lists come as 64-bit ids.
[assembly: AssemblyFileVersion("24.0.0.0")]

namespace RceBroker
{
    static class Program
    {
        const int AtfVersion = 1;
        static readonly string[] OptionNames = { "PROGRESS", "PID", "LANGUAGE", "ViewId", "snapshot", "Metric", "DirectShapeCreationMode", "Guid", "Template", "Version", "ModelSettings" };
        static readonly List<string> Args = new List<string>();
        static readonly Dictionary<string, string> Options = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        static readonly string HostFolder = Path.Combine(Environment.CurrentDirectory, "host");

        static int Main(string[] args)
        {
            foreach (var arg in args)
            {
                int eq = arg.IndexOf('=');
                string name = arg.StartsWith("/") ? arg.Substring(1, (eq > 0 ? eq : arg.Length) - 1) : null;
                if (name != null && OptionNames.Contains(name, StringComparer.OrdinalIgnoreCase))
                    Options[name] = eq > 0 ? arg.Substring(eq + 1) : "";
                else
                    Args.Add(arg);
            }
            try
            {
                Run(Args.Count > 0 ? Args[0].ToUpperInvariant() : "");
                return 0;
            }
            catch (Exception ex)
            {
                Console.Error.WriteLine(ex.Message);
                return 1;
            }
        }

        static string Arg(int index)
        {
            if (index >= Args.Count) throw new ArgumentException(Args[0] + ": argument " + index + " is missing.");
            return Args[index];
        }

        static string Option(string name) => Options.TryGetValue(name, out var value) ? value : null;

        /// <summary>Progress and warning lines; OPEN asks for them in base64.</summary>
        static void Say(string line)
        {
            Console.WriteLine(Option("PROGRESS") == "base64" ? Convert.ToBase64String(Encoding.UTF8.GetBytes(line)) : line);
        }

        static void Run(string command)
        {
            if (command == "INIT")
            {
                if (!Directory.Exists(Arg(1))) throw new DirectoryNotFoundException("INIT: no RCE folder '" + Arg(1) + "'.");
                Directory.CreateDirectory(HostFolder);
                new XElement("Host", new XAttribute("Language", Option("LANGUAGE") ?? "1033"), new XAttribute("Client", Option("PID") ?? "0")).Save(Path.Combine(HostFolder, "host.xml"));
                return;
            }
            if (command == "SHUTDOWN")
            {
                if (Directory.Exists(HostFolder)) Directory.Delete(HostFolder, true);
                return;
            }
            if (command == "VERSION")
            {
                int major = System.Diagnostics.FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).FileMajorPart;
                new XElement("TranslationInfo", new XElement("ClientVersion", 0), new XElement("ClientAtfVersion", 0), new XElement("ClientAsmVersion", 0),
                    new XElement("RevitVersion", major), new XElement("RevitAtfVersion", AtfVersion), new XElement("RevitAsmVersion", 0)).Save(Arg(1));
                return;
            }
            if (!File.Exists(Path.Combine(HostFolder, "host.xml"))) throw new InvalidOperationException(command + ": the converter host is not running (no INIT).");
            switch (command)
            {
                case "OPEN": Open(Arg(1)); break;
                case "INFO": Info(Arg(1), Arg(2)); break;
                case "CREATE3DVIEW": CreateView(Arg(1), Arg(2)); break;
                case "VIEWS":
                    new XElement("ArrayOfIdWithName", Document(Arg(1)).Elements("View").Select(v => IdWithName((long)v.Attribute("Id"), (string)v.Attribute("Name")))).Save(Arg(2));
                    break;
                case "VIEWINFO": ViewInfo(Arg(1), Arg(2)); break;
                case "EXCLUDECATEGORIES": ExcludeCategories(Arg(1), Arg(2)); break;
                case "IMAGE": Image(Arg(1), Arg(2)); break;
                case "GETCOORDINATES":
                    var doc = Document(Arg(1));
                    new XElement("RevitPositioningInfo", Point(doc, "ProjectBasePoint"), Point(doc, "SurveyPoint")).Save(Arg(2));
                    break;
                case "CLOSE": File.Delete(StatePath(Arg(1))); break;
                case "TRANSLATE": Translate(Arg(1), Arg(2)); break;
                case "INCREMENTALTRANSLATE": IncrementalTranslate(Arg(1), Arg(2), Arg(3)); break;
                case "CREATERVT": CreateRvt(Arg(1), Arg(2)); break;
                case "UPDATERVT": UpdateRvt(Arg(1), Arg(2)); break;
                case "CREATEIFC": CreateIfc(Arg(1), Arg(2)); break;
                case "CREATERFA": CreateRfa(Arg(1), Arg(2), Arg(3)); break;
                default: throw new ArgumentException("Unknown command '" + command + "'.");
            }
        }

        static XElement IdWithName(long id, string name) => new XElement("IdWithName", new XElement("Id", id), new XElement("Name", name));

        static XElement Point(XElement doc, string name)
        {
            var p = doc.Element(name);
            return p == null ? null : new XElement(name, new XElement("X", (double)p.Attribute("X")), new XElement("Y", (double)p.Attribute("Y")), new XElement("Z", (double)p.Attribute("Z")));
        }

        /// <summary>Reads a model file, plain or zipped in an entry named like the file.</summary>
        static XElement LoadModel(string file, out int filesCount)
        {
            if (!File.Exists(file)) throw new FileNotFoundException("Cannot open '" + file + "': no such file.");
            filesCount = 0;
            try
            {
                using (var stream = File.OpenRead(file))
                {
                    if (stream.ReadByte() == 'P' && stream.ReadByte() == 'K')
                    {
                        stream.Position = 0;
                        using (var zip = new ZipArchive(stream))
                        {
                            filesCount = zip.Entries.Count;
                            var entry = zip.Entries.FirstOrDefault(e => e.Name.Equals(Path.GetFileName(file), StringComparison.OrdinalIgnoreCase));
                            if (entry == null) throw new InvalidDataException("the archive holds no '" + Path.GetFileName(file) + "'");
                            using (var model = entry.Open()) return XElement.Load(model);
                        }
                    }
                    stream.Position = 0;
                    return XElement.Load(stream);
                }
            }
            catch (Exception ex) when (!(ex is FileNotFoundException))
            {
                throw new InvalidDataException("Cannot open '" + file + "': " + ex.Message);
            }
        }

        static string StatePath(string file)
        {
            using (var md5 = MD5.Create())
            {
                var hash = md5.ComputeHash(Encoding.UTF8.GetBytes(Path.GetFullPath(file).ToLowerInvariant()));
                return Path.Combine(HostFolder, BitConverter.ToString(hash).Replace("-", "") + ".xml");
            }
        }

        /// <summary>The open document; one not open yet is opened now.</summary>
        static XElement Document(string file)
        {
            var state = StatePath(file);
            if (File.Exists(state)) return XElement.Load(state);
            var model = LoadModel(file, out _);
            model.Save(state);
            return model;
        }

        static void Open(string file)
        {
            Say("Opening " + Path.GetFileName(file) + ": 0%");
            var doc = Document(file);
            foreach (var warning in doc.Elements("Warning"))
                Say("<Warning>" + warning.Value + "</Warning>");
            Say("Opening " + Path.GetFileName(file) + ": 100%");
        }

        static void Info(string file, string xml)
        {
            var doc = Document(file);
            LoadModel(file, out int files);
            new XElement("RevitDocumentStatistics",
                new XElement("FileSize", new FileInfo(file).Length),
                new XElement("MajorVersion", (int?)doc.Attribute("Version") ?? 0),
                new XElement("Language", (int?)doc.Attribute("Language") ?? 0),
                new XElement("ViewsCount", doc.Elements("View").Count()),
                new XElement("ElementsCount", doc.Elements("Element").Count()),
                new XElement("IsRvtZip", files > 0),
                new XElement("FilesCount", Math.Max(files, 1))).Save(xml);
        }

        static void CreateView(string file, string name)
        {
            var doc = Document(file);
            if (!doc.Elements("View").Any(v => (string)v.Attribute("Name") == name))
            {
                long id = doc.Elements("View").Select(v => (long)v.Attribute("Id")).DefaultIfEmpty(0).Max() + 1;
                doc.Add(new XElement("View", new XAttribute("Id", id), new XAttribute("Name", name)));
                doc.Save(StatePath(file));
            }
        }

        static XElement View(XElement doc)
        {
            string id = Option("ViewId");
            return doc.Elements("View").FirstOrDefault(v => (string)v.Attribute("Id") == id)
                ?? throw new ArgumentException("No view with id " + id + ".");
        }

        /// <summary>The elements whose category the view does not exclude.</summary>
        static List<XElement> Visible(XElement doc, XElement view)
        {
            var excluded = ((string)view.Attribute("Excluded") ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
            return doc.Elements("Element").Where(e => !excluded.Contains((string)e.Attribute("Category"))).ToList();
        }

        static void ViewInfo(string file, string xml)
        {
            var doc = Document(file);
            var visible = Visible(doc, View(doc));
            new XElement("Revit3DViewStatistics", new XElement("ElementsCount", visible.Count),
                new XElement("Categories", visible.GroupBy(e => (long)e.Attribute("Category")).Select(g => IdWithName(g.Key, (string)g.First().Attribute("CategoryName"))))).Save(xml);
        }

        /// <summary>Reads the ids (an array of long or int, its text declared as UTF-16 whatever the
        /// file holds) and keeps them on the view.</summary>
        static void ExcludeCategories(string file, string xml)
        {
            var doc = Document(file);
            View(doc).SetAttributeValue("Excluded", string.Join(" ", XElement.Parse(File.ReadAllText(xml)).Elements().Select(e => (long)e)));
            doc.Save(StatePath(file));
        }

        /// <summary>Draws the view: one tile per visible element, coloured by category.</summary>
        static void Image(string file, string jpg)
        {
            // Revit renders the view's geometry into the image. This stub draws only a caption and
            // one labelled tile per visible element, laid out eight to a row. Each tile's colour
            // is seeded from its category id, so every element of a category gets the same colour.
            var doc = Document(file);
            var view = View(doc);
            var visible = Visible(doc, view);
            using (var bitmap = new Bitmap(480, 320))
            using (var g = Graphics.FromImage(bitmap))
            using (var font = new Font(FontFamily.GenericSansSerif, 8))
            {
                g.Clear(Color.White);
                g.DrawString((string)view.Attribute("Name") + ": " + visible.Count + " elements", font, Brushes.Black, 4, 4);
                for (int i = 0; i < visible.Count; i++)
                {
                    var random = new Random((int)(long)visible[i].Attribute("Category"));
                    var tile = new Rectangle(4 + i % 8 * 59, 24 + i / 8 * 44, 55, 40);
                    using (var brush = new SolidBrush(Color.FromArgb(random.Next(96, 256), random.Next(96, 256), random.Next(96, 256))))
                        g.FillRectangle(brush, tile);
                    g.DrawString((string)visible[i].Attribute("CategoryName") + "\n" + (string)visible[i].Attribute("Id"), font, Brushes.Black, tile);
                }
                bitmap.Save(jpg, ImageFormat.Jpeg);
            }
        }

        static List<XElement> Translated(XElement doc) => Option("ViewId") == null ? doc.Elements("Element").ToList() : Visible(doc, View(doc));

        /// <summary>Writes the elements of the view (all without one) to the ATF file, and with
        /// /snapshot their ids beside it (.sss) for a later incremental translation.</summary>
        static void Translate(string file, string atf)
        {
            var elements = Translated(Document(file));
            Say("Translating " + Path.GetFileName(file) + ": 50%");
            new XElement("Atf", new XAttribute("Version", AtfVersion), new XAttribute("Source", Path.GetFullPath(file)), elements).Save(atf);
            if (Options.ContainsKey("snapshot"))
                new XElement("Snapshot", elements.Select(e => new XElement("Element", e.Attribute("Id")))).Save(Path.ChangeExtension(atf, ".sss"));
            Say("Translating " + Path.GetFileName(file) + ": 100%");
        }

        /// <summary>Writes the elements added since the snapshot and the ids removed, then
        /// updates the snapshot.</summary>
        static void IncrementalTranslate(string file, string atf, string snapshot)
        {
            var elements = Translated(Document(file));
            var known = XElement.Load(snapshot).Elements("Element").Select(e => (string)e.Attribute("Id")).ToList();
            var ids = elements.Select(e => (string)e.Attribute("Id")).ToList();
            var settings = Option("ModelSettings");
            new XElement("Atf", new XAttribute("Version", AtfVersion), new XAttribute("Source", Path.GetFullPath(file)), new XAttribute("Incremental", true),
                settings == null ? null : new XAttribute("ModelSettings", File.ReadAllText(settings).Trim()),
                elements.Where(e => !known.Contains((string)e.Attribute("Id"))),
                known.Except(ids).Select(id => new XElement("Removed", new XAttribute("Id", id)))).Save(atf);
            new XElement("Snapshot", ids.Select(id => new XElement("Element", new XAttribute("Id", id)))).Save(snapshot);
        }

        /// <summary>A new model (from the template's views, or one 3D view) holding the ATF's elements.</summary>
        static void CreateRvt(string rvt, string atf)
        {
            var elements = XElement.Load(atf).Elements("Element");
            string template = Option("Template");
            var model = template != null ? LoadModel(template, out _) : new XElement("Model", new XElement("View", new XAttribute("Id", 1), new XAttribute("Name", "{3D}")));
            model.Elements("Element").Remove();
            model.SetAttributeValue("Version", System.Diagnostics.FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location).FileMajorPart);
            model.SetAttributeValue("Guid", Option("Guid"));
            model.SetAttributeValue("Units", Option("Metric") == "True" ? "Metric" : "Imperial");
            model.SetAttributeValue("DirectShapeCreationMode", Option("DirectShapeCreationMode"));
            model.Add(elements);
            model.Save(rvt);
        }

        /// <summary>Applies an ATF to a model made from the same source (same Guid): a full one
        /// replaces the elements, an incremental one adds and removes.</summary>
        static void UpdateRvt(string rvt, string atf)
        {
            var model = LoadModel(rvt, out _);
            if ((string)model.Attribute("Guid") != Option("Guid")) throw new InvalidOperationException("'" + rvt + "' was not created with Guid " + Option("Guid") + ".");
            var update = XElement.Load(atf);
            var removed = update.Attribute("Incremental") == null ? model.Elements("Element").Select(e => (string)e.Attribute("Id")).ToList()
                : update.Elements("Removed").Select(e => (string)e.Attribute("Id")).ToList();
            model.Elements("Element").Where(e => removed.Contains((string)e.Attribute("Id"))).Remove();
            model.Add(update.Elements("Element"));
            model.SetAttributeValue("DirectShapeCreationMode", Option("DirectShapeCreationMode"));
            model.Save(rvt);
        }

        static void CreateIfc(string rvt, string ifc)
        {
            // A real Revit IFC export writes a full model: an IfcProject, its spatial structure
            // and the element geometry. This stub writes only a header and one
            // IFCBUILDINGELEMENTPROXY line per element. That line carries the element id where IFC
            // expects a 22-character GlobalId.
            var lines = new List<string> { "ISO-10303-21;", "HEADER;", "FILE_DESCRIPTION(('ViewDefinition [CoordinationView]'),'2;1');",
                "FILE_NAME('" + Path.GetFileName(ifc) + "','',(''),(''),'','','');", "FILE_SCHEMA(('" + (Option("Version") ?? "IFC2X3").ToUpperInvariant() + "'));", "ENDSEC;", "DATA;" };
            int n = 1;
            foreach (var e in Document(rvt).Elements("Element"))
                lines.Add("#" + n++ + "=IFCBUILDINGELEMENTPROXY('" + (string)e.Attribute("Id") + "',$,'" + (string)e.Attribute("CategoryName") + "',$,$,$,$,$,$);");
            lines.Add("ENDSEC;");
            lines.Add("END-ISO-10303-21;");
            File.WriteAllLines(ifc, lines);
            Say("Exporting " + Path.GetFileName(ifc) + ": 100%");
        }

        /// <summary>A family of one generic model from the DWG, with the XML's parameters.</summary>
        static void CreateRfa(string rfa, string dwg, string xml)
        {
            // Only the DWG's existence is checked here. Its content is never read, so the family's
            // one element records just the file name as its geometry.
            if (!File.Exists(dwg)) throw new FileNotFoundException("Cannot find the DWG '" + dwg + "'.");
            var family = new XElement("Model", new XAttribute("Units", Option("Metric") == "True" ? "Metric" : "Imperial"),
                new XElement("View", new XAttribute("Id", 1), new XAttribute("Name", "{3D}")),
                new XElement("Element", new XAttribute("Id", 1), new XAttribute("Category", -2000151), new XAttribute("CategoryName", "Generic Models"), new XAttribute("Geometry", Path.GetFileName(dwg))));
            if (File.Exists(xml))
                family.Add(new XElement("Parameters", XElement.Load(xml)));
            else
                Say("<Warning>No parameter file '" + xml + "': the family has no parameters.</Warning>");
            family.Save(rfa);
        }
    }
}
