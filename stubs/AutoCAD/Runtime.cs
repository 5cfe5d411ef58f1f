// Stand-in for AutoCAD's .NET API: Autodesk.AutoCAD.Runtime (command attributes, errors, run-time classes, converters).
using System;
using System.Collections.Generic;
using System.Globalization;

namespace Autodesk.AutoCAD.Runtime
{
    [Flags]
    public enum CommandFlags
    {
        Modal = 0, Transparent = 1, UsePickSet = 2, Redraw = 4, NoPerspective = 8, NoMultiple = 16, NoTileMode = 32,
        NoPaperSpace = 64, NoOem = 256, Undefined = 512, InProgress = 1024, Defun = 2048, NoNewStack = 65536,
        NoInternalLock = 131072, DocReadLock = 524288, DocExclusiveLock = 1048576, Session = 2097152, Interruptible = 4194304,
        NoHistory = 8388608, NoUndoMarker = 16777216, NoBlockEditor = 33554432, NoActionRecording = 67108864, ActionMacro = 134217728, NoInferConstraint = 1073741824
    }

    [AttributeUsage(AttributeTargets.Method, AllowMultiple = true)]
    public sealed class CommandMethodAttribute : Attribute
    {
        public CommandMethodAttribute(string globalName) { GlobalName = globalName; }
        public CommandMethodAttribute(string globalName, CommandFlags flags) : this(globalName) { Flags = flags; }
        public CommandMethodAttribute(string groupName, string globalName, CommandFlags flags) : this(globalName, flags) { GroupName = groupName; }
        public CommandMethodAttribute(string groupName, string globalName, string localizedNameId, CommandFlags flags) : this(groupName, globalName, flags) { LocalizedNameId = localizedNameId; }
        public CommandMethodAttribute(string groupName, string globalName, string localizedNameId, CommandFlags flags, string helpTopic) : this(groupName, globalName, localizedNameId, flags) { HelpTopic = helpTopic; }
        public string GlobalName { get; }
        public string GroupName { get; }
        public string LocalizedNameId { get; }
        public string HelpTopic { get; }
        public CommandFlags Flags { get; }
    }

    [AttributeUsage(AttributeTargets.Method, AllowMultiple = true)]
    public sealed class LispFunctionAttribute : Attribute
    {
        public LispFunctionAttribute(string globalName) { GlobalName = globalName; }
        public string GlobalName { get; }
    }

    [AttributeUsage(AttributeTargets.Assembly, AllowMultiple = true)]
    public sealed class CommandClassAttribute : Attribute
    {
        public CommandClassAttribute(Type type) { Type = type; }
        public Type Type { get; }
    }

    [AttributeUsage(AttributeTargets.Assembly, AllowMultiple = true)]
    public sealed class ExtensionApplicationAttribute : Attribute
    {
        public ExtensionApplicationAttribute(Type type) { Type = type; }
        public Type Type { get; }
    }

    public interface IExtensionApplication
    {
        void Initialize();
        void Terminate();
    }

    public enum ErrorStatus
    {
        OK = 0, NotImplementedYet = 1, NotApplicable = 3, InvalidInput = 4, OutOfMemory = 7, InvalidKey = 8, KeyNotFound = 33,
        DuplicateKey = 34, InvalidIndex = 35, DuplicateRecordName = 40, WasErased = 52, NotOpenForWrite = 62, NotOpenForRead = 63,
        InvalidLayer = 78, NullObjectId = 84, AlreadyInDb = 87, NotInDatabase = 89, WasOpenForWrite = 80, OnLockedLayer = 116,
        LockViolation = 114, SelfReference = 124, NoDatabase = 120, FileNotFound = 125, BadDwgFile = 128, InvalidDwgVersion = 130,
        InvalidObjectId = 108, InvalidSymbolTableName = 156, UserBreak = 304, CannotBeErasedByCaller = 82
    }

    public class Exception : System.Exception
    {
        public Exception() : this(ErrorStatus.NotApplicable) { }
        public Exception(ErrorStatus status) : base("e" + status) { ErrorStatus = status; }
        public Exception(ErrorStatus status, string message) : base(message) { ErrorStatus = status; }
        public ErrorStatus ErrorStatus { get; }
    }

    public enum LispDataType { None = 5000, Double = 5001, Point2d = 5002, Int16 = 5003, Angle = 5004, Text = 5005, ObjectId = 5006, SelectionSet = 5007, Orientation = 5008, Point3d = 5009, Int32 = 5010, Void = 5014, ListBegin = 5016, ListEnd = 5017, DottedPair = 5018, Nil = 5019, T_atom = 5021 }

