// Stand-in for AutoCAD's .NET API: Autodesk.AutoCAD.GraphicsInterface and Colors (transient drawing is recorded, not shown).
using System;
using System.Collections.Generic;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Colors;

namespace Autodesk.AutoCAD.GraphicsInterface
{
    public abstract class Drawable : RXObject
    {
        public virtual ObjectId Id => ObjectId.Null;
        public virtual bool IsPersistent => false;
    }

    /// <summary>What a jig or overrule draws: the pieces are kept (Drawn) so a run can be checked.</summary>
    public class Geometry
    {
        internal readonly List<string> Drawn = new List<string>();
        public bool Draw(Drawable d) { Drawn.Add(d.GetType().Name); return true; }
        public bool Polyline(Point3dCollection pts, Vector3d normal, IntPtr subEntityMarker) { Drawn.Add("polyline " + pts.Count); return true; }
        public bool Polygon(Point3dCollection pts) { Drawn.Add("polygon " + pts.Count); return true; }
        public bool Circle(Point3d center, double radius, Vector3d normal) { Drawn.Add("circle"); return true; }
        public bool CircularArc(Point3d center, double radius, Vector3d normal, Vector3d startVector, double sweepAngle, ArcType arcType) { Drawn.Add("arc"); return true; }
        public bool CircularArc(Point3d start, Point3d point, Point3d end, ArcType arcType) { Drawn.Add("arc"); return true; }
        public bool Text(Point3d position, Vector3d normal, Vector3d direction, double height, double width, double oblique, string message) { Drawn.Add("text " + message); return true; }
        public bool WorldLine(Point3d a, Point3d b) { Drawn.Add("line"); return true; }
        /// <summary>
        /// Pushing and popping do nothing in this stub, so ModelToWorldTransform stays the
        /// identity; AutoCAD stacks the pushed transforms and applies them to later geometry.
        /// </summary>
        public void PushModelTransform(Matrix3d m) { }
        public void PopModelTransform() { }
        public Matrix3d ModelToWorldTransform => Matrix3d.Identity;
    }
    public enum ArcType { ArcSimple = 0, ArcSector = 1, ArcChord = 2 }

    public class SubEntityTraits
    {
        public short Color { get; set; }
        public EntityColor TrueColor { get; set; }
        public ObjectId LayerId { get; set; }
        public ObjectId LineTypeId { get; set; }
        public LineWeight LineWeight { get; set; }
        public FillType FillType { get; set; }
        public Transparency Transparency { get; set; }
    }
    public enum FillType { FillAlways = 1, FillNever = 2 }

    public class WorldDraw
    {
        public Geometry Geometry { get; } = new Geometry();
        public SubEntityTraits SubEntityTraits { get; } = new SubEntityTraits();
        /// <summary>
        /// RegenAbort is always false and IsDragging is always true in this stub, whereas AutoCAD
        /// reports the actual regen and drag state.
        /// </summary>
        public bool RegenAbort => false;
        public bool IsDragging => true;
        public RegenType RegenType => RegenType.StandardDisplay;
    }
    public enum RegenType { StandardDisplay = 2, HideOrShadeCommand = 3, ShadedDisplay = 4 }

    public class ViewportDraw : WorldDraw
    {
        public Viewport Viewport { get; } = new Viewport();
    }
    public class Viewport
    {
        /// <summary>
        /// Always gives 100 by 100 pixels in this stub; AutoCAD's result depends on the point and
        /// the current view.
        /// </summary>
        public Point2d GetNumPixelsInUnitSquare(Point3d p) => new Point2d(100, 100);
        public Vector3d ViewDirection => Vector3d.ZAxis;
        public Point3d CameraLocation => new Point3d(0, 0, 1);
    }

    public class FontDescriptor
    {
        public FontDescriptor() { }
        /// <summary>
        /// The character set and pitch-and-family arguments are dropped here, while AutoCAD's
        /// FontDescriptor keeps them.
        /// </summary>
        public FontDescriptor(string typeFace, bool bold, bool italic, int characterSet, int pitchAndFamily) { TypeFace = typeFace; Bold = bold; Italic = italic; }
        public string TypeFace { get; } = "";
        public bool Bold { get; }
        public bool Italic { get; }
    }


