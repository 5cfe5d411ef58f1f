// Stand-in for AutoCAD's .NET API: cloning between drawings (DeepClone, WblockCloneObjects, Insert) and
// Database.SaveAs / ReadDwgFile in the stand-in's own plain text format (not the vendor's file format).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.Serialization;
using System.Text;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using AcEx = Autodesk.AutoCAD.Runtime.Exception;

namespace Autodesk.AutoCAD.DatabaseServices
{
    /// <summary>
    /// Copies objects between drawings and saves or loads a drawing as text. A copy takes along
    /// what the object owns: extension dictionary, block entities, dictionary entries and
    /// attributes. Each source-to-copy pair is recorded in an IdMapping. When the source is another
    /// drawing, the layers, linetypes, text styles, blocks and registered applications it names are
    /// found or cloned by name. Saving writes the database fields and then one line per object.
    /// Loading rebuilds every object before running the deferred actions that fill in handle
    /// references, because a reference may point at an object that comes later in the file.
    /// </summary>
    public enum FileOpenMode { OpenForReadAndAllShare = 3, OpenForReadAndReadShare = 1, OpenForReadAndWriteNoShare = 2, OpenTryForReadShare = 4 }
    public class SecurityParameters { }

    public partial class Database
    {
        // ---------- cloning ----------
        internal SymbolTable TableFor(SymbolTableRecord r)
            => Get<SymbolTable>(r is BlockTableRecord ? BlockTableH : r is LayerTableRecord ? LayerTableH : r is LinetypeTableRecord ? LinetypeTableH : r is TextStyleTableRecord ? TextStyleTableH
                : r is RegAppTableRecord ? RegAppTableH : r is DimStyleTableRecord ? DimStyleTableH : r is ViewTableRecord ? ViewTableH : r is UcsTableRecord ? UcsTableH : ViewportTableH);

        /// <summary>Copies src (from this or another drawing) under the owner in this drawing, with what it owns; records src→copy in the map.</summary>
        internal DBObject CloneInto(DBObject src, long ownerH, IdMapping map, bool primary, DuplicateRecordCloning drc = DuplicateRecordCloning.Ignore)
        {
            map = map ?? new IdMapping();
            map.DestinationDatabase = this;
            if (src.Db != null && map.Contains(src.ObjectId)) return Objects[map[src.ObjectId].Value.H];
            bool foreign = src.Db != this;
            var owner = Get<DBObject>(ownerH);
            if (src is SymbolTableRecord rec && owner is SymbolTable table && table.Has(rec.Name))
            {
                var existing = Objects[table[rec.Name].H];
                if (drc != DuplicateRecordCloning.Replace || !foreign || existing.H == src.H)
                {
                    if (src.Db != null) map.Add(new IdPair(src.ObjectId, existing.ObjectId, false, primary));
                    return existing;
                }
                if (existing is BlockTableRecord eb) { foreach (var h in eb.Entities.ToList()) Objects[h].Erase(); eb.Entities.Clear(); }
            }
            var c = (DBObject)src.Clone();
            if (c is BlockTableRecord cb) { cb.Entities = new List<long>(); cb.LayoutH = 0; }
            if (c is SymbolTable st) st.Records = new List<long>();
            if (c is DBDictionary cd) cd.Entries = new List<KeyValuePair<string, long>>();
            if (c is BlockReference cr) { cr.Atts = new List<long>(); cr.AttCopies = null; }
            if (src is SymbolTableRecord r2 && owner is SymbolTable t2 && t2.Has(r2.Name) && existingRecord(t2, r2.Name) is BlockTableRecord keep)
                c = keep;
            else
            {
                AddObject(c, ownerH);
                switch (owner)
                {
                    case BlockTableRecord b when c is Entity e: b.Entities.Add(c.H); break;
                    case SymbolTable t: t.Records.Add(c.H); break;
                    case DBDictionary d: d.Entries.Add(new KeyValuePair<string, long>((src.OwnerObject as DBDictionary)?.NameAt(src.ObjectId) ?? ("*A" + c.H), c.H)); break;
                    case BlockReference br when c is AttributeReference: br.Atts.Add(c.H); break;
                }
            }
            if (src.Db != null) map.Add(new IdPair(src.ObjectId, c.ObjectId, true, primary));
            // what the object owns comes along
            if (src.ExtDictH != 0 && src.Db.Objects.TryGetValue(src.ExtDictH, out var ext)) { c.ExtDictH = 0; var ce = CloneInto(ext, c.H, map, false); c.ExtDictH = ce.H; }
            if (src is BlockTableRecord sb) foreach (var h in sb.Entities) { var o = src.Db.Objects[h]; if (!o.IsErased) CloneInto(o, c.H, map, false); }
            if (src is DBDictionary sd) foreach (var e in sd.Entries) { var o = src.Db.Objects[e.Value]; if (!o.IsErased) { var x = CloneInto(o, c.H, map, false); var cdict = (DBDictionary)c; cdict.Entries.RemoveAll(k => k.Value == x.H); cdict.Entries.Add(new KeyValuePair<string, long>(e.Key, x.H)); } }
            if (src is BlockReference sr) foreach (var h in sr.Atts) { var o = src.Db.Objects[h]; if (!o.IsErased) CloneInto(o, c.H, map, false); }
            if (c is Polyline2d p2) foreach (var v in p2.Verts) { v.Db = null; v.H = 0; AddObject(v, c.H); }
            if (c is Polyline3d p3) foreach (var v in p3.Verts) { v.Db = null; v.H = 0; AddObject(v, c.H); }
            if (foreign) Translate(c, src.Db, map, drc);
            return c;
        }
        static SymbolTableRecord existingRecord(SymbolTable t, string name) => t.Has(name) ? t.Db.Objects[t[name].H] as SymbolTableRecord : null;

