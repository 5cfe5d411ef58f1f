// Stand-in for AutoCAD's .NET API: text, block references and attributes, hatches, regions, solids, viewports, materials.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using AcEx = Autodesk.AutoCAD.Runtime.Exception;

namespace Autodesk.AutoCAD.DatabaseServices
{
    public class DBText : Entity
    {
        string text = "";
        public string TextString { get => text; set => text = value ?? ""; }
        public Point3d Position { get; set; }
        public Point3d AlignmentPoint { get; set; }
        public double Height { get; set; } = 0.2;
        public double Rotation { get; set; }
        public double WidthFactor { get; set; } = 1;
        public double Oblique { get; set; }
        public double Thickness { get; set; }
        public Vector3d Normal { get; set; } = Vector3d.ZAxis;
        public TextHorizontalMode HorizontalMode { get; set; }
        public TextVerticalMode VerticalMode { get; set; }
        public AttachmentPoint Justify { get; set; } = AttachmentPoint.BaseLeft;
        public bool IsMirroredInX { get; set; }
        public bool IsMirroredInY { get; set; }
        public bool IsDefaultAlignment => HorizontalMode == TextHorizontalMode.TextLeft && VerticalMode == TextVerticalMode.TextBase;
        internal long TextStyleH;
        public ObjectId TextStyleId { get => Db?.Id(TextStyleH == 0 ? Db.TextstyleH : TextStyleH) ?? ObjectId.Null; set => TextStyleH = value.H; }
        public string TextStyleName { get => (Db?.Get<TextStyleTableRecord>(TextStyleId.H))?.Name ?? "Standard"; set { if (Db != null) TextStyleH = Db.Get<TextStyleTable>(Db.TextStyleTableH)[value].H; } }
        public ObjectId TextStyle { get => TextStyleId; set => TextStyleId = value; }
        /// <summary>
        /// Does nothing here, so Position is not recomputed from AlignmentPoint, whereas AutoCAD's
        /// AdjustAlignment updates the position to suit the justification.
        /// </summary>
        public void AdjustAlignment(Database db) { }
        internal Point3d Anchor => IsDefaultAlignment ? Position : AlignmentPoint;
        internal override IEnumerable<Point3d> Points()
        {
            // the text's box: character width taken as its height times the width factor
            double w = text.Length * Height * WidthFactor * 0.8;
            var dir = new Vector3d(Math.Cos(Rotation), Math.Sin(Rotation), 0); var up = new Vector3d(-Math.Sin(Rotation), Math.Cos(Rotation), 0);
            var p = Position;
            yield return p; yield return p + dir * w; yield return p + up * Height; yield return p + dir * w + up * Height;
        }
        public override void TransformBy(Matrix3d m)
        {
            var d = new Vector3d(Math.Cos(Rotation), Math.Sin(Rotation), 0).TransformBy(m);
            Position = Position.TransformBy(m); AlignmentPoint = AlignmentPoint.TransformBy(m);
            Height *= m.GetScale(); Rotation = Math.Atan2(d.Y, d.X); if (Rotation < 0) Rotation += 2 * Math.PI;
            Normal = Normal.TransformBy(m).GetNormal();
        }
        public override void Explode(DBObjectCollection set) => throw new AcEx(ErrorStatus.NotApplicable);
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(1, text); yield return new TypedValue(10, Position); yield return new TypedValue(40, Height); yield return new TypedValue(7, TextStyleName); }
    }

    public class MText : Entity
    {
        public string Contents { get; set; } = "";
        /// <summary>The contents without format codes.</summary>
        public string Text => Regex.Replace(Regex.Replace(Contents, @"\\[A-Za-z][^;\\{}]*;|[{}]", ""), @"\\P", "\n");
        public Point3d Location { get; set; }
        public double TextHeight { get; set; } = 0.2;
        public double Width { get; set; }
        public double Height { get; set; }
        public double Rotation { get; set; }
        public Vector3d Normal { get; set; } = Vector3d.ZAxis;
        public Vector3d Direction => new Vector3d(Math.Cos(Rotation), Math.Sin(Rotation), 0);
        public AttachmentPoint Attachment { get; set; } = AttachmentPoint.TopLeft;
        /// <summary>
        /// Height and width are estimated from line and character counts rather than measured from
        /// the font, as AutoCAD measures them.
        /// </summary>
        public double ActualHeight => Text.Split('\n').Length * TextHeight * 1.66;
        public double ActualWidth => Text.Split('\n').Max(l => l.Length) * TextHeight * 0.8;
        public ObjectId TextStyleId { get; set; }
        public double LineSpacingFactor { get; set; } = 1;
        public bool BackgroundFill { get; set; }
        public bool UseBackgroundColor { get; set; }
        internal override IEnumerable<Point3d> Points() { yield return Location; yield return Location + new Vector3d(ActualWidth, -ActualHeight, 0); }
        public override void TransformBy(Matrix3d m) { var d = Direction.TransformBy(m); Location = Location.TransformBy(m); TextHeight *= m.GetScale(); Width *= m.GetScale(); Rotation = Math.Atan2(d.Y, d.X); }
        public override void Explode(DBObjectCollection set)
        {
            int i = 0;
            foreach (var l in Text.Split('\n')) { var t = new DBText { TextString = l, Height = TextHeight, Rotation = Rotation, Position = Location + new Vector3d(0, -TextHeight * (1 + 1.66 * i++), 0) }; t.SetPropertiesFrom(this); set.Add(t); }
        }
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(1, Contents); yield return new TypedValue(10, Location); }
    }

    public class AttributeDefinition : DBText
    {
        public AttributeDefinition() { }
        public AttributeDefinition(Point3d position, string text, string tag, string prompt, ObjectId style) { Position = position; TextString = text; Tag = tag; Prompt = prompt; if (!style.IsNull) TextStyleId = style; }
        public string Tag { get; set; } = "";
        public string Prompt { get; set; } = "";
        public bool Constant { get; set; }
        public bool Invisible { get; set; }
        public bool Verifiable { get; set; }
        public bool Preset { get; set; }
        public bool LockPositionInBlock { get; set; }
        public bool IsMTextAttributeDefinition { get; set; }
        public int FieldLength { get; set; }
        internal override IEnumerable<TypedValue> Dxf() => base.Dxf().Concat(new[] { new TypedValue(2, Tag) });
    }

    public class AttributeReference : DBText
    {
        public AttributeReference() { }
        public AttributeReference(Point3d position, string text, string tag, ObjectId style) { Position = position; TextString = text; Tag = tag; if (!style.IsNull) TextStyleId = style; }
        public string Tag { get; set; } = "";
        public bool Invisible { get; set; }
        public bool IsConstant { get; set; }
        public bool LockPositionInBlock { get; set; }
        public bool IsMTextAttribute { get; set; }
        public int FieldLength { get; set; }
        public MText MTextAttribute { get; set; }
        /// <summary>
        /// Does nothing in this stub, whereas AutoCAD refreshes a multiline attribute from its
        /// MText.
        /// </summary>
        public void UpdateMTextAttribute() { }
        /// <summary>Takes the definition's text, tag and look, placed by the block reference's transform.</summary>
        public void SetAttributeFromBlock(AttributeDefinition def, Matrix3d blockTransform)
        {
            SetPropertiesFrom(def);
            Tag = def.Tag; TextString = def.TextString; Invisible = def.Invisible; IsConstant = def.Constant;
            Height = def.Height; Rotation = def.Rotation; WidthFactor = def.WidthFactor; Oblique = def.Oblique; Position = def.Position; AlignmentPoint = def.AlignmentPoint;
            HorizontalMode = def.HorizontalMode; VerticalMode = def.VerticalMode; Justify = def.Justify; TextStyleH = def.TextStyleH; LockPositionInBlock = def.LockPositionInBlock;
            TransformBy(blockTransform);
        }
        public void SetAttributeFromBlock(Matrix3d blockTransform) { }
        internal override IEnumerable<TypedValue> Dxf() => base.Dxf().Concat(new[] { new TypedValue(2, Tag) });
    }

    public class AttributeCollection : IEnumerable<ObjectId>, IEnumerable
    {
        readonly BlockReference owner;
        internal AttributeCollection(BlockReference o) { owner = o; }
        IEnumerable<ObjectId> Live => owner.Atts.Where(h => owner.Db != null && owner.Db.Objects.TryGetValue(h, out var a) && !a.IsErased).Select(h => owner.Db.Id(h));
        public int Count => Live.Count();
        public ObjectId this[int i] => Live.ElementAt(i);
        public ObjectId AppendAttribute(AttributeReference att)
        {
            if (owner.Db == null) throw new AcEx(ErrorStatus.NotInDatabase);
            owner.Db.AddObject(att, owner.H); owner.Atts.Add(att.H); return att.ObjectId;
        }
        public IEnumerator<ObjectId> GetEnumerator() => Live.ToList().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class DynamicBlockReferenceProperty
    {
        public string PropertyName { get; internal set; }
        public object Value { get; set; }
        public bool ReadOnly => false;
        public string Description => "";
        public object[] GetAllowedValues() => new object[0];
    }
    public class DynamicBlockReferencePropertyCollection : System.Collections.ObjectModel.Collection<DynamicBlockReferenceProperty> { }

    /// <summary>INSERT: a placed block with its transform and attributes.</summary>
    public class BlockReference : Entity
    {
        internal long BlockTableRecordH;
        internal List<long> Atts = new List<long>();
        /// <summary>A copy's own attributes (made by Clone), added to the drawing with it.</summary>
        [NonSerialized] internal List<AttributeReference> AttCopies;
        public BlockReference() { }
        public BlockReference(Point3d position, ObjectId blockTableRecord) { Position = position; BlockTableRecordH = blockTableRecord.H; }
        public Point3d Position { get; set; }
        public double Rotation { get; set; }
        public Scale3d ScaleFactors { get; set; } = new Scale3d(1);
        public Vector3d Normal { get; set; } = Vector3d.ZAxis;
        public ObjectId BlockTableRecord { get => Db?.Id(BlockTableRecordH) ?? ObjectId.Null; set => BlockTableRecordH = value.H; }
        internal BlockTableRecord Definition => Db?.Get<BlockTableRecord>(BlockTableRecordH) ?? HostApplicationServices.WorkingDatabase.Get<BlockTableRecord>(BlockTableRecordH);
        public string Name => Definition?.Name ?? "";
        /// <summary>
        /// Dynamic blocks are not modelled here: this is always false, the property collection is
        /// always empty and the anonymous block is null, whereas AutoCAD reports a dynamic
        /// reference's properties.
        /// </summary>
        public bool IsDynamicBlock => false;
        public ObjectId DynamicBlockTableRecord => BlockTableRecord;
        public ObjectId AnonymousBlockTableRecord => ObjectId.Null;
        public DynamicBlockReferencePropertyCollection DynamicBlockReferencePropertyCollection => new DynamicBlockReferencePropertyCollection();
        public AttributeCollection AttributeCollection => new AttributeCollection(this);
        public Point3d BlockUnit => Point3d.Origin;
        public Scale3d ScaleFactorsForEdit => ScaleFactors;
        /// <summary>
        /// ResetBlock and both ConvertToStaticBlock overloads do nothing here, whereas AutoCAD
        /// resets a dynamic block reference or converts it to a static block.
        /// </summary>
        public void ResetBlock() { }
        public void ConvertToStaticBlock() { }
        public void ConvertToStaticBlock(string name) { }
        public Matrix3d BlockTransform
        {
            get
            {
                var sc = ScaleFactors; var o = Definition?.Origin ?? Point3d.Origin;
                return Matrix3d.Displacement(Position.GetAsVector()) * Matrix3d.PlaneToWorld(Normal) * Matrix3d.Rotation(Rotation, Vector3d.ZAxis, Point3d.Origin)
                    * new Matrix3d(new double[] { sc.X, 0, 0, 0, 0, sc.Y, 0, 0, 0, 0, sc.Z, 0, 0, 0, 0, 1 }) * Matrix3d.Displacement(-o.GetAsVector());
            }
            set
            {
                var x = value.ApplyVector(Vector3d.XAxis); var y = value.ApplyVector(Vector3d.YAxis); var z = value.ApplyVector(Vector3d.ZAxis);
                Position = value.ApplyPoint(Definition?.Origin ?? Point3d.Origin); Normal = z.GetNormal();
                ScaleFactors = new Scale3d(x.Length, y.Length, z.Length * Math.Sign(value.ApplyVectorDet()));
                Rotation = x.AngleOnPlane(new Plane(Point3d.Origin, Normal));
            }
        }
        internal IEnumerable<Entity> Contents() => Definition == null ? Enumerable.Empty<Entity>() : Definition.Entities.Select(h => Definition.Db.Objects[h]).OfType<Entity>().Where(e => !e.IsErased && !(e is AttributeDefinition ad && !ad.Constant));
        internal override Extents3d? ExtentsOrNull()
        {
            var m = BlockTransform; Extents3d? e = null;
            foreach (var en in Contents()) { var x = en.ExtentsOrNull(); if (x == null) continue; var y = x.Value; y.TransformBy(m); if (e == null) e = y; else { var z = e.Value; z.AddExtents(y); e = z; } }
            foreach (var h in Atts) if (Db.Objects.TryGetValue(h, out var a) && !a.IsErased && a is Entity ae) { var x = ae.ExtentsOrNull(); if (x != null) { if (e == null) e = x; else { var z = e.Value; z.AddExtents(x.Value); e = z; } } }
            return e ?? new Extents3d(Position, Position);
        }
        public override void TransformBy(Matrix3d m)
        {
            BlockTransform = m * BlockTransform;
            if (Db != null) foreach (var h in Atts) (Db.Objects[h] as Entity)?.TransformBy(m);
            foreach (var a in AttCopies ?? new List<AttributeReference>()) a.TransformBy(m);
        }
        public override object Clone()
        {
            var c = (BlockReference)base.Clone();
            if (Db != null) { c.Atts = new List<long>(); c.AttCopies = Atts.Where(h => Db.Objects.TryGetValue(h, out var a) && !a.IsErased).Select(h => (AttributeReference)Db.Objects[h].Clone()).ToList(); }
            return c;
        }
        internal override void OnAppended() { foreach (var a in AttCopies ?? new List<AttributeReference>()) AttributeCollection.AppendAttribute(a); AttCopies = null; }
        /// <summary>Copies of the block's entities placed by this reference's transform (attribute references become text).</summary>
        public override void Explode(DBObjectCollection set)
        {
            var m = BlockTransform;
            foreach (var e in Contents()) { var c = (Entity)e.Clone(); c.TransformBy(m); if (c.Layer == "0") c.Layer = Layer; set.Add(c); }
        }
        public void ExplodeToOwnerSpace()
        {
            var set = new DBObjectCollection(); Explode(set);
            var owner = (BlockTableRecord)OwnerObject;
            foreach (DBObject o in set) owner.AppendEntity((Entity)o);
        }
        internal override IEnumerable<long> OwnedHandles() => base.OwnedHandles().Concat(Atts);
        internal override void TranslateIds(Func<long, long> map) { if (BlockTableRecordH != 0) BlockTableRecordH = map(BlockTableRecordH); }
        internal override IEnumerable<Point3d> GripPoints() { yield return Position; }
        internal override IEnumerable<TypedValue> Dxf() { yield return new TypedValue(2, Name); yield return new TypedValue(10, Position); yield return new TypedValue(50, Rotation); yield return new TypedValue(66, Atts.Count > 0 ? 1 : 0); }
    }

    public class MInsertBlock : BlockReference
    {
        public int Columns { get; set; } = 1;
        public int Rows { get; set; } = 1;
    }

    public class HatchLoop
    {
        public HatchLoop(HatchLoopTypes type) { LoopType = type; }
        public HatchLoopTypes LoopType { get; }
        public BulgeVertexCollection Polyline { get; } = new BulgeVertexCollection();
        public bool IsPolyline => Polyline.Count > 0;
        public Curve2dCollection Curves { get; } = new Curve2dCollection();
    }
    public class BulgeVertex
    {
        public BulgeVertex(Point2d v, double bulge) { Vertex = v; Bulge = bulge; }
        public Point2d Vertex { get; set; }
        public double Bulge { get; set; }
    }
    public class BulgeVertexCollection : System.Collections.ObjectModel.Collection<BulgeVertex> { }
    public class Curve2dCollection : System.Collections.ObjectModel.Collection<object> { }

    /// <summary>HATCH: a pattern over loops taken from boundary objects or vertex lists.</summary>
    public class Hatch : Entity
    {
        internal List<HatchLoop> Loops = new List<HatchLoop>();
        public HatchPatternType PatternType { get; private set; }
        public string PatternName { get; private set; } = "SOLID";
        public double PatternScale { get; set; } = 1;
        public double PatternAngle { get; set; }
        public double PatternSpace { get; set; } = 1;
        public bool PatternDouble { get; set; }
        public bool Associative { get; set; }
        public HatchStyle HatchStyle { get; set; }
        public Vector3d Normal { get; set; } = Vector3d.ZAxis;
        public double Elevation { get; set; }
        public int NumberOfLoops => Loops.Count;
        public bool IsSolidFill => PatternName.Equals("SOLID", StringComparison.OrdinalIgnoreCase);
        public void SetHatchPattern(HatchPatternType type, string name) { PatternType = type; PatternName = name; }
        /// <summary>
        /// Each boundary curve is copied into bulge vertices of one polyline loop, with each arc's
        /// bulge taken as the tangent of a quarter of its sweep. The loop keeps no link to the
        /// curves, unlike an associative hatch in AutoCAD.
        /// </summary>
        public void AppendLoop(HatchLoopTypes type, ObjectIdCollection ids)
        {
            var loop = new HatchLoop(type);
            foreach (ObjectId id in ids)
                if (id.GetObject(OpenMode.ForRead) is Curve c)
                    foreach (var s in c.Segs()) loop.Polyline.Add(new BulgeVertex(new Point2d(s.A.X, s.A.Y), s.Arc ? Math.Tan(s.Sweep / 4) : 0));
            Loops.Add(loop);
        }
        public void AppendLoop(HatchLoop loop) => Loops.Add(loop);
        public void AppendLoop(HatchLoopTypes type, Point2dCollection vertices, DoubleCollection bulges)
        { var l = new HatchLoop(type); for (int i = 0; i < vertices.Count; i++) l.Polyline.Add(new BulgeVertex(vertices[i], bulges != null && i < bulges.Count ? bulges[i] : 0)); Loops.Add(l); }
        public HatchLoop GetLoopAt(int i) => Loops[i];
        /// <summary>
        /// Does nothing here, whereas AutoCAD computes the hatch pattern lines.
        /// </summary>
        public void EvaluateHatch(bool underEstimateNumLines) { }
        public double Area => Loops.Sum(l => Math.Abs(Shoelace(l)) * ((l.LoopType & HatchLoopTypes.External) != 0 || Loops.Count == 1 ? 1 : -1));
        static double Shoelace(HatchLoop l) { double a = 0; var p = l.Polyline; for (int i = 0; i < p.Count; i++) { var x = p[i].Vertex; var y = p[(i + 1) % p.Count].Vertex; a += x.X * y.Y - y.X * x.Y; } return a / 2; }
        internal override IEnumerable<Point3d> Points() => Loops.SelectMany(l => l.Polyline).Select(v => new Point3d(v.Vertex.X, v.Vertex.Y, Elevation));
        public override void TransformBy(Matrix3d m)
        { foreach (var l in Loops) foreach (var v in l.Polyline) { var p = new Point3d(v.Vertex.X, v.Vertex.Y, Elevation).TransformBy(m); v.Vertex = new Point2d(p.X, p.Y); } }
    }

    /// <summary>REGION: a closed planar area bounded by a loop of curve pieces.</summary>
    public class Region : Entity
    {
        internal List<Seg> Boundary = new List<Seg>();
        public Region() { }
        public static DBObjectCollection CreateFromCurves(DBObjectCollection curves)
        {
            var res = new DBObjectCollection();
            var open = new List<Seg>();
            foreach (DBObject o in curves)
            {
                if (!(o is Curve c)) continue;
                if (c.Closed) res.Add(new Region { Boundary = c.S });
                else open.AddRange(c.S);
            }
            // chain open pieces end to end into loops
            while (open.Count > 0)
            {
                var loop = new List<Seg> { open[0] }; open.RemoveAt(0);
                bool grown = true;
                while (grown && loop[loop.Count - 1].B.DistanceTo(loop[0].A) > 1e-6)
                {
                    grown = false;
                    for (int i = 0; i < open.Count; i++)
                    {
                        var s = open[i]; var end = loop[loop.Count - 1].B;
                        if (s.A.DistanceTo(end) < 1e-6) { loop.Add(s); open.RemoveAt(i); grown = true; break; }
                        if (s.B.DistanceTo(end) < 1e-6) { loop.Add(Reverse(s)); open.RemoveAt(i); grown = true; break; }
                    }
                }
                if (loop[loop.Count - 1].B.DistanceTo(loop[0].A) <= 1e-6) res.Add(new Region { Boundary = loop });
            }
            if (res.Count == 0) throw new AcEx(ErrorStatus.InvalidInput);
            return res;
        }
        static Seg Reverse(Seg s) => s.Arc ? Seg.ArcOf(s.C, s.R, s.Start + s.Sweep, -s.Sweep, s.N) : Seg.Line(s.B, s.A);
        internal override IEnumerable<Seg> Segs() => Boundary;
        public double Area { get { var pts = Points().ToList(); double a = 0; for (int i = 0; i < pts.Count; i++) { var p = pts[i]; var q = pts[(i + 1) % pts.Count]; a += p.X * q.Y - q.X * p.Y; } return Math.Abs(a / 2); } }
        public double Perimeter => Boundary.Sum(s => s.Length);
        public Vector3d Normal => Vector3d.ZAxis;
        internal Point3d Centroid()
        {
            var pts = Points().ToList(); double a = 0, cx = 0, cy = 0;
            for (int i = 0; i < pts.Count; i++) { var p = pts[i]; var q = pts[(i + 1) % pts.Count]; double f = p.X * q.Y - q.X * p.Y; a += f; cx += (p.X + q.X) * f; cy += (p.Y + q.Y) * f; }
            return a == 0 ? pts.FirstOrDefault() : new Point3d(cx / (3 * a), cy / (3 * a), pts[0].Z);
        }
        public override void TransformBy(Matrix3d m) { Boundary = Boundary.Select(s => s.Transform(m)).ToList(); }
        /// <summary>
        /// A union only appends the other boundary without merging outlines, and subtraction or
        /// intersection only empty the other region; AutoCAD computes the true boolean result.
        /// </summary>
        public void BooleanOperation(BooleanOperationType op, Region other) { if (op == BooleanOperationType.BoolUnite) Boundary.AddRange(other.Boundary); other.Boundary.Clear(); }
        public override void Explode(DBObjectCollection set) { foreach (var s in Boundary) set.Add(s.Arc ? (Entity)Polyline.ArcFrom(s) : new Line(s.A, s.B)); }
        /// <summary>
        /// The origin, xAxis and yAxis arguments are ignored and no moments are computed, whereas
        /// AutoCAD measures the properties in the plane these give.
        /// </summary>
        public AreaProperties AreaProperties(ref Point3d origin, ref Vector3d xAxis, ref Vector3d yAxis) => new AreaProperties { Area = Area, Centroid = new Point2d(Centroid().X, Centroid().Y), Perimeter = Perimeter };
    }
    public struct AreaProperties
    {
        public double Area { get; set; }
        public double Perimeter { get; set; }
        public Point2d Centroid { get; set; }
    }

    public struct Solid3dMassProperties
    {
        public double Volume { get; set; }
        public Point3d Centroid { get; set; }
    }

    /// <summary>3DSOLID kept as an extruded outline (or box): enough for extents, volume and centroid.</summary>
    public class Solid3d : Entity
    {
        internal List<Point3d> Base = new List<Point3d>();
        internal Vector3d Height = new Vector3d(0, 0, 0);
        public Solid3d() { }
        public void CreateBox(double x, double y, double z)
        { Base = new List<Point3d> { new Point3d(-x / 2, -y / 2, -z / 2), new Point3d(x / 2, -y / 2, -z / 2), new Point3d(x / 2, y / 2, -z / 2), new Point3d(-x / 2, y / 2, -z / 2) }; Height = new Vector3d(0, 0, z); }
        /// <summary>
        /// The taperAngle argument is ignored, so the sides stay straight, whereas AutoCAD tapers
        /// them by that angle.
        /// </summary>
        public void Extrude(Region region, double height, double taperAngle) { Base = region.Points().ToList(); Height = region.Normal * height; }
        public void CreateExtrudedSolid(Entity profile, Vector3d direction, SweepOptions options) { Base = profile.Points().ToList(); Height = direction; }
        public void BooleanOperation(BooleanOperationType op, Solid3d other)
        {
            // A union becomes the box around both solids, and other operations only empty the
            // other solid, whereas AutoCAD computes the true solid.
            if (op == BooleanOperationType.BoolUnite) { var e = GeometricExtents; e.AddExtents(other.GeometricExtents); SetBox(e); }
            other.Base.Clear();
        }
        void SetBox(Extents3d e) { var a = e.MinPoint; var b = e.MaxPoint; Base = new List<Point3d> { a, new Point3d(b.X, a.Y, a.Z), new Point3d(b.X, b.Y, a.Z), new Point3d(a.X, b.Y, a.Z) }; Height = new Vector3d(0, 0, b.Z - a.Z); }
        public bool IsNull => Base.Count == 0;
        public void RecordHistory2() { }
        public bool RecordHistory { get; set; }
        public Solid3dMassProperties MassProperties
        {
            get
            {
                var r = new Region { Boundary = Base.Select((p, i) => Seg.Line(p, Base[(i + 1) % Base.Count])).ToList() };
                return new Solid3dMassProperties { Volume = r.Area * Math.Abs(Height.Z), Centroid = r.Centroid() + Height / 2 };
            }
        }
        internal override IEnumerable<Point3d> Points() => Base.Concat(Base.Select(p => p + Height));
        public override void TransformBy(Matrix3d m) { Base = Base.Select(p => p.TransformBy(m)).ToList(); Height = Height.TransformBy(m); }
        /// <summary>
        /// Gives only one region, the base outline, whereas AutoCAD explodes a solid into regions
        /// or bodies for its faces.
        /// </summary>
        public override void Explode(DBObjectCollection set) { var r = new Region { Boundary = Base.Select((p, i) => Seg.Line(p, Base[(i + 1) % Base.Count])).ToList() }; set.Add(r); }
    }
    public class SweepOptions { }

    public class PolyFaceMesh : Entity
    {
        internal List<Point3d> Verts = new List<Point3d>();
        internal override IEnumerable<Point3d> Points() => Verts;
        public override void TransformBy(Matrix3d m) { Verts = Verts.Select(p => p.TransformBy(m)).ToList(); }
    }

    public class Viewport : Entity
    {
        public Point3d CenterPoint { get; set; }
        public double Width { get; set; } = 12;
        public double Height { get; set; } = 9;
        public Point2d ViewCenter { get; set; }
        public double ViewHeight { get; set; } = 9;
        public Point3d ViewTarget { get; set; }
        public Vector3d ViewDirection { get; set; } = Vector3d.ZAxis;
        public double TwistAngle { get; set; }
        public double CustomScale { get; set; } = 1;
        public bool On { get; set; } = true;
        public bool Locked { get; set; }
        public int Number { get; set; } = 1;
        internal override IEnumerable<Point3d> Points() { yield return CenterPoint - new Vector3d(Width / 2, Height / 2, 0); yield return CenterPoint + new Vector3d(Width / 2, Height / 2, 0); }
        public override void TransformBy(Matrix3d m) { CenterPoint = CenterPoint.TransformBy(m); }
    }

    public class Material : DBObject
    {
        public string Name { get; set; } = "";
        public string Description { get; set; } = "";
        public Autodesk.AutoCAD.GraphicsInterface.MaterialDiffuseComponent Diffuse { get; set; }
        public Autodesk.AutoCAD.GraphicsInterface.MaterialSpecularComponent Specular { get; set; }
        public Autodesk.AutoCAD.GraphicsInterface.MaterialOpacityComponent Opacity { get; set; }
        public Autodesk.AutoCAD.GraphicsInterface.MaterialRefractionComponent Refraction { get; set; }
        public Autodesk.AutoCAD.GraphicsInterface.MaterialColor Ambient { get; set; }
        public Autodesk.AutoCAD.GraphicsInterface.MaterialMap Bump { get; set; }
        public Autodesk.AutoCAD.GraphicsInterface.MaterialMap Reflection { get; set; }
        public double Reflectivity { get; set; }
        public double SelfIllumination { get; set; }
        public double Translucence { get; set; }
        public bool TwoSided { get; set; }
        public int Mode { get; set; }
    }
}