    public class RXObject : DisposableWrapper
    {
        public static RXClass GetClass(Type type) => RXClass.GetClass(type);
        public virtual RXClass GetRXClass() => RXClass.GetClass(GetType());
    }

    public class DisposableWrapper : IDisposable
    {
        public bool IsDisposed { get; protected set; }
        /// <summary>
        /// AutoCAD returns the address of the wrapped native object; this stub always gives
        /// IntPtr.Zero, and Dispose frees nothing and only sets IsDisposed.
        /// </summary>
        public virtual IntPtr UnmanagedObject => IntPtr.Zero;
        public virtual void Dispose() { IsDisposed = true; }
    }

    /// <summary>Run-time class of a database object: its class name and DXF name.</summary>
    public sealed class RXClass
    {
        static readonly Dictionary<Type, RXClass> classes = new Dictionary<Type, RXClass>();
        static readonly Dictionary<string, string> dxfNames = new Dictionary<string, string> {
            { "Line", "LINE" }, { "Polyline", "LWPOLYLINE" }, { "Polyline2d", "POLYLINE" }, { "Polyline3d", "POLYLINE" }, { "Circle", "CIRCLE" },
            { "Arc", "ARC" }, { "DBText", "TEXT" }, { "MText", "MTEXT" }, { "BlockReference", "INSERT" }, { "AttributeReference", "ATTRIB" },
            { "AttributeDefinition", "ATTDEF" }, { "Hatch", "HATCH" }, { "Solid3d", "3DSOLID" }, { "Region", "REGION" }, { "DBPoint", "POINT" },
            { "Ellipse", "ELLIPSE" }, { "Spline", "SPLINE" }, { "Xrecord", "XRECORD" }, { "DBDictionary", "DICTIONARY" }, { "Face", "3DFACE" },
            { "Solid", "SOLID" }, { "Viewport", "VIEWPORT" }, { "Layout", "LAYOUT" }, { "LayerTableRecord", "LAYER" }, { "BlockTableRecord", "BLOCK_RECORD" },
            { "RotatedDimension", "DIMENSION" }, { "AlignedDimension", "DIMENSION" }, { "Leader", "LEADER" }, { "Material", "MATERIAL" }, { "Group", "GROUP" },
            { "PolyFaceMesh", "POLYLINE" }, { "SubDMesh", "MESH" }, { "Table", "ACAD_TABLE" }, { "Vertex2d", "VERTEX" }, { "PolylineVertex3d", "VERTEX" } };
        RXClass(Type t, RXClass parent) { Type = t; MyParent = parent; }
        public Type Type { get; }
        public RXClass MyParent { get; }
        public string Name => Type.Name == "DBText" ? "AcDbText" : Type.Name == "DBPoint" ? "AcDbPoint" : Type.Name == "DBDictionary" ? "AcDbDictionary" : Type.Name == "DBObject" ? "AcDbObject" : "AcDb" + Type.Name;
        public string DxfName => dxfNames.TryGetValue(Type.Name, out var n) ? n : Type.Name.ToUpperInvariant();
        public string AppName => "ObjectDBX Classes";
        public static RXClass GetClass(Type type)
        {
            if (type == null) return null;
            lock (classes)
                if (!classes.TryGetValue(type, out var c))
                    classes[type] = c = new RXClass(type, type.BaseType == typeof(object) ? null : GetClass(type.BaseType));
            return classes[type];
        }
        public bool IsDerivedFrom(RXClass other) => other != null && (other.Type == Type || Type.IsSubclassOf(other.Type));
        public override string ToString() => Name;
    }

    /// <summary>Overrules: registered drawers are kept; the stand-in draws nothing.</summary>
    public abstract class Overrule : RXObject
    {
        internal static readonly List<KeyValuePair<RXClass, Overrule>> Registered = new List<KeyValuePair<RXClass, Overrule>>();
        public static bool Overruling { get; set; }
        /// <summary>
        /// The last argument is ignored here, so an overrule is always appended, unlike AutoCAD,
        /// which can place it first or last.
        /// </summary>
        public static void AddOverrule(RXClass targetClass, Overrule overrule, bool last) => Registered.Add(new KeyValuePair<RXClass, Overrule>(targetClass, overrule));
        public static void RemoveOverrule(RXClass targetClass, Overrule overrule) => Registered.RemoveAll(x => x.Key == targetClass && x.Value == overrule);
        /// <summary>
        /// These filters have empty bodies in this stub, so setting one does not narrow which
        /// objects the overrule covers, as it does in AutoCAD.
        /// </summary>
        public void SetXDataFilter(string appName) { }
        public void SetIdFilter(Autodesk.AutoCAD.DatabaseServices.ObjectId[] ids) { }
        public void SetCustomFilter() { }
    }