        /// <summary>After a copy from another drawing: the layers, linetypes, styles and blocks it names are brought along.</summary>
        void Translate(DBObject c, Database from, IdMapping map, DuplicateRecordCloning drc)
        {
            if (c is Entity e)
            {
                Bring(from, from.LayerTableH, LayerTableH, e.Layer, map, drc);
                Bring(from, from.LinetypeTableH, LinetypeTableH, e.Linetype, map, drc);
            }
            if (c is LayerTableRecord l) { var lt = from.Get<LinetypeTableRecord>(l.LinetypeH); if (lt != null) l.LinetypeH = Bring(from, from.LinetypeTableH, LinetypeTableH, lt.Name, map, drc); }
            if (c is DBText t && t.TextStyleH != 0) { var ts = from.Get<TextStyleTableRecord>(t.TextStyleH); t.TextStyleH = ts == null ? 0 : Bring(from, from.TextStyleTableH, TextStyleTableH, ts.Name, map, drc); }
            if (c is BlockReference r) { var b = from.Get<BlockTableRecord>(r.BlockTableRecordH); if (b != null) r.BlockTableRecordH = Bring(from, from.BlockTableH, BlockTableH, b.Name, map, drc); }
            foreach (var x in c.XDataItems.Where(x => x.TypeCode == 1001)) Bring(from, from.RegAppTableH, RegAppTableH, Convert.ToString(x.Value), map, drc);
        }
        long Bring(Database from, long fromTable, long toTable, string name, IdMapping map, DuplicateRecordCloning drc)
        {
            var ft = from.Get<SymbolTable>(fromTable); var tt = Get<SymbolTable>(toTable);
            if (tt == null || name == null) return 0;
            if (tt.Has(name)) return tt[name].H;
            if (ft == null || !ft.Has(name)) return 0;
            return CloneInto(from.Objects[ft[name].H], toTable, map, false, drc).H;
        }

