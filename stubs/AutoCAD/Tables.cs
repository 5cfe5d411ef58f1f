// Stand-in for AutoCAD's .NET API: the Database, its symbol tables, dictionaries, Xrecords and layouts, over an in-memory drawing.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using AcEx = Autodesk.AutoCAD.Runtime.Exception;

namespace Autodesk.AutoCAD.DatabaseServices
{
    /// <summary>A drawing: its objects by handle, the tables and the named objects dictionary.</summary>
    public partial class Database : RXObject
    {
        internal readonly SortedDictionary<long, DBObject> Objects = new SortedDictionary<long, DBObject>();
        internal long NextHandle = 1;
        internal long BlockTableH, LayerTableH, LinetypeTableH, TextStyleTableH, RegAppTableH, DimStyleTableH, ViewTableH, UcsTableH, ViewportTableH, NodH;
        internal long ClayerH, CeltypeH, TextstyleH, DimstyleH, CurrentSpaceH;
        TransactionManager tm;
        public Database(bool buildDefaultDrawing, bool noDocument)
        {
            tm = new TransactionManager(this);
            if (!buildDefaultDrawing) return;
            NodH = AddObject(new DBDictionary(), 0).H;
            BlockTableH = AddObject(new BlockTable(), 0).H;
            LayerTableH = AddObject(new LayerTable(), 0).H;
            LinetypeTableH = AddObject(new LinetypeTable(), 0).H;
            TextStyleTableH = AddObject(new TextStyleTable(), 0).H;
            RegAppTableH = AddObject(new RegAppTable(), 0).H;
            DimStyleTableH = AddObject(new DimStyleTable(), 0).H;
            ViewTableH = AddObject(new ViewTable(), 0).H;
            UcsTableH = AddObject(new UcsTable(), 0).H;
            ViewportTableH = AddObject(new ViewportTable(), 0).H;
            var bt = (BlockTable)Objects[BlockTableH];
            var ms = new BlockTableRecord { Name = BlockTableRecord.ModelSpace };
            bt.AddRecord(ms); CurrentSpaceH = ms.H;
            var ps = new BlockTableRecord { Name = BlockTableRecord.PaperSpace };
            bt.AddRecord(ps);
            ClayerH = ((LayerTable)Objects[LayerTableH]).AddRecord(new LayerTableRecord { Name = "0" }).H();
            var lt = (LinetypeTable)Objects[LinetypeTableH];
            lt.AddRecord(new LinetypeTableRecord { Name = "ByBlock" }); CeltypeH = lt.AddRecord(new LinetypeTableRecord { Name = "ByLayer" }).H();
            ((LayerTableRecord)Objects[ClayerH]).LinetypeH = lt.AddRecord(new LinetypeTableRecord { Name = "Continuous", AsciiDescription = "Solid line" }).H();
            TextstyleH = ((TextStyleTable)Objects[TextStyleTableH]).AddRecord(new TextStyleTableRecord { Name = "Standard", FileName = "txt" }).H();
            DimstyleH = ((DimStyleTable)Objects[DimStyleTableH]).AddRecord(new DimStyleTableRecord { Name = "Standard" }).H();
            ((RegAppTable)Objects[RegAppTableH]).AddRecord(new RegAppTableRecord { Name = "ACAD" });
            var active = new ViewportTableRecord { Name = "*Active" }; ((ViewportTable)Objects[ViewportTableH]).AddRecord(active);
            var nod = (DBDictionary)Objects[NodH];
            nod.SetAt("ACAD_GROUP", new DBDictionary());
            var layouts = new DBDictionary(); nod.SetAt("ACAD_LAYOUT", layouts);
            nod.SetAt("ACAD_MATERIAL", new DBDictionary());
            var styles = new DBDictionary(); nod.SetAt("ACAD_VISUALSTYLE", styles);
            foreach (var vs in new[] { "2dWireframe", "Wireframe", "Hidden", "Realistic", "Conceptual", "Shaded" }) styles.SetAt(vs, new DBVisualStyle { Description = vs });
            active.VisualStyleId = styles.GetAt("2dWireframe");
            var model = new Layout { LayoutName = "Model", TabOrder = 0 }; layouts.SetAt("Model", model); model.BlockTableRecordH = ms.H; ms.LayoutH = model.H;
            var l1 = new Layout { LayoutName = "Layout1", TabOrder = 1 }; layouts.SetAt("Layout1", l1); l1.BlockTableRecordH = ps.H; ps.LayoutH = l1.H;
        }

