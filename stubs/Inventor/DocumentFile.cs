// The stand-in's own plain file format for documents of the Inventor stand-in (not the host's format):
// lines "Key=field<TAB>field...". It keeps the document type, the version that saved it, the length
// units, the model states, and a drawing's layers, title block and border definitions and sheets.
// Views, balloons, tables and occurrences stay in memory only. Exports are plain text reports.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace Inventor
{
    internal static class DocumentFile
    {
        private const string Header = "Inventor stand-in document";

        public static void Write(Document doc, string fileName)
        {
            var lines = new List<string> { Header, "Type=" + doc.DocumentType,
                "Version=" + doc.m_server.SoftwareVersion.Major + "." + doc.m_server.SoftwareVersion.Minor,
                "LengthUnits=" + doc.UnitsOfMeasure.LengthUnits };
            ModelStates states = doc.ModelStatesOrNull;
            if (states != null)
            {
                foreach (ModelState ms in states) lines.Add(Line("ModelState", ms.Name, ms.ModelStateType.ToString()));
                lines.Add(Line("ActiveModelState", states.ActiveModelState.Name));
            }
            if (doc is _DrawingDocument drawing)
            {
                foreach (Layer layer in drawing.StylesManager.Layers) lines.Add(Line("Layer", layer.Name, layer.Visible.ToString()));
                foreach (BorderDefinition d in drawing.BorderDefinitions)
                    lines.Add(Line(new[] { "BorderDefinition", d.Name, d.IsDefault.ToString() }.Concat(Texts(d))));
                foreach (TitleBlockDefinition d in drawing.TitleBlockDefinitions)
                    lines.Add(Line(new[] { "TitleBlockDefinition", d.Name }.Concat(Texts(d))));
                foreach (Sheet s in drawing.Sheets)
                {
                    lines.Add(Line("Sheet", s.Name, s.Size.ToString(), s.Orientation.ToString(), Number(s.Width), Number(s.Height),
                        (s == drawing.ActiveSheet).ToString()));
                    if (s.Border != null) lines.Add(Line(new[] { "SheetBorder", s.Border.Name }.Concat(s.Border.Results)));
                    if (s.TitleBlock != null)
                        lines.Add(Line(new[] { "SheetTitleBlock", s.TitleBlock.Name, s.TitleBlock.Location.ToString() }.Concat(s.TitleBlock.Results)));
                }
            }
            File.WriteAllLines(fileName, lines);
        }

        public static Document Read(string fileName, InventorServerStandIn server)
        {
            if (!File.Exists(fileName)) throw new FileNotFoundException("File not found: " + fileName, fileName);
            string[] lines = File.ReadAllLines(fileName);
            // Documents.Open reads files only through this method, so a real Inventor file (.ipt,
            // .iam, .idw or .dwg) fails here with "is not a document of this server", whereas
            // Inventor opens such files.
            if (lines.Length < 3 || lines[0] != Header) throw new IOException(fileName + " is not a document of this server.");
            var type = (DocumentTypeEnum)Enum.Parse(typeof(DocumentTypeEnum), Value(lines[1], "Type")[0]);
            string[] version = Value(lines[2], "Version")[0].Split('.');
            var savedWith = new SoftwareVersion(int.Parse(version[0]), int.Parse(version[1]));
            if (savedWith.Major > server.SoftwareVersion.Major)
                throw new IOException(fileName + " was saved by a newer version (" + savedWith.DisplayVersion + ").");
            Document doc = type == DocumentTypeEnum.kDrawingDocumentObject ? new DrawingDocument(server, false) : Document.Create(type, server);
            doc.SoftwareVersionSaved = savedWith;
            doc.FullFileName = fileName;
            doc.m_displayName = Path.GetFileNameWithoutExtension(fileName);
            var drawing = doc as _DrawingDocument;
            Sheet sheet = null;
            foreach (string line in lines.Skip(3))
            {
                int eq = line.IndexOf('=');
                string key = line.Substring(0, eq);
                string[] f = line.Substring(eq + 1).Split('\t').Select(Unescape).ToArray();
                switch (key)
                {
                    case "LengthUnits": doc.UnitsOfMeasure.LengthUnits = Parse<UnitsTypeEnum>(f[0]); break;
                    case "ModelState":
                        ModelStates states = doc.ModelStatesOrNull;
                        var msType = Parse<ModelStateTypeEnum>(f[1]);
                        if (msType == ModelStateTypeEnum.kPrimaryModelState) states.Items[0].Name = f[0];
                        else states.Items.Add(new ModelState(states, f[0], msType));
                        break;
                    case "ActiveModelState": doc.ModelStatesOrNull.ActiveModelState = doc.ModelStatesOrNull[f[0]]; break;
                    case "Layer":
                        drawing.StylesManager.Layers.Items.RemoveAll(l => l.Name == f[0]);
                        drawing.StylesManager.Layers.Add(new Layer(drawing.StylesManager.Layers, f[0]) { Visible = bool.Parse(f[1]) });
                        break;
                    case "BorderDefinition":
                        var border = new BorderDefinition(drawing, f[0], bool.Parse(f[1]));
                        foreach (string t in f.Skip(2)) border.Sketch.TextBoxes.Add(new TextBox(t));
                        drawing.BorderDefinitions.Add(border);
                        break;
                    case "TitleBlockDefinition":
                        var title = new TitleBlockDefinition(drawing, f[0]);
                        foreach (string t in f.Skip(1)) title.Sketch.TextBoxes.Add(new TextBox(t));
                        drawing.TitleBlockDefinitions.Add(title);
                        break;
                    case "Sheet":
                        sheet = drawing.AddSheet(f[0], Parse<DrawingSheetSizeEnum>(f[1]), Parse<PageOrientationTypeEnum>(f[2]),
                            double.Parse(f[3], CultureInfo.InvariantCulture), double.Parse(f[4], CultureInfo.InvariantCulture));
                        if (bool.Parse(f[5])) sheet.Activate();
                        break;
                    case "SheetBorder":
                        sheet.AddBorder(drawing.BorderDefinitions[f[0]]).SetResults(f.Skip(1));
                        break;
                    case "SheetTitleBlock":
                        sheet.AddTitleBlock(drawing.TitleBlockDefinitions[f[0]], Parse<TitleBlockLocationEnum>(f[1])).SetResults(f.Skip(2));
                        break;
                }
            }
            doc.Dirty = false;
            return doc;
        }

        /// <summary>The type of document in a file of this format, or kUnknownDocumentObject.</summary>
        public static DocumentTypeEnum ReadType(string fileName)
        {
            if (!File.Exists(fileName)) return DocumentTypeEnum.kUnknownDocumentObject;
            string[] lines = File.ReadLines(fileName).Take(2).ToArray();
            return lines.Length == 2 && lines[0] == Header && Enum.TryParse(Value(lines[1], "Type")[0], out DocumentTypeEnum type)
                ? type : DocumentTypeEnum.kUnknownDocumentObject;
        }

        /// <summary>An export: what was exported, from which document, and the components of an assembly.</summary>
        public static void WriteExport(Document doc, string fileName, string kind)
        {
            var lines = new List<string> { "Inventor stand-in export: " + kind, "Source=" + doc.DisplayName,
                "SourceFile=" + doc.FullFileName, "Type=" + doc.DocumentType,
                "Version=" + doc.m_server.SoftwareVersion.Major + "." + doc.m_server.SoftwareVersion.Minor };
            if (doc is AssemblyDocument asm)
                foreach (ComponentOccurrence occ in asm.ComponentDefinition.Occurrences) lines.Add("Component=" + occ.Name);
            File.WriteAllLines(fileName, lines);
        }

        private static IEnumerable<string> Texts(SketchedDefinition d) => d.Sketch.TextBoxes.Items.Select(t => t.FormattedText);

        private static string Number(double value) => value.ToString("R", CultureInfo.InvariantCulture);

        private static string Line(params string[] fields) => Line((IEnumerable<string>)fields);

        private static string Line(IEnumerable<string> fields)
        {
            string[] f = fields.Select(Escape).ToArray();
            return f[0] + "=" + string.Join("\t", f.Skip(1));
        }

        private static string[] Value(string line, string key)
        {
            if (!line.StartsWith(key + "=", StringComparison.Ordinal)) throw new IOException("Expected " + key + " in: " + line);
            return line.Substring(key.Length + 1).Split('\t');
        }

        private static T Parse<T>(string text) => (T)Enum.Parse(typeof(T), text);

        private static string Escape(string s) => s == null ? "\\0" : s.Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\n", "\\n");

        private static string Unescape(string s)
        {
            if (s == "\\0") return null;
            var sb = new System.Text.StringBuilder();
            for (int i = 0; i < s.Length; i++)
            {
                if (s[i] == '\\' && i + 1 < s.Length)
                {
                    char c = s[++i];
                    sb.Append(c == 't' ? '\t' : c == 'n' ? '\n' : c);
                }
                else sb.Append(s[i]);
            }
            return sb.ToString();
        }
    }
}