        /// <summary>
        /// deferTranslation is ignored here, and references are translated as each object is
        /// copied, whereas in AutoCAD a true value leaves translation for a later call. The
        /// destination is taken from ownerId's drawing, and the database this is called on is not
        /// used.
        /// </summary>
        public void WblockCloneObjects(ObjectIdCollection ids, ObjectId ownerId, IdMapping map, DuplicateRecordCloning drc, bool deferTranslation)
        {
            var db = ownerId.Db;
            foreach (ObjectId id in ids) db.CloneInto(id.Db.Objects[id.H], ownerId.H, map, true, drc);
        }
        /// <summary>
        /// deferTranslation is ignored here, as in WblockCloneObjects. This stub also copies ids
        /// from another drawing, translating their layers, styles and blocks by name. AutoCAD's
        /// deep clone works only within a single drawing.
        /// </summary>
        public void DeepCloneObjects(ObjectIdCollection ids, ObjectId ownerId, IdMapping map, bool deferTranslation)
        {
            foreach (ObjectId id in ids) ownerId.Db.CloneInto(id.Db.Objects[id.H], ownerId.H, map, true);
        }
        /// <summary>
        /// Does nothing in this stub, whereas AutoCAD's AbortDeepClone ends the clone in progress.
        /// </summary>
        public void AbortDeepClone(IdMapping map) { }
        public ObjectId Insert(string blockName, Database source, bool preserveSourceDatabase) => Insert(blockName, blockName, source, preserveSourceDatabase);
        /// <summary>Makes a block of the source drawing's model space (its blocks, layers and styles come along).</summary>
        public ObjectId Insert(string sourceBlockName, string destinationBlockName, Database source, bool preserveSourceDatabase)
        {
            var bt = Get<BlockTable>(BlockTableH);
            if (bt.Has(destinationBlockName)) { var old = Get<BlockTableRecord>(bt[destinationBlockName].H); foreach (var h in old.Entities.ToList()) Objects[h].Erase(); old.Entities.Clear(); }
            var btr = bt.Has(destinationBlockName) ? Get<BlockTableRecord>(bt[destinationBlockName].H) : null;
            if (btr == null) { btr = new BlockTableRecord { Name = destinationBlockName }; bt.AddRecord(btr); }
            btr.Origin = source.Insbase;
            var map = new IdMapping();
            var ms = source.Get<BlockTableRecord>(source.Get<BlockTable>(source.BlockTableH)[BlockTableRecord.ModelSpace].H);
            foreach (var h in ms.Entities) if (!source.Objects[h].IsErased) CloneInto(source.Objects[h], btr.H, map, true);
            return btr.ObjectId;
        }
        /// <summary>Copies the source drawing's model space into this model space, transformed.</summary>
        public void Insert(Matrix3d transform, Database source, bool preserveSourceDatabase)
        {
            var map = new IdMapping();
            var ms = Get<BlockTableRecord>(Get<BlockTable>(BlockTableH)[BlockTableRecord.ModelSpace].H);
            var sms = source.Get<BlockTableRecord>(source.Get<BlockTable>(source.BlockTableH)[BlockTableRecord.ModelSpace].H);
            foreach (var h in sms.Entities) if (!source.Objects[h].IsErased) ((Entity)CloneInto(source.Objects[h], ms.H, map, true)).TransformBy(transform);
        }

        // ---------- the stand-in's drawing file ----------
        const string Magic = "STANDIN-DRAWING 1";
        static readonly HashSet<string> skipDb = new HashSet<string> { "Objects", "tm" };
        public void SaveAs(string fileName, DwgVersion version) => SaveAs(fileName, false, version, null);
        /// <summary>
        /// version, bBakAndRename and security are ignored here, and the file is always written in
        /// the same text layout. AutoCAD writes the DWG release given by version and keeps the
        /// previous file as a .bak when bBakAndRename is true.
        /// </summary>
        public void SaveAs(string fileName, bool bBakAndRename, DwgVersion version, SecurityParameters security)
        {
            BeginSave?.Invoke(this, EventArgs.Empty);
            var sb = new StringBuilder(); sb.Append(Magic).Append('\n');
            sb.Append("DATABASE ").Append(Text.Fields(this, skipDb)).Append('\n');
            foreach (var o in Objects.Values)
                sb.Append("OBJECT ").Append(o.H.ToString(CultureInfo.InvariantCulture)).Append(' ').Append(o.GetType().FullName).Append(' ').Append(Text.Fields(o, null)).Append('\n');
            File.WriteAllText(fileName, sb.ToString());
            Filename = fileName;
            ApplicationServices.SysVars.Values["DBMOD"] = (short)0;
            SaveComplete?.Invoke(this, EventArgs.Empty);
        }
        public void Save() => SaveAs(Filename, DwgVersion.Current);
        /// <summary>
        /// mode is not used and is replaced by FileShare.Read. allowCPConversion and password are
        /// ignored in both overloads, whereas AutoCAD uses the password to open an encrypted
        /// drawing.
        /// </summary>
        public void ReadDwgFile(string fileName, FileOpenMode mode, bool allowCPConversion, string password) => ReadDwgFile(fileName, FileShare.Read, allowCPConversion, password);
        public void ReadDwgFile(string fileName, FileShare share, bool allowCPConversion, string password)
        {
            if (!File.Exists(fileName)) throw new AcEx(ErrorStatus.FileNotFound);
            var lines = File.ReadAllLines(fileName);
            if (lines.Length == 0 || lines[0] != Magic) throw new AcEx(ErrorStatus.BadDwgFile, "eBadDwgFile: not a drawing of this stand-in");
            Objects.Clear();
            var pending = new List<Action>();
            foreach (var line in lines.Skip(1))
            {
                if (line.StartsWith("DATABASE ")) { Text.Read(this, line.Substring(9), skipDb, pending); continue; }
                if (!line.StartsWith("OBJECT ")) continue;
                var parts = line.Split(new[] { ' ' }, 4);
                var type = typeof(Database).Assembly.GetType(parts[2]);
                var o = (DBObject)FormatterServices.GetUninitializedObject(type);
                Text.Read(o, parts.Length > 3 ? parts[3] : "", null, pending);
                o.Db = this; o.H = long.Parse(parts[1], CultureInfo.InvariantCulture);
                Objects[o.H] = o;
            }
            foreach (var a in pending) a();
            Filename = fileName;
        }
        internal DBObject Resolve(long h) => Objects[h];
    }