    public enum DistanceUnitFormat { Current = -1, Scientific = 1, Decimal = 2, Engineering = 3, Architectural = 4, Fractional = 5 }
    public enum AngularUnitFormat { Current = -1, Degrees = 0, DegreesMinutesSeconds = 1, Gradians = 2, Radians = 3, Surveyor = 4 }

    /// <summary>Distance and angle text conversions (decimal units and degrees; feet-inch text is read too).</summary>
    public static class Converter
    {
        public static string DistanceToString(double value, DistanceUnitFormat format, int precision)
        {
            if (format == DistanceUnitFormat.Architectural)
            {
                double inches = Math.Abs(value); int feet = (int)(inches / 12); inches -= feet * 12;
                return (value < 0 ? "-" : "") + (feet > 0 ? feet + "'-" : "") + Math.Round(inches, Math.Max(precision, 0)).ToString(CultureInfo.InvariantCulture) + "\"";
            }
            // AutoCAD takes Current and a negative precision from the drawing's unit settings.
            // This stub writes decimal with four places instead, so 2.5 gives 2.5000. Scientific,
            // Engineering and Fractional come out the same way.
            return value.ToString("F" + (precision < 0 ? 4 : precision), CultureInfo.InvariantCulture);
        }
        public static string DistanceToString(double value) => DistanceToString(value, DistanceUnitFormat.Current, -1);
        public static double StringToDistance(string text, DistanceUnitFormat format)
        {
            text = text.Trim();
            var m = System.Text.RegularExpressions.Regex.Match(text, "^(-?)(?:(\\d+(?:\\.\\d+)?)')?\\s*-?\\s*(?:(\\d+(?:\\.\\d+)?)(?:\\s+(\\d+)/(\\d+))?|(\\d+)/(\\d+))?\"?$");
            if (m.Success && (text.Contains("'") || text.Contains("\"") || text.Contains("/")))
            {
                double v = (m.Groups[2].Success ? double.Parse(m.Groups[2].Value, CultureInfo.InvariantCulture) * 12 : 0)
                    + (m.Groups[3].Success ? double.Parse(m.Groups[3].Value, CultureInfo.InvariantCulture) : 0)
                    + (m.Groups[4].Success ? double.Parse(m.Groups[4].Value) / double.Parse(m.Groups[5].Value) : 0)
                    + (m.Groups[6].Success ? double.Parse(m.Groups[6].Value) / double.Parse(m.Groups[7].Value) : 0);
                return m.Groups[1].Value == "-" ? -v : v;
            }
            if (double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out var d)) return d;
            throw new Exception(ErrorStatus.InvalidInput);
        }
        public static double StringToDistance(string text) => StringToDistance(text, DistanceUnitFormat.Current);
        /// <summary>
        /// Current gives whole degrees here, not the drawing's angle settings, so Math.PI/2 gives
        /// 90; every format but Radians is written as decimal degrees.
        /// </summary>
        public static string AngleToString(double radians, AngularUnitFormat format, int precision)
            => format == AngularUnitFormat.Radians ? radians.ToString("F" + (precision < 0 ? 4 : precision), CultureInfo.InvariantCulture) + "r"
             : (radians * 180 / Math.PI).ToString("F" + (precision < 0 ? 0 : precision), CultureInfo.InvariantCulture);
        public static string AngleToString(double radians) => AngleToString(radians, AngularUnitFormat.Current, -1);
        public static double StringToAngle(string text, AngularUnitFormat format)
        {
            text = text.Trim().TrimEnd('d', '°');
            if (text.EndsWith("r")) return double.Parse(text.TrimEnd('r'), CultureInfo.InvariantCulture);
            if (double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out var d)) return d * Math.PI / 180;
            throw new Exception(ErrorStatus.InvalidInput);
        }
        public static double StringToAngle(string text) => StringToAngle(text, AngularUnitFormat.Current);
    }

    /// <summary>Progress shown on the command line.</summary>
    public class ProgressMeter : IDisposable
    {
        int limit, pos;
        /// <summary>
        /// Start, Stop and Dispose do nothing here, and the count kept by SetLimit and
        /// MeterProgress is never shown, whereas AutoCAD shows a progress bar.
        /// </summary>
        public void Start() { }
        public void Start(string text) { ApplicationServices.Session.Write(text + "\n"); }
        public void SetLimit(int max) { limit = max; }
        public void MeterProgress() { pos++; }
        public void Stop() { }
        public void Dispose() { }
    }
}
