// Stand-in for AutoCAD's .NET API: Database.DxfIn / DxfOut (ASCII DXF: layers, blocks and the common entities),
// LoadLineTypeFile (.lin files) and the drawing's summary information.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using AcEx = Autodesk.AutoCAD.Runtime.Exception;

namespace Autodesk.AutoCAD.DatabaseServices
{
    public class DatabaseSummaryInfo
    {
        internal Dictionary<string, string> Custom = new Dictionary<string, string>();
        public string Title { get; internal set; } = "";
        public string Subject { get; internal set; } = "";
        public string Author { get; internal set; } = "";
        public string Keywords { get; internal set; } = "";
        public string Comments { get; internal set; } = "";
        public IDictionaryEnumerator CustomProperties => new Hashtable(Custom).GetEnumerator();
    }
    public class DatabaseSummaryInfoBuilder
    {
        public DatabaseSummaryInfoBuilder() { }
        public DatabaseSummaryInfoBuilder(DatabaseSummaryInfo info) { foreach (var kv in info.Custom) CustomProperties[kv.Key] = kv.Value; Title = info.Title; Subject = info.Subject; Author = info.Author; Keywords = info.Keywords; Comments = info.Comments; }
        public IDictionary CustomPropertyTable => CustomProperties;
        public Hashtable CustomProperties { get; } = new Hashtable();
        public string Title { get; set; } = "";
        public string Subject { get; set; } = "";
        public string Author { get; set; } = "";
        public string Keywords { get; set; } = "";
        public string Comments { get; set; } = "";
        public DatabaseSummaryInfo ToDatabaseSummaryInfo()
            => new DatabaseSummaryInfo { Custom = CustomProperties.Cast<DictionaryEntry>().ToDictionary(e => Convert.ToString(e.Key), e => Convert.ToString(e.Value)), Title = Title, Subject = Subject, Author = Author, Keywords = Keywords, Comments = Comments };
    }

    public partial class Database
    {
        DatabaseSummaryInfo summary = new DatabaseSummaryInfo();
        public DatabaseSummaryInfo SummaryInfo { get => summary; set => summary = value ?? new DatabaseSummaryInfo(); }

        /// <summary>Adds the named linetype from a .lin file ("*NAME,description" then "A,dash,..."); * loads them all.</summary>
        public void LoadLineTypeFile(string name, string fileName)
        {
            var path = File.Exists(fileName) ? fileName : HostApplicationServices.Current.FindFile(fileName, this, FindFileHint.Default);
            var lines = File.ReadAllLines(path);
            var table = Get<LinetypeTable>(LinetypeTableH); bool found = false;
            for (int i = 0; i < lines.Length; i++)
            {
                var l = lines[i].Trim();
                if (!l.StartsWith("*")) continue;
                var head = l.Substring(1).Split(new[] { ',' }, 2); var ltName = head[0].Trim();
                if (name != "*" && !ltName.Equals(name, StringComparison.OrdinalIgnoreCase)) continue;
                found = true;
                if (table.Has(ltName)) throw new AcEx(ErrorStatus.DuplicateRecordName);
                var rec = new LinetypeTableRecord { Name = ltName, AsciiDescription = head.Length > 1 ? head[1].Trim() : "" };
                // Only the line right after the header is read as the pattern here, and bracketed
                // text or shape elements are dropped, so a complex linetype loads as plain dashes;
                // AutoCAD keeps those elements as part of the pattern.
                if (i + 1 < lines.Length && lines[i + 1].Trim().StartsWith("A,", StringComparison.OrdinalIgnoreCase))
                {
                    var dashes = lines[i + 1].Trim().Substring(2).Split(',').Select(x => x.Trim()).Where(x => x.Length > 0 && !x.StartsWith("[")).Select(x => double.Parse(x, CultureInfo.InvariantCulture)).ToList();
                    rec.NumDashes = dashes.Count; rec.PatternLength = dashes.Sum(Math.Abs);
                    for (int k = 0; k < dashes.Count && k < 12; k++) rec.SetDashLengthAt(k, dashes[k]);
                }
                table.AddRecord(rec);
            }
            if (!found) throw new AcEx(ErrorStatus.KeyNotFound, "eUndefinedLineType");
        }