    /// <summary>Writes an object's fields as text and reads them back: numbers, strings, enums, structs, lists and nested objects.</summary>
    internal static class Text
    {
        static IEnumerable<FieldInfo> FieldsOf(Type t)
        {
            for (; t != null && t != typeof(object); t = t.BaseType)
                foreach (var f in t.GetFields(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.DeclaredOnly))
                    if (!typeof(Delegate).IsAssignableFrom(f.FieldType) && f.Name != "Db" && f.Name != "H" && !f.IsNotSerialized) yield return f;
        }
        internal static string Fields(object o, HashSet<string> skip)
        {
            var sb = new StringBuilder();
            foreach (var f in FieldsOf(o.GetType())) if (skip == null || !skip.Contains(f.Name)) { sb.Append(f.Name).Append('='); Write(sb, f.GetValue(o), f.FieldType); sb.Append(' '); }
            return sb.ToString();
        }
        static void Write(StringBuilder sb, object v, Type declared)
        {
            if (v == null) { sb.Append('~'); return; }
            var t = v.GetType();
            if (t != declared && !(declared.IsGenericType && declared.GetGenericTypeDefinition() == typeof(Nullable<>))) sb.Append('<').Append(t.FullName).Append(t.Assembly == typeof(Text).Assembly || t.Assembly == typeof(object).Assembly ? "" : ", " + t.Assembly.GetName().Name).Append('>');
            if (v is string s) { sb.Append('"').Append(s.Replace("\\", "\\\\").Replace("\"", "\\\"").Replace("\n", "\\n").Replace("\r", "\\r")).Append('"'); return; }
            if (v is double d) { sb.Append(d.ToString("R", CultureInfo.InvariantCulture)); return; }
            if (v is float fl) { sb.Append(fl.ToString("R", CultureInfo.InvariantCulture)); return; }
            if (t.IsPrimitive || t.IsEnum || v is decimal) { sb.Append(Convert.ToString(t.IsEnum ? Convert.ChangeType(v, Enum.GetUnderlyingType(t)) : v, CultureInfo.InvariantCulture)); return; }
            if (v is DBObject dbo && dbo.Db != null && dbo.H != 0) { sb.Append('@').Append(dbo.H); return; }
            if (v is ObjectId id) { sb.Append('#').Append(id.IsNull ? 0 : id.H); return; }
            if (v is System.Drawing.Image img) { using (var ms = new MemoryStream()) { img.Save(ms, System.Drawing.Imaging.ImageFormat.Png); sb.Append('&').Append(Convert.ToBase64String(ms.ToArray())); } return; }
            if (v is IDictionary dict && t.IsGenericType)
            {
                var ga = t.GetGenericArguments();
                sb.Append("%["); foreach (DictionaryEntry e in dict) { Write(sb, e.Key, ga[0]); sb.Append(' '); Write(sb, e.Value, ga[1]); sb.Append(' '); } sb.Append(']'); return;
            }
            if (v is IList list && (t.IsArray || t.IsGenericType))
            {
                var et = t.IsArray ? t.GetElementType() : t.GetGenericArguments()[0];
                sb.Append('['); foreach (var x in list) { Write(sb, x, et); sb.Append(' '); } sb.Append(']'); return;
            }
            sb.Append('{'); foreach (var f in FieldsOf(t)) { Write(sb, f.GetValue(v), f.FieldType); sb.Append(' '); } sb.Append('}');
        }