        internal DBObject AddObject(DBObject o, long owner)
        {
            if (o.Db != null && o.H != 0) { if (o.Db == this) return o; throw new AcEx(ErrorStatus.AlreadyInDb); }
            o.Db = this; o.H = NextHandle++; o.OwnerH = owner;
            Objects[o.H] = o;
            tm.Created(o);
            return o;
        }
        internal void Remove(DBObject o)
        {
            if (o.OwnerObject is IOwner owner) owner.Forget(o.H);
            Objects.Remove(o.H); o.Db = null; o.H = 0;
        }
        internal T Get<T>(long h) where T : DBObject => h != 0 && Objects.TryGetValue(h, out var o) ? (T)o : null;
        internal ObjectId Id(long h) => h == 0 ? ObjectId.Null : new ObjectId(this, h);
        internal bool RegAppExists(string name) => Get<RegAppTable>(RegAppTableH)?.Has(name) ?? true;
        internal void OnObjectErased(DBObject o, bool erased)
        {
            foreach (var h in o.OwnedHandles().ToList()) if (Objects.TryGetValue(h, out var c) && c.IsErased != erased) c.Erase(erased);
            if (erased) ObjectErased?.Invoke(this, new ObjectErasedEventArgs(o, true));
        }

        public TransactionManager TransactionManager => tm;
        public ObjectId BlockTableId => Id(BlockTableH);
        public ObjectId LayerTableId => Id(LayerTableH);
        public ObjectId LinetypeTableId => Id(LinetypeTableH);
        public ObjectId TextStyleTableId => Id(TextStyleTableH);
        public ObjectId RegAppTableId => Id(RegAppTableH);
        public ObjectId DimStyleTableId => Id(DimStyleTableH);
        public ObjectId ViewTableId => Id(ViewTableH);
        public ObjectId UcsTableId => Id(UcsTableH);
        public ObjectId ViewportTableId => Id(ViewportTableH);
        public ObjectId NamedObjectsDictionaryId => Id(NodH);
        ObjectId NodEntry(string name) { var nod = Get<DBDictionary>(NodH); return nod != null && nod.Contains(name) ? nod.GetAt(name) : ObjectId.Null; }
        public ObjectId LayoutDictionaryId => NodEntry("ACAD_LAYOUT");
        public ObjectId GroupDictionaryId => NodEntry("ACAD_GROUP");
        public ObjectId MaterialDictionaryId => NodEntry("ACAD_MATERIAL");
        public ObjectId VisualStyleDictionaryId => NodEntry("ACAD_VISUALSTYLE");
        public ObjectId Clayer { get => Id(ClayerH); set => ClayerH = value.H; }
        public ObjectId Celtype { get => Id(CeltypeH); set => CeltypeH = value.H; }
        public ObjectId Textstyle { get => Id(TextstyleH); set => TextstyleH = value.H; }
        public ObjectId Dimstyle { get => Id(DimstyleH); set => DimstyleH = value.H; }
        public ObjectId CurrentSpaceId => Id(CurrentSpaceH);
        public ObjectId ByLayerLinetype => Get<LinetypeTable>(LinetypeTableH)["ByLayer"];
        public ObjectId ByBlockLinetype => Get<LinetypeTable>(LinetypeTableH)["ByBlock"];
        public ObjectId ContinuousLinetype => Get<LinetypeTable>(LinetypeTableH)["Continuous"];
        public ObjectId LayerZero => Get<LayerTable>(LayerTableH)["0"];
        public Autodesk.AutoCAD.Colors.Color Cecolor { get; set; } = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByLayer, 256);
        public LineWeight Celweight { get; set; } = LineWeight.ByLayer;
        public double Celtscale { get; set; } = 1;
        public double Ltscale { get; set; } = 1;
        public double Textsize { get; set; } = 0.2;
        public double Dimscale { get; set; } = 1;
        public double Elevation { get; set; }
        public double Thickness { get; set; }
        public bool TileMode { get; set; } = true;
        public bool LineWeightDisplay { get; set; }
        public int Pdmode { get; set; }
        public double Pdsize { get; set; }
        public int Measurement { get; set; }
        public int Lunits { get; set; } = 2;
        public int Luprec { get; set; } = 4;
        public int Aunits { get; set; }
        public int Auprec { get; set; }
        public UnitsValue Insunits { get; set; } = UnitsValue.Inches;
        public Point3d Insbase { get; set; }
        /// <summary>
        /// In this stub this is always the world origin, unlike AutoCAD, which gives the origin of
        /// the current UCS.
        /// </summary>
        public Point3d Ucsorg => Point3d.Origin;
        public Vector3d Ucsxdir => Vector3d.XAxis;
        public Vector3d Ucsydir => Vector3d.YAxis;
        public Point3d Extmin { get; set; }
        public Point3d Extmax { get; set; }
        public Point2d Limmin { get; set; }
        public Point2d Limmax { get; set; } = new Point2d(12, 9);
        public string Filename { get; internal set; } = "";
        public string OriginalFileName => Filename;
        public string ProjectName { get; set; } = "";
        public int MaintenanceReleaseVersion => 0;
        /// <summary>
        /// In this stub this is always the current format, unlike AutoCAD, which reports the
        /// version of the file the drawing was read from.
        /// </summary>
        public DwgVersion OriginalFileVersion => DwgVersion.Current;
        public bool Retain { get; set; }
        /// <summary>
        /// In this stub nothing is loaded and the call always returns true, unlike AutoCAD, which
        /// reads in every object still on disk before closing the input file.
        /// </summary>
        public bool CloseInput(bool closeFile) => true;
        public void UpdateExt(bool doBestFit)
        {
            var ms = Get<BlockTableRecord>(Get<BlockTable>(BlockTableH)[BlockTableRecord.ModelSpace].H);
            Extents3d? e = null;
            foreach (var h in ms.Entities) if (Objects[h] is Entity en && !en.IsErased) { var x = en.ExtentsOrNull(); if (x.HasValue) { if (e == null) e = x; else { var y = e.Value; y.AddExtents(x.Value); e = y; } } }
            if (e.HasValue) { Extmin = e.Value.MinPoint; Extmax = e.Value.MaxPoint; }
        }
        public event ObjectErasedEventHandler ObjectErased;
        public event ObjectEventHandler ObjectAppended;
        public event ObjectEventHandler ObjectModified;
        public event EventHandler BeginSave;
        public event EventHandler SaveComplete;
        internal void OnAppended(DBObject o) => ObjectAppended?.Invoke(this, new ObjectEventArgs(o));