    public class MaterialColor
    {
        public MaterialColor() { }
        public MaterialColor(Method method, double factor, EntityColor color) { ColorMethod = method; Factor = factor; Color = color; }
        public Method ColorMethod { get; }
        public double Factor { get; } = 1;
        public EntityColor Color { get; }
    }
    public enum Method { UseCurrent = 0, Override = 1 }
    public abstract class MaterialTexture : RXObject { }
    public class ImageFileTexture : MaterialTexture { public string SourceFileName { get; set; } = ""; }
    public class Mapper
    {
        public Mapper() { }
        /// <summary>
        /// The V tiling and auto-transform arguments are ignored here, and U tiling becomes the
        /// only Tiling; AutoCAD's Mapper keeps U and V tiling and the auto-transform separately.
        /// </summary>
        public Mapper(Projection projection, Tiling uTiling, Tiling vTiling, AutoTransform autoTransform, Matrix3d transform) { Projection = projection; Tiling = uTiling; Transform = transform; }
        public Projection Projection { get; }
        public Tiling Tiling { get; }
        public Matrix3d Transform { get; } = Matrix3d.Identity;
    }
    public enum Projection { InheritProjection = 0, Planar = 1, Box = 2, Cylinder = 3, Sphere = 4 }
    public enum Tiling { InheritTiling = 0, Tile = 1, Crop = 2, Clamp = 3, Mirror = 4 }
    public enum AutoTransform { InheritAutoTransform = 0, None = 1, TransformObject = 2, TransformObjectCenter = 3 }
    public enum Source { Scene = 0, File = 1, Procedural = 2 }
    public class MaterialMap
    {
        public MaterialMap() { }
        public MaterialMap(Source source, MaterialTexture texture, double blendFactor, Mapper mapper) { Source = source; Texture = texture; BlendFactor = blendFactor; Mapper = mapper; }
        public Source Source { get; }
        public MaterialTexture Texture { get; }
        public double BlendFactor { get; } = 1;
        public Mapper Mapper { get; }
    }
    public class MaterialDiffuseComponent
    {
        public MaterialDiffuseComponent() { }
        public MaterialDiffuseComponent(MaterialColor color, MaterialMap map) { Color = color; Map = map; }
        public MaterialColor Color { get; }
        public MaterialMap Map { get; }
    }
    public class MaterialSpecularComponent
    {
        public MaterialSpecularComponent() { }
        public MaterialSpecularComponent(MaterialColor color, MaterialMap map, double gloss) { Color = color; Map = map; Gloss = gloss; }
        public MaterialColor Color { get; }
        public MaterialMap Map { get; }
        public double Gloss { get; }
    }
    public class MaterialOpacityComponent
    {
        public MaterialOpacityComponent() { }
        public MaterialOpacityComponent(double percentage, MaterialMap map) { Percentage = percentage; Map = map; }
        public double Percentage { get; } = 1;
        public MaterialMap Map { get; }
    }
    public class MaterialRefractionComponent
    {
        public MaterialRefractionComponent() { }
        public MaterialRefractionComponent(double index, MaterialMap map) { Index = index; Map = map; }
        public double Index { get; } = 1;
        public MaterialMap Map { get; }
    }

    public abstract class DrawableOverrule : Overrule
    {
        /// <summary>
        /// Returns true without drawing anything; AutoCAD's base implementation passes the call on
        /// to the drawable's own drawing.
        /// </summary>
        public virtual bool WorldDraw(Drawable drawable, WorldDraw wd) => true;
        public virtual void ViewportDraw(Drawable drawable, ViewportDraw vd) { }
        public virtual int SetAttributes(Drawable drawable, DrawableTraits traits) => 0;
        public virtual bool IsApplicable(RXObject overruledSubject) => true;
    }
    public class DrawableTraits { }
}

namespace Autodesk.AutoCAD.Colors
{
    public enum ColorMethod { ByLayer = 192, ByBlock = 193, ByColor = 194, ByAci = 195, ByPen = 196, Foreground = 197, LayerOff = 198, LayerFrozen = 199, None = 200 }