        internal static void Read(object o, string text, HashSet<string> skip, List<Action> pending)
        {
            int i = 0; var fields = FieldsOf(o.GetType()).ToDictionary(f => f.Name);
            while (true)
            {
                Skip(text, ref i); if (i >= text.Length) break;
                int eq = text.IndexOf('=', i); var name = text.Substring(i, eq - i); i = eq + 1;
                if (!fields.TryGetValue(name, out var f)) { Parse(text, ref i, typeof(object), null, pending, null); continue; }
                var v = Parse(text, ref i, f.FieldType, o, pending, x => f.SetValue(o, x));
                f.SetValue(o, v);
            }
            foreach (var f in FieldsOf(o.GetType())) if (f.GetValue(o) == null && typeof(IList).IsAssignableFrom(f.FieldType) && !f.FieldType.IsArray && skip == null) f.SetValue(o, Activator.CreateInstance(f.FieldType));
        }
        static void Skip(string s, ref int i) { while (i < s.Length && s[i] == ' ') i++; }
        static object Parse(string s, ref int i, Type type, object owner, List<Action> pending, Action<object> later)
        {
            Skip(s, ref i);
            if (s[i] == '~') { i++; return null; }
            if (s[i] == '<') { int e = s.IndexOf('>', i); var name = s.Substring(i + 1, e - i - 1); i = e + 1; type = Type.GetType(name) ?? typeof(Text).Assembly.GetType(name) ?? typeof(System.Drawing.Color).Assembly.GetType(name); }
            if (type.IsGenericType && type.GetGenericTypeDefinition() == typeof(Nullable<>)) type = type.GetGenericArguments()[0];
            char c = s[i];
            if (c == '"')
            {
                var sb = new StringBuilder(); i++;
                while (s[i] != '"') { if (s[i] == '\\') { i++; sb.Append(s[i] == 'n' ? '\n' : s[i] == 'r' ? '\r' : s[i]); } else sb.Append(s[i]); i++; }
                i++; return sb.ToString();
            }
            if (c == '@')
            {
                int st = ++i; while (i < s.Length && char.IsDigit(s[i])) i++;
                long h = long.Parse(s.Substring(st, i - st)); var db = owner as Database ?? (owner as DBObject)?.Db;
                pending.Add(() => later?.Invoke(((owner as DBObject)?.Db ?? owner as Database).Resolve(h)));
                return null;
            }
            if (c == '#' || c == '&')
            {
                int st = ++i; while (i < s.Length && s[i] != ' ' && s[i] != ']' && s[i] != '}') i++;
                var word = s.Substring(st, i - st);
                if (c == '&') return new System.Drawing.Bitmap(new MemoryStream(Convert.FromBase64String(word)));
                long h = long.Parse(word, CultureInfo.InvariantCulture);
                if (h != 0) pending.Add(() => later?.Invoke(new ObjectId((owner as DBObject)?.Db ?? owner as Database, h)));
                return ObjectId.Null;
            }
            if (c == '%')
            {
                i += 2; var ga = type.GetGenericArguments(); var dict = (IDictionary)Activator.CreateInstance(type);
                while (true)
                {
                    Skip(s, ref i); if (s[i] == ']') { i++; break; }
                    var k = Parse(s, ref i, ga[0], owner, pending, null); var v = Parse(s, ref i, ga[1], owner, pending, null); dict[k] = v;
                }
                return dict;
            }
            if (c == '[')
            {
                i++;
                var et = type.IsArray ? type.GetElementType() : type.IsGenericType ? type.GetGenericArguments()[0] : typeof(object);
                var items = new List<object>(); var slots = new List<int>();
                var list = (IList)Activator.CreateInstance(typeof(List<>).MakeGenericType(et));
                while (true)
                {
                    Skip(s, ref i); if (s[i] == ']') { i++; break; }
                    int idx = list.Count; list.Add(et.IsValueType ? Activator.CreateInstance(et) : null);
                    var v = Parse(s, ref i, et, owner, pending, x => list[idx] = x);
                    if (v != null || !et.IsValueType) list[idx] = v;
                }
                if (type.IsArray) { var a = Array.CreateInstance(et, list.Count); list.CopyTo(a, 0); return a; }
                if (type == list.GetType()) return list;
                var target = (IList)Activator.CreateInstance(type); foreach (var x in list) target.Add(x); return target;
            }
            if (c == '{')
            {
                i++; var o = FormatterServices.GetUninitializedObject(type); object box = o;
                foreach (var f in FieldsOf(type))
                {
                    var fv = Parse(s, ref i, f.FieldType, owner, pending, x => f.SetValue(box, x));
                    f.SetValue(box, fv);
                }
                Skip(s, ref i); i++; return box;
            }
            int start = i; while (i < s.Length && s[i] != ' ' && s[i] != ']' && s[i] != '}') i++;
            var tok = s.Substring(start, i - start);
            if (type.IsEnum) return Enum.ToObject(type, long.Parse(tok, CultureInfo.InvariantCulture));
            if (type == typeof(object)) return tok;
            return Convert.ChangeType(tok, type, CultureInfo.InvariantCulture);
        }
    }
}