        public ObjectId GetObjectId(bool createIfNotFound, Handle handle, int reserved)
        {
            if (Objects.ContainsKey(handle.Value)) return Id(handle.Value);
            // In this stub the createIfNotFound argument is ignored, so an unknown handle always
            // throws, unlike AutoCAD, which can hand back a new id for it when that argument is
            // true.
            throw new AcEx(ErrorStatus.InvalidInput, "eUnknownHandle");
        }
        public bool TryGetObjectId(Handle handle, out ObjectId id) { id = Objects.ContainsKey(handle.Value) ? Id(handle.Value) : ObjectId.Null; return !id.IsNull; }

        /// <summary>Leaves in the collection only the ids that nothing in the drawing refers to.</summary>
        public void Purge(ObjectIdCollection ids)
        {
            var used = new HashSet<long>();
            foreach (var o in Objects.Values) if (!o.IsErased) o.TranslateIds(h => { used.Add(h); return h; });
            foreach (var o in Objects.Values) if (!o.IsErased && o is Entity e) { var l = Get<LayerTable>(LayerTableH); if (l != null && l.Has(e.Layer)) used.Add(l[e.Layer].H); }
            used.Add(ClayerH); used.Add(CeltypeH); used.Add(TextstyleH); used.Add(DimstyleH);
            foreach (var id in ids.ToList())
            {
                var o = Objects.TryGetValue(id.H, out var x) ? x : null;
                bool keep = o == null || used.Contains(id.H) || (o is SymbolTableRecord r && (r.Name == "0" || r.Name.StartsWith("*") || r.Name == "Continuous" || r.Name == "ByLayer" || r.Name == "ByBlock" || r.Name == "Standard"));
                if (keep) ids.Remove(id);
            }
        }
        /// <summary>
        /// In this stub the body is empty, so the graph is left unchanged, unlike AutoCAD, which
        /// removes from the graph every id that something in the drawing still refers to.
        /// </summary>
        public void Purge(ObjectIdGraph graph) { }