        // ---------- DXF ----------
        /// <summary>Replaces the drawing with the contents of an ASCII DXF file (layers, linetypes, blocks, entities).</summary>
        public void DxfIn(string fileName, string logFileName)
        {
            if (!File.Exists(fileName)) throw new AcEx(ErrorStatus.FileNotFound);
            var pairs = new List<KeyValuePair<int, string>>();
            using (var r = new StreamReader(fileName))
                while (true)
                {
                    var c = r.ReadLine(); var v = r.ReadLine();
                    if (c == null || v == null) break;
                    pairs.Add(new KeyValuePair<int, string>(int.Parse(c.Trim(), CultureInfo.InvariantCulture), v.Trim()));
                }
            Reset();
            var bt = Get<BlockTable>(BlockTableH); var ms = Get<BlockTableRecord>(bt[BlockTableRecord.ModelSpace].H);
            string section = null; BlockTableRecord block = null; int i = 0;
            var pendingInserts = new List<KeyValuePair<BlockReference, string>>();
            while (i < pairs.Count)
            {
                var p = pairs[i];
                if (p.Key == 0 && p.Value == "SECTION") { section = pairs[i + 1].Value; i += 2; continue; }
                if (p.Key == 0 && p.Value == "ENDSEC") { section = null; i++; continue; }
                // $INSBASE is the only header variable this stub reads, while AutoCAD's DXF import
                // reads the other header variables as well.
                if (p.Key == 9 && p.Value == "$INSBASE") { Insbase = new Point3d(D(pairs[i + 1].Value), D(pairs[i + 2].Value), i + 3 < pairs.Count && pairs[i + 3].Key == 30 ? D(pairs[i + 3].Value) : 0); i++; continue; }
                if (p.Key != 0) { i++; continue; }
                var group = new List<KeyValuePair<int, string>>(); string type = p.Value; i++;
                while (i < pairs.Count && pairs[i].Key != 0) group.Add(pairs[i++]);
                string Get1(int code, string def = null) => group.Where(g => g.Key == code).Select(g => g.Value).DefaultIfEmpty(def).First();
                if (section == "TABLES" && type == "LAYER")
                {
                    var name = Get1(2); if (name == null || Get<LayerTable>(LayerTableH).Has(name)) continue;
                    int color = int.Parse(Get1(62, "7"), CultureInfo.InvariantCulture);
                    var rec = new LayerTableRecord { Name = name, Color = Color.FromColorIndex(ColorMethod.ByAci, (short)Math.Abs(color)), IsOff = color < 0, IsFrozen = (int.Parse(Get1(70, "0")) & 1) != 0 };
                    Get<LayerTable>(LayerTableH).AddRecord(rec); continue;
                }
                // A linetype comes in here with only its name and description and no dash pattern,
                // whereas AutoCAD also takes the dash lengths from the LTYPE entry.
                if (section == "TABLES" && type == "LTYPE") { var name = Get1(2); if (name != null && !Get<LinetypeTable>(LinetypeTableH).Has(name)) Get<LinetypeTable>(LinetypeTableH).AddRecord(new LinetypeTableRecord { Name = name, AsciiDescription = Get1(3, "") }); continue; }
                if (section == "BLOCKS" && type == "BLOCK")
                {
                    var name = Get1(2);
                    if (name.StartsWith("*Model_Space", StringComparison.OrdinalIgnoreCase) || name.StartsWith("*Paper_Space", StringComparison.OrdinalIgnoreCase)) { block = null; continue; }
                    block = bt.Has(name) ? Get<BlockTableRecord>(bt[name].H) : null;
                    if (block == null) { block = new BlockTableRecord { Name = name }; bt.AddRecord(block); }
                    block.Origin = new Point3d(D(Get1(10, "0")), D(Get1(20, "0")), D(Get1(30, "0"))); continue;
                }
                if (section == "BLOCKS" && type == "ENDBLK") { block = null; continue; }
                if (section != "ENTITIES" && !(section == "BLOCKS" && block != null)) continue;
                var owner = section == "BLOCKS" ? block : ms;
                if (type == "ATTRIB" || type == "VERTEX" || type == "SEQEND")
                {
                    var last = owner.Entities.Count == 0 ? null : Objects[owner.Entities[owner.Entities.Count - 1]];
                    if (type == "ATTRIB" && last is BlockReference br) { var a = new AttributeReference { Tag = Get1(2, ""), TextString = Get1(1, ""), Position = new Point3d(D(Get1(10, "0")), D(Get1(20, "0")), D(Get1(30, "0"))), Height = D(Get1(40, "0.2")) }; Fill(a, group); br.AttributeCollection.AppendAttribute(a); }
                    if (type == "VERTEX" && last is Polyline2d p2) p2.AppendVertex(new Vertex2d(new Point3d(D(Get1(10, "0")), D(Get1(20, "0")), D(Get1(30, "0"))), D(Get1(42, "0")), 0, 0, 0));
                    if (type == "VERTEX" && last is Polyline3d p3) p3.AppendVertex(new PolylineVertex3d(new Point3d(D(Get1(10, "0")), D(Get1(20, "0")), D(Get1(30, "0")))));
                    continue;
                }
                var e = Make(type, group, Get1);
                if (e == null) continue;
                Fill(e, group);
                foreach (var app in e.XDataItems.Where(t => t.TypeCode == 1001).Select(t => Convert.ToString(t.Value)).ToList())
                    if (!Get<RegAppTable>(RegAppTableH).Has(app)) Get<RegAppTable>(RegAppTableH).AddRecord(new RegAppTableRecord { Name = app });
                if (!Get<LayerTable>(LayerTableH).Has(e.Layer)) Get<LayerTable>(LayerTableH).AddRecord(new LayerTableRecord { Name = e.Layer });
                owner.AppendEntity(e);
                if (e is BlockReference r) pendingInserts.Add(new KeyValuePair<BlockReference, string>(r, Get1(2)));
            }
            foreach (var kv in pendingInserts) if (bt.Has(kv.Value)) kv.Key.BlockTableRecordH = bt[kv.Value].H;
            // The log file gets only a single line naming the input, and any failure to write it
            // is swallowed.
            if (logFileName != null) try { File.WriteAllText(logFileName, "DXF IN " + fileName + "\n"); } catch { }
        }
        /// <summary>Makes this drawing a new default drawing (its objects replaced, the Database object kept).</summary>
        internal void Reset()
        {
            var fresh = new Database(true, true);
            Objects.Clear();
            foreach (var o in fresh.Objects.Values) { o.Db = this; Objects[o.H] = o; }
            NextHandle = fresh.NextHandle; Filename = "";
            foreach (var f in typeof(Database).GetFields(System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Where(f => f.FieldType == typeof(long) && f.Name.EndsWith("H")))
                f.SetValue(this, f.GetValue(fresh));
        }
        static double D(string s) => double.Parse(s, CultureInfo.InvariantCulture);
        static Point3d P(Func<int, string, string> g, int code) => new Point3d(D(g(code, "0")), D(g(code + 10, "0")), D(g(code + 20, "0")));
        static Entity Make(string type, List<KeyValuePair<int, string>> group, Func<int, string, string> g)
        {
            switch (type)
            {
                case "LINE": return new Line(P(g, 10), P(g, 11));
                case "POINT": return new DBPoint(P(g, 10));
                // Group 210 extrusion is not read, so circles, arcs and ellipses always lie on the
                // XY plane here, unlike AutoCAD, which places them on the plane the extrusion
                // gives.
                case "CIRCLE": return new Circle(P(g, 10), Vector3d.ZAxis, D(g(40, "0")));
                case "ARC": return new Arc(P(g, 10), D(g(40, "0")), D(g(50, "0")) * Math.PI / 180, D(g(51, "0")) * Math.PI / 180);
                case "TEXT": return new DBText { Position = P(g, 10), Height = D(g(40, "0.2")), TextString = g(1, ""), Rotation = D(g(50, "0")) * Math.PI / 180, AlignmentPoint = P(g, 11), HorizontalMode = (TextHorizontalMode)int.Parse(g(72, "0")), VerticalMode = (TextVerticalMode)int.Parse(g(73, "0")) };
                case "MTEXT": return new MText { Location = P(g, 10), TextHeight = D(g(40, "0.2")), Contents = string.Concat(group.Where(x => x.Key == 3).Select(x => x.Value)) + g(1, ""), Rotation = D(g(50, "0")) * Math.PI / 180 };
                case "ATTDEF": return new AttributeDefinition { Position = P(g, 10), Height = D(g(40, "0.2")), TextString = g(1, ""), Tag = g(2, ""), Prompt = g(3, ""), Invisible = (int.Parse(g(70, "0")) & 1) != 0, Constant = (int.Parse(g(70, "0")) & 2) != 0, Rotation = D(g(50, "0")) * Math.PI / 180 };
                case "INSERT": return new BlockReference { Position = P(g, 10), ScaleFactors = new Scale3d(D(g(41, "1")), D(g(42, "1")), D(g(43, "1"))), Rotation = D(g(50, "0")) * Math.PI / 180 };
                case "ELLIPSE": return new Ellipse(P(g, 10), Vector3d.ZAxis, P(g, 11).GetAsVector(), D(g(40, "1")), D(g(41, "0")), D(g(42, (2 * Math.PI).ToString(CultureInfo.InvariantCulture))));
                case "SOLID": return new Solid(P(g, 10), P(g, 11), P(g, 12), P(g, 13));
                case "3DFACE": return new Face(P(g, 10), P(g, 11), P(g, 12), P(g, 13), true, true, true, true);
                case "POLYLINE": return (int.Parse(g(70, "0")) & 8) != 0 ? (Entity)new Polyline3d { Closed = (int.Parse(g(70, "0")) & 1) != 0 } : new Polyline2d { Closed = (int.Parse(g(70, "0")) & 1) != 0, Elevation = D(g(30, "0")) };
                case "LWPOLYLINE":
                {
                    var pl = new Polyline { Closed = (int.Parse(g(70, "0")) & 1) != 0, Elevation = D(g(38, "0")) };
                    for (int k = 0; k < group.Count; k++)
                    {
                        if (group[k].Key == 10) pl.AddVertexAt(pl.NumberOfVertices, new Point2d(D(group[k].Value), D(group[k + 1].Value)), 0, 0, 0);
                        if (group[k].Key == 42 && pl.NumberOfVertices > 0) pl.SetBulgeAt(pl.NumberOfVertices - 1, D(group[k].Value));
                    }
                    return pl;
                }
                case "SPLINE":
                {
                    var pts = new List<Point3d>(); int code = group.Any(x => x.Key == 11) ? 11 : 10;
                    for (int k = 0; k < group.Count; k++) if (group[k].Key == code) pts.Add(new Point3d(D(group[k].Value), D(group[k + 1].Value), group[k + 2].Key == code + 20 ? D(group[k + 2].Value) : 0));
                    return new Spline(pts);
                }
            }
            // Any entity type without a case above is dropped from the drawing, while AutoCAD's
            // DXF import reads every entity type of the format.
            return null;
        }
        static void Fill(Entity e, List<KeyValuePair<int, string>> group)
        {
            foreach (var g in group)
            {
                switch (g.Key)
                {
                    case 8: e.Layer = g.Value; break;
                    case 6: e.Linetype = g.Value; break;
                    case 62: e.ColorIndex = int.Parse(g.Value); break;
                    case 60: e.Visible = g.Value.Trim() != "1"; break;
                }
            }
            // XData: 1001 opens an application's group; numbers of the 1010/1040/1070 kinds are typed
            foreach (var g in group.Where(x => x.Key >= 1000))
            {
                object v = g.Value;
                if (g.Key >= 1010 && g.Key <= 1013) v = new Point3d(D(g.Value), 0, 0);
                else if (g.Key >= 1020 && g.Key <= 1033) { var last = e.XDataItems[e.XDataItems.Count - 1]; var p = (Point3d)last.Value; e.XDataItems[e.XDataItems.Count - 1] = new TypedValue(last.TypeCode, g.Key < 1030 ? new Point3d(p.X, D(g.Value), 0) : new Point3d(p.X, p.Y, D(g.Value))); continue; }
                else if (g.Key >= 1040 && g.Key <= 1042) v = D(g.Value);
                else if (g.Key == 1070) v = short.Parse(g.Value);
                else if (g.Key == 1071) v = int.Parse(g.Value);
                e.XDataItems.Add(new TypedValue(g.Key, v));
            }
        }

        /// <summary>Writes the drawing's layers, blocks and entities as an ASCII DXF file.</summary>
        public void DxfOut(string fileName, int precision, DwgVersion version) => DxfOut(fileName, precision, version, false);
        public void DxfOut(string fileName, int precision, bool saveThumbnailImage) => DxfOut(fileName, precision, DwgVersion.Current, saveThumbnailImage);
        /// <summary>
        /// version and saveThumbnailImage are ignored here, so every file has the same minimal
        /// layout and no preview image; AutoCAD writes the DXF in the format of the given version
        /// and can embed a thumbnail.
        /// </summary>
        public void DxfOut(string fileName, int precision, DwgVersion version, bool saveThumbnailImage)
        {
            var sb = new StringBuilder();
            string F(double d) => Math.Round(d, Math.Max(0, Math.Min(15, precision))).ToString(CultureInfo.InvariantCulture);
            void W(int c, object v) => sb.Append(c).Append('\n').Append(v is double d ? F(d) : Convert.ToString(v, CultureInfo.InvariantCulture)).Append('\n');
            void Pt(int c, Point3d p) { W(c, p.X); W(c + 10, p.Y); W(c + 20, p.Z); }
            // Only $INSBASE in the header, a LAYER table, the blocks and the entities are written,
            // with no linetype table, handles or objects section, so the output is far smaller
            // than the DXF AutoCAD writes.
            W(0, "SECTION"); W(2, "HEADER"); W(9, "$INSBASE"); Pt(10, Insbase); W(0, "ENDSEC");
            W(0, "SECTION"); W(2, "TABLES"); W(0, "TABLE"); W(2, "LAYER");
            foreach (var h in Get<LayerTable>(LayerTableH).Records) { var l = Get<LayerTableRecord>(h); if (l.IsErased) continue; W(0, "LAYER"); W(2, l.Name); W(70, l.IsFrozen ? 1 : 0); W(62, l.IsOff ? -l.Color.ColorIndex : l.Color.ColorIndex); }
            W(0, "ENDTAB"); W(0, "ENDSEC");
            void Ent(Entity e)
            {
                var name = e.GetRXClass().DxfName;
                if (e is Polyline3d) name = "POLYLINE";
                W(0, name); W(8, e.Layer); if (!e.Color.IsByLayer) W(62, e.ColorIndex); if (e.Linetype != "ByLayer") W(6, e.Linetype);
                switch (e)
                {
                    case Line l: Pt(10, l.StartPoint); Pt(11, l.EndPoint); break;
                    case Circle c: Pt(10, c.Center); W(40, c.Radius); break;
                    case Arc a: Pt(10, a.Center); W(40, a.Radius); W(50, a.StartAngle * 180 / Math.PI); W(51, a.EndAngle * 180 / Math.PI); break;
                    case DBPoint p: Pt(10, p.Position); break;
                    case AttributeDefinition ad: Pt(10, ad.Position); W(40, ad.Height); W(1, ad.TextString); W(3, ad.Prompt); W(2, ad.Tag); W(70, (ad.Invisible ? 1 : 0) | (ad.Constant ? 2 : 0)); break;
                    case AttributeReference ar: Pt(10, ar.Position); W(40, ar.Height); W(1, ar.TextString); W(2, ar.Tag); break;
                    case DBText t: Pt(10, t.Position); W(40, t.Height); W(1, t.TextString); W(50, t.Rotation * 180 / Math.PI); break;
                    case MText m: Pt(10, m.Location); W(40, m.TextHeight); W(1, m.Contents); break;
                    case Polyline pl: W(90, pl.NumberOfVertices); W(70, pl.Closed ? 1 : 0); W(38, pl.Elevation); for (int k = 0; k < pl.NumberOfVertices; k++) { W(10, pl.GetPoint2dAt(k).X); W(20, pl.GetPoint2dAt(k).Y); if (pl.GetBulgeAt(k) != 0) W(42, pl.GetBulgeAt(k)); } break;
                    case BlockReference br: W(2, br.Name); Pt(10, br.Position); W(41, br.ScaleFactors.X); W(42, br.ScaleFactors.Y); W(43, br.ScaleFactors.Z); W(50, br.Rotation * 180 / Math.PI); if (br.Atts.Count > 0) W(66, 1); break;
                    case Polyline2d p2: W(66, 1); W(70, p2.Closed ? 1 : 0); break;
                    case Polyline3d p3: W(66, 1); W(70, 8 | (p3.Closed ? 1 : 0)); break;
                }
                // An entity type with no case above, such as an ellipse, spline, solid or face,
                // gets only its type, layer, colour and linetype written, while AutoCAD writes all
                // of its geometry.
                foreach (var x in e.XDataItems)
                {
                    if (x.Value is Point3d xp) { W(x.TypeCode, xp.X); W(x.TypeCode + 10, xp.Y); W(x.TypeCode + 20, xp.Z); }
                    else W(x.TypeCode, x.Value);
                }
                if (e is BlockReference b2 && b2.Atts.Count > 0) { foreach (var h in b2.Atts) if (!Objects[h].IsErased) Ent((Entity)Objects[h]); W(0, "SEQEND"); W(8, e.Layer); }
                if (e is Polyline2d q2) { foreach (var v in q2.Verts) { W(0, "VERTEX"); W(8, e.Layer); Pt(10, v.Position); if (v.Bulge != 0) W(42, v.Bulge); } W(0, "SEQEND"); }
                if (e is Polyline3d q3) { foreach (var v in q3.Verts) { W(0, "VERTEX"); W(8, e.Layer); Pt(10, v.Position); W(70, 32); } W(0, "SEQEND"); }
            }
            W(0, "SECTION"); W(2, "BLOCKS");
            foreach (var h in Get<BlockTable>(BlockTableH).Records)
            {
                var b = Get<BlockTableRecord>(h); if (b.IsErased || b.IsLayout) continue;
                W(0, "BLOCK"); W(8, "0"); W(2, b.Name); W(70, 0); Pt(10, b.Origin); W(3, b.Name);
                foreach (var eh in b.Entities) if (!Objects[eh].IsErased) Ent((Entity)Objects[eh]);
                W(0, "ENDBLK"); W(8, "0");
            }
            W(0, "ENDSEC"); W(0, "SECTION"); W(2, "ENTITIES");
            var ms = Get<BlockTableRecord>(Get<BlockTable>(BlockTableH)[BlockTableRecord.ModelSpace].H);
            foreach (var eh in ms.Entities) if (!Objects[eh].IsErased) Ent((Entity)Objects[eh]);
            W(0, "ENDSEC"); W(0, "EOF");
            File.WriteAllText(fileName, sb.ToString());
        }
    }
}