    /// <summary>An entity colour: by layer, by block, an index (ACI) or true colour.</summary>
    public sealed class Color
    {
        static readonly int[] aci = { 0x000000, 0xFF0000, 0xFFFF00, 0x00FF00, 0x00FFFF, 0x0000FF, 0xFF00FF, 0xFFFFFF, 0x808080, 0xC0C0C0 };
        Color(ColorMethod m, short index, System.Drawing.Color value) { ColorMethod = m; ColorIndex = index; ColorValue = value; }
        public ColorMethod ColorMethod { get; }
        public short ColorIndex { get; }
        public System.Drawing.Color ColorValue { get; }
        public byte Red => ColorValue.R;
        public byte Green => ColorValue.G;
        public byte Blue => ColorValue.B;
        public bool IsByLayer => ColorMethod == ColorMethod.ByLayer;
        public bool IsByBlock => ColorMethod == ColorMethod.ByBlock;
        public bool IsByAci => ColorMethod == ColorMethod.ByAci;
        public bool IsByColor => ColorMethod == ColorMethod.ByColor;
        public bool IsForeground => ColorIndex == 7;
        public string ColorName => ColorNameForDisplay;
        public string ColorNameForDisplay => IsByLayer ? "BYLAYER" : IsByBlock ? "BYBLOCK" : IsByAci ? (ColorIndex >= 1 && ColorIndex <= 7 ? new[] { "", "red", "yellow", "green", "cyan", "blue", "magenta", "white" }[ColorIndex] : ColorIndex.ToString()) : Red + "," + Green + "," + Blue;
        public EntityColor EntityColor => new EntityColor(ColorMethod, ColorIndex);
        public static Color FromColorIndex(ColorMethod method, short index)
        {
            if (index == 256) method = ColorMethod.ByLayer; else if (index == 0) method = ColorMethod.ByBlock;
            // The table has only ten entries, so every index past them gets one fixed RGB; AutoCAD
            // maps all 256 index colours.
            int rgb = index >= 0 && index < aci.Length ? aci[index] : 0x808080;
            return new Color(method, index, System.Drawing.Color.FromArgb((rgb >> 16) & 255, (rgb >> 8) & 255, rgb & 255));
        }
        public static Color FromRgb(byte r, byte g, byte b) => new Color(ColorMethod.ByColor, Nearest(r, g, b), System.Drawing.Color.FromArgb(r, g, b));
        public static Color FromColor(System.Drawing.Color c) => FromRgb(c.R, c.G, c.B);
        /// <summary>
        /// Ignores both names and always returns index 7, whereas AutoCAD looks the colour up in
        /// the named colour book.
        /// </summary>
        public static Color FromNames(string colorName, string bookName) => FromColorIndex(ColorMethod.ByAci, 7);
        static short Nearest(byte r, byte g, byte b)
        {
            short best = 7; int bd = int.MaxValue;
            for (short i = 1; i < aci.Length; i++) { int x = aci[i]; int d = Sq(((x >> 16) & 255) - r) + Sq(((x >> 8) & 255) - g) + Sq((x & 255) - b); if (d < bd) { bd = d; best = i; } }
            return best;
        }
        static int Sq(int x) => x * x;
        public override string ToString() => ColorNameForDisplay;
        public override bool Equals(object o) => o is Color c && c.ColorMethod == ColorMethod && c.ColorIndex == ColorIndex && c.ColorValue.ToArgb() == ColorValue.ToArgb();
        public override int GetHashCode() => ColorIndex;
        public static bool operator ==(Color a, Color b) => ReferenceEquals(a, null) ? ReferenceEquals(b, null) : a.Equals(b);
        public static bool operator !=(Color a, Color b) => !(a == b);
    }

    public struct EntityColor
    {
        public EntityColor(ColorMethod method, short index) { ColorMethod = method; ColorIndex = index; }
        public EntityColor(byte r, byte g, byte b) { ColorMethod = ColorMethod.ByColor; ColorIndex = 0; Red = r; Green = g; Blue = b; }
        public ColorMethod ColorMethod { get; }
        public short ColorIndex { get; }
        /// <summary>The RGB of an index colour packed as 0x00RRGGBB.</summary>
        public static int LookUpRgb(byte index) { var c = Color.FromColorIndex(ColorMethod.ByAci, index).ColorValue; return (c.R << 16) | (c.G << 8) | c.B; }
        public byte Red { get; }
        public byte Green { get; }
        public byte Blue { get; }
    }

    public struct Transparency
    {
        public Transparency(byte alpha) { Alpha = alpha; }
        public byte Alpha { get; }
    }
}