        public void Dispose(bool disposing) => Dispose();
        public override void Dispose() { base.Dispose(); }
    }

    public class ObjectIdGraph { }

    internal interface IOwner { void Forget(long h); }

    public static class SymbolUtilityServices
    {
        public static void ValidateSymbolName(string name, bool allowVerticalBar)
        {
            if (string.IsNullOrEmpty(name) || name.IndexOfAny("<>/\\\":;?*|,=`".ToCharArray()) >= 0 && !(allowVerticalBar && name.IndexOfAny("<>/\\\":;?*,=`".ToCharArray()) < 0))
                throw new AcEx(ErrorStatus.InvalidInput);
        }
        public static ErrorStatus ValidateCompatibleSymbolName(string name, bool isNewName, bool allowVerticalBar, bool isCompatibilityMode)
        { try { ValidateSymbolName(name, allowVerticalBar); return ErrorStatus.OK; } catch (AcEx e) { return e.ErrorStatus; } }
        public static bool IsBlockModelSpaceName(string name) => string.Equals(name, BlockTableRecord.ModelSpace, StringComparison.OrdinalIgnoreCase);
        public static bool IsBlockPaperSpaceName(string name) => name != null && name.StartsWith(BlockTableRecord.PaperSpace, StringComparison.OrdinalIgnoreCase);
        public static ObjectId GetBlockModelSpaceId(Database db) => db.Get<BlockTable>(db.BlockTableH)[BlockTableRecord.ModelSpace];
        public static ObjectId GetBlockPaperSpaceId(Database db) => db.Get<BlockTable>(db.BlockTableH)[BlockTableRecord.PaperSpace];
        public static ObjectId GetLinetypeContinuousId(Database db) => db.ContinuousLinetype;
        public static ObjectId GetLinetypeByLayerId(Database db) => db.ByLayerLinetype;
        public static ObjectId GetLayerZeroId(Database db) => db.LayerZero;
        /// <summary>
        /// In this stub allowVerticalBar is ignored and a vertical bar is always replaced with an
        /// underscore, unlike AutoCAD, which keeps the bar when that argument is true.
        /// </summary>
        public static string RepairSymbolName(string name, bool allowVerticalBar) => new string(name.Select(c => "<>/\\\":;?*|,=`".IndexOf(c) >= 0 ? '_' : c).ToArray());
    }

    internal static class ObjectIdExt { internal static long H(this ObjectId id) => id.H; }

    public abstract class SymbolTable : DBObject, IEnumerable<ObjectId>, IEnumerable, IOwner
    {
        internal List<long> Records = new List<long>();
        SymbolTableRecord Find(string name) => Records.Select(h => Db.Get<SymbolTableRecord>(h)).FirstOrDefault(r => r != null && !r.IsErased && string.Equals(r.Name, name, StringComparison.OrdinalIgnoreCase));
        public bool Has(string name) => name != null && Db != null && Find(name) != null;
        public bool Has(ObjectId id) => id.Db == Db && Records.Contains(id.H) && !Db.Objects[id.H].IsErased;
        public ObjectId this[string name] => Find(name)?.ObjectId ?? throw new AcEx(ErrorStatus.KeyNotFound);
        /// <summary>As in AutoCAD, the table must be open for write (the stand-in's own filling uses AddRecord).</summary>
        public ObjectId Add(SymbolTableRecord record)
        {
            if (Db != null && !WriteOpen) throw new AcEx(ErrorStatus.NotOpenForWrite);
            return AddRecord(record);
        }
        internal ObjectId AddRecord(SymbolTableRecord record)
        {
            if (Db == null) throw new AcEx(ErrorStatus.NotInDatabase);
            if (Has(record.Name)) throw new AcEx(ErrorStatus.DuplicateRecordName);
            Db.AddObject(record, H);
            Records.Add(record.H);
            return record.ObjectId;
        }
        void IOwner.Forget(long h) => Records.Remove(h);
        public SymbolTable IncludingErased => this;
        public IEnumerator<ObjectId> GetEnumerator() => Records.Where(h => Db.Objects.ContainsKey(h) && !Db.Objects[h].IsErased).Select(h => Db.Id(h)).ToList().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
        internal override IEnumerable<long> OwnedHandles() => base.OwnedHandles().Concat(Records);
    }

    public abstract class SymbolTableRecord : DBObject
    {
        string name = "";
        public string Name { get => name; set { name = value; } }
        public bool IsDependent => name.Contains("|");
        /// <summary>
        /// In this stub this is always true, even for a name holding a vertical bar, unlike
        /// AutoCAD, which reports false for a dependent record whose external reference is not
        /// resolved.
        /// </summary>
        public bool IsResolved => true;
        public bool IsRenamable => !(name == "0" || name.StartsWith("*"));
    }

    public class BlockTable : SymbolTable { }
    public class LayerTable : SymbolTable
    {
        public void GenerateUsageData()
        {
            var used = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            foreach (var o in Db.Objects.Values) if (o is Entity e && !e.IsErased) used.Add(e.Layer);
            foreach (var h in Records) { var r = Db.Get<LayerTableRecord>(h); r.used = used.Contains(r.Name) || h == Db.ClayerH; }
        }
    }
    public class LinetypeTable : SymbolTable { }
    public class TextStyleTable : SymbolTable { }
    public class RegAppTable : SymbolTable { }
    public class DimStyleTable : SymbolTable { }
    public class ViewTable : SymbolTable { }
    public class UcsTable : SymbolTable { }
    public class ViewportTable : SymbolTable { }

    public enum LineWeight { ByLineWeightDefault = -3, ByBlock = -2, ByLayer = -1, LineWeight000 = 0, LineWeight005 = 5, LineWeight009 = 9, LineWeight013 = 13, LineWeight015 = 15, LineWeight018 = 18, LineWeight020 = 20, LineWeight025 = 25, LineWeight030 = 30, LineWeight035 = 35, LineWeight040 = 40, LineWeight050 = 50, LineWeight053 = 53, LineWeight060 = 60, LineWeight070 = 70, LineWeight080 = 80, LineWeight090 = 90, LineWeight100 = 100, LineWeight106 = 106, LineWeight120 = 120, LineWeight140 = 140, LineWeight158 = 158, LineWeight200 = 200, LineWeight211 = 211 }

    public class LayerTableRecord : SymbolTableRecord
    {
        internal long LinetypeH;
        internal bool used = true;
        public bool IsOff { get; set; }
        public bool IsFrozen { get; set; }
        public bool IsLocked { get; set; }
        public bool IsHidden { get; set; }
        public bool IsPlottable { get; set; } = true;
        public bool IsReconciled { get; set; } = true;
        public bool ViewportVisibilityDefault { get; set; }
        public bool IsUsed => used;
        public bool IsInUse => used;
        public string Description { get; set; } = "";
        public Autodesk.AutoCAD.Colors.Color Color { get; set; } = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 7);
        public Autodesk.AutoCAD.Colors.Transparency Transparency { get; set; }
        public ObjectId LinetypeObjectId { get => Db?.Id(LinetypeH == 0 ? (Db.Get<LinetypeTable>(Db.LinetypeTableH)?.Has("Continuous") == true ? Db.ContinuousLinetype.H : 0) : LinetypeH) ?? ObjectId.Null; set => LinetypeH = value.H; }
        public LineWeight LineWeight { get; set; } = LineWeight.ByLineWeightDefault;
        public ObjectId MaterialId { get; set; }
        public string PlotStyleName { get; set; } = "Color_7";
        internal override void TranslateIds(Func<long, long> map) { if (LinetypeH != 0) LinetypeH = map(LinetypeH); }
    }

    public class LinetypeTableRecord : SymbolTableRecord
    {
        public string AsciiDescription { get; set; } = "";
        public string Comments { get => AsciiDescription; set => AsciiDescription = value; }
        public double PatternLength { get; set; }
        public int NumDashes { get; set; }
        public bool IsScaledToFit { get; set; }
        double[] dashes = new double[12];
        public double DashLengthAt(int i) => dashes[i];
        public void SetDashLengthAt(int i, double v) { dashes[i] = v; }
    }

    public class TextStyleTableRecord : SymbolTableRecord
    {
        public string FileName { get; set; } = "";
        public string BigFontFileName { get; set; } = "";
        public double TextSize { get; set; }
        public double XScale { get; set; } = 1;
        public double ObliquingAngle { get; set; }
        public double PriorSize { get; set; } = 0.2;
        public bool IsShapeFile { get; set; }
        public bool IsVertical { get; set; }
        public Autodesk.AutoCAD.GraphicsInterface.FontDescriptor Font { get; set; }
    }

    public class RegAppTableRecord : SymbolTableRecord { }
    public class DimStyleTableRecord : SymbolTableRecord
    {
        public double Dimscale { get; set; } = 1;
        public double Dimtxt { get; set; } = 0.18;
        public double Dimasz { get; set; } = 0.18;
    }
    public class UcsTableRecord : SymbolTableRecord
    {
        public Point3d Origin { get; set; }
        public Vector3d XAxis { get; set; } = Vector3d.XAxis;
        public Vector3d YAxis { get; set; } = Vector3d.YAxis;
    }

    public abstract class AbstractViewTableRecord : SymbolTableRecord
    {
        public Point2d CenterPoint { get; set; }
        public double Height { get; set; } = 9;
        public double Width { get; set; } = 12;
        public Point3d Target { get; set; }
        public Vector3d ViewDirection { get; set; } = Vector3d.ZAxis;
        public double ViewTwist { get; set; }
        public double LensLength { get; set; } = 50;
        public bool PerspectiveEnabled { get; set; }
        internal long VisualStyleH;
        public ObjectId VisualStyleId { get => Db?.Id(VisualStyleH) ?? ObjectId.Null; set => VisualStyleH = value.H; }
    }
    public enum OrthographicView { NonOrthoView = 0, TopView = 1, BottomView = 2, FrontView = 3, BackView = 4, LeftView = 5, RightView = 6 }
    public class ViewTableRecord : AbstractViewTableRecord
    {
        public OrthographicView ViewOrthographic => ViewDirection.IsParallelTo(Vector3d.ZAxis) ? (ViewDirection.Z > 0 ? OrthographicView.TopView : OrthographicView.BottomView) : ViewDirection.IsParallelTo(Vector3d.YAxis) ? (ViewDirection.Y < 0 ? OrthographicView.FrontView : OrthographicView.BackView) : ViewDirection.IsParallelTo(Vector3d.XAxis) ? (ViewDirection.X < 0 ? OrthographicView.LeftView : OrthographicView.RightView) : OrthographicView.NonOrthoView;
        public void CopyFrom(ViewTableRecord other) { CenterPoint = other.CenterPoint; Height = other.Height; Width = other.Width; Target = other.Target; ViewDirection = other.ViewDirection; ViewTwist = other.ViewTwist; }
        public bool IsPaperspaceView { get; set; }
    }
    public class ViewportTableRecord : AbstractViewTableRecord
    {
        public Point2d LowerLeftCorner { get; set; }
        public Point2d UpperRightCorner { get; set; } = new Point2d(1, 1);
        public bool GridEnabled { get; set; }
    }

    /// <summary>BLOCK_RECORD: a block definition (or model/paper space) holding its entities in order.</summary>
    public class BlockTableRecord : SymbolTableRecord, IEnumerable<ObjectId>, IEnumerable, IOwner
    {
        public const string ModelSpace = "*Model_Space";
        public const string PaperSpace = "*Paper_Space";
        internal List<long> Entities = new List<long>();
        internal long LayoutH;
        public Point3d Origin { get; set; }
        public string Comments { get; set; } = "";
        public string PathName { get; set; } = "";
        public bool Explodable { get; set; } = true;
        public bool BlockScaling { get; set; }
        public UnitsValue Units { get; set; }
        public bool IsLayout => LayoutH != 0;
        public ObjectId LayoutId { get => Db?.Id(LayoutH) ?? ObjectId.Null; set => LayoutH = value.H; }
        public bool IsAnonymous => Name.StartsWith("*");
        public bool IsFromExternalReference => PathName.Length > 0;
        /// <summary>
        /// In this stub this and the next two flags are always false, unlike AutoCAD, which reports
        /// overlay references, dynamic blocks and unloaded external references.
        /// </summary>
        public bool IsFromOverlayReference => false;
        public bool IsDynamicBlock => false;
        public bool IsUnloaded => false;
        public bool HasAttributeDefinitions => Entities.Any(h => Db.Objects.TryGetValue(h, out var o) && o is AttributeDefinition && !o.IsErased);
        public BlockTableRecord IncludingErased => this;
        public ObjectId AppendEntity(Entity entity)
        {
            if (Db == null) throw new AcEx(ErrorStatus.NotInDatabase);
            Db.AddObject(entity, H);
            Entities.Add(entity.H);
            entity.TakeCurrentLayer();
            entity.OnAppended();
            Db.OnAppended(entity);
            return entity.ObjectId;
        }
        void IOwner.Forget(long h) => Entities.Remove(h);
        public IEnumerator<ObjectId> GetEnumerator() => Entities.Where(h => Db.Objects.ContainsKey(h) && !Db.Objects[h].IsErased).Select(h => Db.Id(h)).ToList().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
        public ObjectIdCollection GetBlockReferenceIds(bool directOnly, bool forceValidity)
            => new ObjectIdCollection(Db.Objects.Values.OfType<BlockReference>().Where(r => !r.IsErased && r.BlockTableRecordH == H && r.OwnerH != 0 && !(r is MInsertBlock && false)).Select(r => r.ObjectId).ToArray());
        /// <summary>Moves the entities from their block into this one.</summary>
        public void AssumeOwnershipOf(ObjectIdCollection ids)
        {
            foreach (ObjectId id in ids) { var e = Db.Objects[id.H]; if (e.OwnerObject is IOwner o) o.Forget(id.H); e.OwnerH = H; if (e is Entity) Entities.Add(id.H); }
        }
        public bool HasPreviewIcon => false;
        public System.Drawing.Bitmap PreviewIcon { get; set; }
        /// <summary>
        /// In this stub this is always an empty collection, unlike AutoCAD, which returns the
        /// anonymous blocks made from a dynamic block.
        /// </summary>
        public ObjectIdCollection GetAnonymousBlockIds() => new ObjectIdCollection();
        public void UpdateAnonymousBlocks() { }
        public ObjectId DrawOrderTableId => ObjectId.Null;
        internal override IEnumerable<long> OwnedHandles() => base.OwnedHandles().Concat(Entities);
        internal override void TranslateIds(Func<long, long> map) { if (LayoutH != 0) LayoutH = map(LayoutH); }
    }

    public class DBDictionaryEntry
    {
        public DBDictionaryEntry(string key, ObjectId value) { Key = key; Value = value; }
        public string Key { get; }
        public ObjectId Value { get; }
        public ObjectId m_value => Value;
    }

    /// <summary>DICTIONARY: named entries (case-insensitive) owning the objects set in it.</summary>
    public class DBDictionary : DBObject, IEnumerable<DBDictionaryEntry>, IEnumerable, IOwner
    {
        internal List<KeyValuePair<string, long>> Entries = new List<KeyValuePair<string, long>>();
        int Index(string key) => Entries.FindIndex(e => string.Equals(e.Key, key, StringComparison.OrdinalIgnoreCase) && Db.Objects.TryGetValue(e.Value, out var o) && !o.IsErased);
        public int Count => Entries.Count(e => Db.Objects.TryGetValue(e.Value, out var o) && !o.IsErased);
        public bool TreatElementsAsHard { get; set; }
        public DuplicateRecordCloning MergeStyle2 { get; set; }
        public bool Contains(string key) => Db != null && key != null && Index(key) >= 0;
        public bool Contains(ObjectId id) => Entries.Any(e => e.Value == id.H);
        public ObjectId GetAt(string key) { int i = Index(key); if (i < 0) throw new AcEx(ErrorStatus.KeyNotFound); return Db.Id(Entries[i].Value); }
        public string NameAt(ObjectId id) => Entries.FirstOrDefault(e => e.Value == id.H).Key;
        public ObjectId SetAt(string key, DBObject value)
        {
            if (Db == null) throw new AcEx(ErrorStatus.NotInDatabase);
            if (value.Db == null) Db.AddObject(value, H); else value.OwnerH = H;
            int i = Entries.FindIndex(e => string.Equals(e.Key, key, StringComparison.OrdinalIgnoreCase));
            if (i >= 0) { if (Entries[i].Value != value.H && Db.Objects.TryGetValue(Entries[i].Value, out var old) && !old.IsErased) old.Erase(); Entries[i] = new KeyValuePair<string, long>(key, value.H); }
            else Entries.Add(new KeyValuePair<string, long>(key, value.H));
            return value.ObjectId;
        }
        public ObjectId Remove(string key) { int i = Index(key); if (i < 0) throw new AcEx(ErrorStatus.KeyNotFound); var h = Entries[i].Value; Entries.RemoveAt(i); return Db.Id(h); }
        public void Remove(ObjectId id) { int i = Entries.FindIndex(e => e.Value == id.H); if (i < 0) throw new AcEx(ErrorStatus.KeyNotFound); Entries.RemoveAt(i); }
        public bool SetName(string oldName, string newName) { int i = Index(oldName); if (i < 0) return false; Entries[i] = new KeyValuePair<string, long>(newName, Entries[i].Value); return true; }
        void IOwner.Forget(long h) => Entries.RemoveAll(e => e.Value == h);
        public DbDictionaryEnumerator GetEnumerator() => new DbDictionaryEnumerator(Entries.Where(e => Db.Objects.TryGetValue(e.Value, out var o) && !o.IsErased).Select(e => new DBDictionaryEntry(e.Key, Db.Id(e.Value))).ToList());
        IEnumerator<DBDictionaryEntry> IEnumerable<DBDictionaryEntry>.GetEnumerator() => GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
        internal override IEnumerable<long> OwnedHandles() => base.OwnedHandles().Concat(Entries.Select(e => e.Value));
    }

    public class DbDictionaryEnumerator : IEnumerator<DBDictionaryEntry>, IDictionaryEnumerator
    {
        readonly List<DBDictionaryEntry> items; int i = -1;
        internal DbDictionaryEnumerator(List<DBDictionaryEntry> items) { this.items = items; }
        public DBDictionaryEntry Current => items[i];
        object IEnumerator.Current => Current;
        public string Key => Current.Key;
        public ObjectId Value => Current.Value;
        object IDictionaryEnumerator.Key => Key;
        object IDictionaryEnumerator.Value => Value;
        public DictionaryEntry Entry => new DictionaryEntry(Key, Value);
        public bool MoveNext() => ++i < items.Count;
        public void Reset() => i = -1;
        public void Dispose() { }
    }

    /// <summary>A visual style named in the visual style dictionary.</summary>
    public class DBVisualStyle : DBObject
    {
        public string Description { get; set; } = "";
    }

    public class Xrecord : DBObject
    {
        internal List<TypedValue> DataItems = new List<TypedValue>();
        /// <summary>A value under a 16-bit group code (60-79, 170-179, 270-289, 370-389, 400-409) is kept as an Int16, as AutoCAD keeps it: one out of its range throws.</summary>
        public ResultBuffer Data { get => DataItems.Count == 0 ? null : new ResultBuffer(DataItems.ToArray()); set => DataItems = value == null ? new List<TypedValue>() : value.Items.Select(t => Is16Bit(t.TypeCode) ? new TypedValue(t.TypeCode, Convert.ToInt16(t.Value)) : t).ToList(); }
        static bool Is16Bit(int c) => (c >= 60 && c <= 79) || (c >= 170 && c <= 179) || (c >= 270 && c <= 289) || (c >= 370 && c <= 389) || (c >= 400 && c <= 409);
        public bool XlateReferences { get; set; } = true;
        public Xrecord() { }
    }

    public class Group : DBObject
    {
        internal List<long> Members = new List<long>();
        public string Name { get; set; } = "";
        public string Description { get; set; } = "";
        public bool Selectable { get; set; } = true;
        public void Append(ObjectId id) => Members.Add(id.H);
        public void Append(ObjectIdCollection ids) { foreach (ObjectId i in ids) Members.Add(i.H); }
        public ObjectId[] GetAllEntityIds() => Members.Select(h => Db.Id(h)).ToArray();
        public int NumEntities => Members.Count;
    }

    public class Layout : PlotSettings
    {
        internal long BlockTableRecordH;
        public string LayoutName { get; set; } = "";
        public int TabOrder { get; set; }
        public bool TabSelected { get; set; }
        public ObjectId BlockTableRecordId => Db?.Id(BlockTableRecordH) ?? ObjectId.Null;
        public bool ModelType => LayoutName == "Model";
        public Point2d Limits { get; set; }
        public Extents3d Extents { get; set; }
        public ObjectIdCollection GetViewports() => new ObjectIdCollection(Db.Get<BlockTableRecord>(BlockTableRecordH).Entities.Where(h => Db.Objects[h] is Viewport && !Db.Objects[h].IsErased).Select(h => Db.Id(h)).ToArray());
        /// <summary>
        /// In this stub the body is empty, unlike AutoCAD, which sets up a new layout's default
        /// plot settings and paper space viewport.
        /// </summary>
        public void Initialize() { }
        internal override void TranslateIds(Func<long, long> map) { if (BlockTableRecordH != 0) BlockTableRecordH = map(BlockTableRecordH); }
    }

    public class PlotSettings : DBObject
    {
        public PlotSettings() { }
        /// <summary>
        /// In this stub the modelType argument is ignored, unlike AutoCAD, which uses it to choose
        /// between model and paper space settings.
        /// </summary>
        public PlotSettings(bool modelType) { }
        public string PlotSettingsName { get; set; } = "";
        public string PlotConfigurationName { get; set; } = "None";
        public string CanonicalMediaName { get; set; } = "";
        public string CurrentStyleSheet { get; set; } = "";
        public PlotRotation PlotRotation { get; set; }
        public bool PlotPlotStyles { get; set; } = true;
        /// <summary>
        /// In this stub nothing is copied, unlike AutoCAD, which takes over all the plot settings
        /// of the other object.
        /// </summary>
        public void CopyFrom(DBObject other) { }
    }
    public enum PlotRotation { Degrees000 = 0, Degrees090 = 1, Degrees180 = 2, Degrees270 = 3 }

    public class LayoutManager
    {
        public static LayoutManager Current { get; } = new LayoutManager();
        Database Db => HostApplicationServices.WorkingDatabase;
        DBDictionary Layouts => Db.LayoutDictionaryId.GetObject(OpenMode.ForRead) as DBDictionary;
        public string CurrentLayout
        {
            get => Db.Get<Layout>(Db.Get<BlockTableRecord>(Db.CurrentSpaceH).LayoutH)?.LayoutName ?? "Model";
            set { var l = (Layout)GetLayoutId(value).GetObject(OpenMode.ForRead); Db.CurrentSpaceH = l.BlockTableRecordH; Db.TileMode = l.ModelType; LayoutSwitched?.Invoke(this, EventArgs.Empty); }
        }
        public int LayoutCount => Layouts.Count;
        public ObjectId GetLayoutId(string name) => Layouts.Contains(name) ? Layouts.GetAt(name) : ObjectId.Null;
        public bool LayoutExists(string name) => Layouts.Contains(name);
        public ObjectId CreateLayout(string name)
        {
            var btr = new BlockTableRecord { Name = BlockTableRecord.PaperSpace + Layouts.Count };
            Db.Get<BlockTable>(Db.BlockTableH).AddRecord(btr);
            var l = new Layout { LayoutName = name, TabOrder = Layouts.Count, BlockTableRecordH = btr.H };
            Layouts.SetAt(name, l); btr.LayoutH = l.H;
            return l.ObjectId;
        }
        public void DeleteLayout(string name) { var l = (Layout)GetLayoutId(name).GetObject(OpenMode.ForWrite); l.Erase(); }
        public void RenameLayout(string oldName, string newName) { var id = GetLayoutId(oldName); Layouts.SetName(oldName, newName); ((Layout)id.GetObject(OpenMode.ForWrite)).LayoutName = newName; }
        /// <summary>
        /// In this stub the body is empty and no layout is created, unlike AutoCAD, which adds a
        /// copy of the named layout under the new name.
        /// </summary>
        public void CopyLayout(string name, string newName) { }
        public event EventHandler LayoutSwitched;
    }
}
