// Stand-in for AutoCAD's .NET API: Autodesk.AutoCAD.EditorInput (prompts answered from the host's script, selections with filters, jigs).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;
using Autodesk.AutoCAD.Runtime;

namespace Autodesk.AutoCAD.EditorInput
{
    public enum PromptStatus { None = 5000, Modeless = 5027, Other = 5028, OK = 5100, Keyword = -5005, Cancel = -5002, Error = -5001 }
    public enum CursorType { NotSpecified = -1, Crosshair = 0, RectangularCursor = 1, RubberBand = 2, NoSpecialCursor = 3, TargetBox = 4, CrosshairNoRotate = 5, Invisible = 6, EntitySelect = 7, Parallelogram = 8, EntitySelectNoPersist = 9, PickfirstOrGrips = 10, CrosshairDashed = 11 }
    [Flags] public enum UserInputControls { Default = 0, NoDwgLimitsChecking = 1, NoZeroResponseAccepted = 2, NoNegativeResponseAccepted = 4, DoNotEchoCancelForCtrlC = 8, DoNotUpdateLastPoint = 16, NoDwgLimitsCheck2 = 32, NullResponseAccepted = 64, Accept3dCoordinates = 128, AcceptMouseUpAsPoint = 256, AnyBlankTerminatesInput = 512, InitialBlankTerminatesInput = 1024, AcceptOtherInputString = 2048, GovernedByUCSDetect = 4096, NoZDirectionOrtho = 8192, GovernedByOrthoMode = 16384, UseBasePointElevation = 32768, NoSnapping2 = 65536 }
    public enum SamplerStatus { OK = 0, NoChange = 1, Cancel = -1 }
    public enum DragStatus { Normal = 0, Cancel = -1, Other = 1 }
    [Flags] public enum ObjectSnapMasks { NoSnap = 0, End = 1, Middle = 2, Center = 4, Node = 8, Quadrant = 16, Intersection = 32, Insertion = 64, Perpendicular = 128, Tangent = 256, Near = 512, Quick = 1024, Apparent = 2048, Extension = 4096, Parallel = 8192 }
    public enum SelectionMethod { PickPoint = 1, Window = 2, Crossing = 3, Fence = 4, Unavailable = 0, NonGraphical = -1, SubEntity = 5 }

    public class Keyword
    {
        internal Keyword(string global, string local, string display) { GlobalName = global; LocalName = local; DisplayName = display; }
        public string GlobalName { get; }
        public string LocalName { get; }
        public string DisplayName { get; }
        public bool Enabled { get; set; } = true;
        public bool Visible { get; set; } = true;
        public bool IsReadOnly => false;
    }
    public class KeywordCollection : IEnumerable
    {
        internal readonly List<Keyword> Items = new List<Keyword>();
        public void Add(string global) => Add(global, global, global);
        public void Add(string global, string local) => Add(global, local, local);
        public void Add(string global, string local, string display) => Items.Add(new Keyword(global, local, display));
        public void Add(string global, string local, string display, bool visible, bool enabled) => Items.Add(new Keyword(global, local, display) { Visible = visible, Enabled = enabled });
        public void Clear() => Items.Clear();
        public int Count => Items.Count;
        public Keyword this[int i] => Items[i];
        public string Default { get; set; }
        /// <summary>
        /// showNoDefault is ignored and Default is never shown, so no default keyword is appended
        /// in angle brackets as AutoCAD does when the argument is false.
        /// </summary>
        public string GetDisplayString(bool showNoDefault) => Items.Count == 0 ? "" : "[" + string.Join("/", Items.Where(k => k.Visible).Select(k => k.DisplayName)) + "]";
        public IEnumerator GetEnumerator() => Items.GetEnumerator();
        /// <summary>The keyword that the typed text names (whole name or its start, case-insensitive).</summary>
        internal string Match(string text)
        {
            if (string.IsNullOrEmpty(text)) return null;
            // Only a whole name or a leading part of the local name matches here, while AutoCAD
            // also takes the capital letters inside a keyword, such as X for eXit, as its
            // shortcut.
            var k = Items.FirstOrDefault(x => x.Enabled && (x.LocalName.Equals(text, StringComparison.OrdinalIgnoreCase) || x.GlobalName.Equals(text, StringComparison.OrdinalIgnoreCase)))
                 ?? Items.FirstOrDefault(x => x.Enabled && x.LocalName.StartsWith(text, StringComparison.OrdinalIgnoreCase));
            return k?.GlobalName;
        }
    }

    public abstract class PromptOptions
    {
        protected PromptOptions(string message) { Message = message; }
        protected PromptOptions(string messageAndKeywords, string globalKeywords) { SetMessageAndKeywords(messageAndKeywords, globalKeywords); }
        public string Message { get; set; }
        public KeywordCollection Keywords { get; } = new KeywordCollection();
        public bool AppendKeywordsToMessage { get; set; } = true;
        public bool IsReadOnly => false;
        public void SetMessageAndKeywords(string messageAndKeywords, string globalKeywords)
        {
            Message = messageAndKeywords;
            foreach (var k in (globalKeywords ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries)) Keywords.Add(k);
        }
        internal string Shown => (Message ?? "") + (AppendKeywordsToMessage && Keywords.Count > 0 && !(Message ?? "").Contains("[") ? " " + Keywords.GetDisplayString(true) + ": " : "");
    }
    public abstract class PromptEditorOptions : PromptOptions
    {
        protected PromptEditorOptions(string message) : base(message) { }
        protected PromptEditorOptions(string m, string k) : base(m, k) { }
    }
    public abstract class PromptCornerOptions : PromptEditorOptions
    {
        protected PromptCornerOptions(string message) : base(message) { }
        protected PromptCornerOptions(string m, string k) : base(m, k) { }
        public bool AllowNone { get; set; }
        public bool AllowArbitraryInput { get; set; }
        public Point3d BasePoint { get; set; }
        public bool UseBasePoint { get; set; }
        public bool UseDashedLine { get; set; }
        public bool LimitsChecked { get; set; }
    }
    public class PromptPointOptions : PromptCornerOptions
    {
        public PromptPointOptions(string message) : base(message) { }
        public PromptPointOptions(string messageAndKeywords, string globalKeywords) : base(messageAndKeywords, globalKeywords) { }
    }
    public abstract class PromptNumericalOptions : PromptEditorOptions
    {
        protected PromptNumericalOptions(string message) : base(message) { }
        protected PromptNumericalOptions(string m, string k) : base(m, k) { }
        public bool AllowNone { get; set; }
        public bool AllowZero { get; set; } = true;
        public bool AllowNegative { get; set; } = true;
        public bool AllowArbitraryInput { get; set; }
        public bool UseDefaultValue { get; set; }
    }
    public class PromptDistanceOptions : PromptNumericalOptions
    {
        public PromptDistanceOptions(string message) : base(message) { }
        public PromptDistanceOptions(string m, string k) : base(m, k) { }
        public Point3d BasePoint { get; set; }
        public bool UseBasePoint { get; set; }
        public bool UseDashedLine { get; set; }
        public bool Only2d { get; set; }
        public double DefaultValue { get; set; }
    }
    public class PromptAngleOptions : PromptNumericalOptions
    {
        public PromptAngleOptions(string message) : base(message) { }
        public PromptAngleOptions(string m, string k) : base(m, k) { }
        public Point3d BasePoint { get; set; }
        public bool UseBasePoint { get; set; }
        public bool UseDashedLine { get; set; }
        public double DefaultValue { get; set; }
    }
    public class PromptDoubleOptions : PromptNumericalOptions
    {
        public PromptDoubleOptions(string message) : base(message) { }
        public PromptDoubleOptions(string m, string k) : base(m, k) { }
        public double DefaultValue { get; set; }
    }
    public class PromptIntegerOptions : PromptNumericalOptions
    {
        public PromptIntegerOptions(string message) : base(message) { }
        public PromptIntegerOptions(string m, string k) : base(m, k) { }
        public PromptIntegerOptions(string message, int defaultValue, int lowerLimit, int upperLimit) : base(message) { DefaultValue = defaultValue; LowerLimit = lowerLimit; UpperLimit = upperLimit; }
        public int DefaultValue { get; set; }
        public int LowerLimit { get; set; } = int.MinValue;
        public int UpperLimit { get; set; } = int.MaxValue;
    }
    public class PromptStringOptions : PromptEditorOptions
    {
        public PromptStringOptions(string message) : base(message) { }
        public bool AllowSpaces { get; set; }
        public string DefaultValue { get; set; }
        public bool UseDefaultValue { get; set; }
    }
    public class PromptKeywordOptions : PromptOptions
    {
        public PromptKeywordOptions(string message) : base(message) { }
        public PromptKeywordOptions(string messageAndKeywords, string globalKeywords) : base(messageAndKeywords, globalKeywords) { }
        public bool AllowNone { get; set; }
        public bool AllowArbitraryInput { get; set; }
    }
    public class PromptEntityOptions : PromptEditorOptions
    {
        internal readonly List<Type> Allowed = new List<Type>();
        internal string Reject;
        public PromptEntityOptions(string message) : base(message) { }
        public PromptEntityOptions(string m, string k) : base(m, k) { }
        public bool AllowNone { get; set; }
        public bool AllowObjectOnLockedLayer { get; set; }
        public void SetRejectMessage(string message) { Reject = message; }
        /// <summary>
        /// exactMatch is ignored here, and any subclass of an allowed type is accepted. AutoCAD
        /// accepts only the exact class when exactMatch is true, and it throws unless
        /// SetRejectMessage was called before AddAllowedClass.
        /// </summary>
        public void AddAllowedClass(Type type, bool exactMatch) { Allowed.Add(type); }
        public void RemoveAllowedClass(Type type) { Allowed.Remove(type); }
    }
    public class PromptNestedEntityOptions : PromptEditorOptions
    {
        public PromptNestedEntityOptions(string message) : base(message) { }
        public bool AllowNone { get; set; }
        public Point3d NonInteractivePickPoint { get; set; }
        public bool UseNonInteractivePickPoint { get; set; }
    }
    public class PromptSelectionOptions
    {
        public string MessageForAdding { get; set; }
        public string MessageForRemoval { get; set; }
        public bool SingleOnly { get; set; }
        public bool SinglePickInSpace { get; set; }
        public bool AllowDuplicates { get; set; }
        /// <summary>
        /// Of these options GetSelection reads only the two messages, SingleOnly, AllowDuplicates
        /// and the keywords. The locked-layer, space, sub-selection and aperture flags have no
        /// effect here, while AutoCAD honours them.
        /// </summary>
        public bool RejectObjectsOnLockedLayers { get; set; }
        public bool RejectObjectsFromNonCurrentSpace { get; set; }
        public bool RejectPaperspaceViewport { get; set; }
        public bool AllowSubSelections { get; set; }
        public bool ForceSubSelections { get; set; }
        public bool SelectEverythingInAperture { get; set; }
        public KeywordCollection Keywords { get; } = new KeywordCollection();
        public event SelectionTextInputEventHandler KeywordInput;
        internal bool OnKeyword(string text) { var k = Keywords.Match(text); if (k == null || KeywordInput == null) return false; KeywordInput(this, new SelectionTextInputEventArgs(k)); return true; }
    }
    public class SelectionTextInputEventArgs : EventArgs
    {
        public SelectionTextInputEventArgs(string input) { Input = input; }
        public string Input { get; }
        public void AddObjects(ObjectId[] ids) { Added.AddRange(ids); }
        internal readonly List<ObjectId> Added = new List<ObjectId>();
    }
    public delegate void SelectionTextInputEventHandler(object sender, SelectionTextInputEventArgs e);

    public class PromptResult
    {
        internal PromptResult(PromptStatus status, string text) { Status = status; StringResult = text; }
        public PromptStatus Status { get; }
        public string StringResult { get; }
        public override string ToString() => "(" + Status + "," + StringResult + ")";
    }
    public class PromptPointResult : PromptResult
    {
        internal PromptPointResult(PromptStatus s, string text, Point3d p) : base(s, text) { Value = p; }
        public Point3d Value { get; }
    }
    public class PromptDoubleResult : PromptResult
    {
        internal PromptDoubleResult(PromptStatus s, string text, double v) : base(s, text) { Value = v; }
        public double Value { get; }
    }
    public class PromptIntegerResult : PromptResult
    {
        internal PromptIntegerResult(PromptStatus s, string text, int v) : base(s, text) { Value = v; }
        public int Value { get; }
    }
    public class PromptEntityResult : PromptResult
    {
        internal PromptEntityResult(PromptStatus s, string text, ObjectId id, Point3d p) : base(s, text) { ObjectId = id; PickedPoint = p; }
        public ObjectId ObjectId { get; }
        public Point3d PickedPoint { get; }
    }
    public class PromptNestedEntityResult : PromptEntityResult
    {
        internal PromptNestedEntityResult(PromptStatus s, string text, ObjectId id, Point3d p, ObjectId[] containers, Matrix3d xf) : base(s, text, id, p) { this.containers = containers; Transform = xf; }
        readonly ObjectId[] containers;
        public ObjectId[] GetContainers() => containers;
        public Matrix3d Transform { get; }
    }
    public class PromptSelectionResult
    {
        internal PromptSelectionResult(PromptStatus s, SelectionSet set) { Status = s; Value = set; }
        public PromptStatus Status { get; }
        public SelectionSet Value { get; }
    }

    public class SelectedObject
    {
        internal SelectedObject(ObjectId id, SelectionMethod m) { ObjectId = id; SelectionMethod = m; }
        public ObjectId ObjectId { get; }
        public SelectionMethod SelectionMethod { get; }
        /// <summary>
        /// Always empty here, even when an object was sub-selected; AutoCAD returns the picked
        /// subentities.
        /// </summary>
        public SelectedSubObject[] GetSubentities() => new SelectedSubObject[0];
    }
    public class SelectedSubObject { }

    public class SelectionSet : IEnumerable, IDisposable
    {
        internal readonly List<SelectedObject> Items;
        internal SelectionSet(IEnumerable<SelectedObject> items) { Items = items.ToList(); }
        public static SelectionSet FromObjectIds(ObjectId[] ids) => new SelectionSet(ids.Select(i => new SelectedObject(i, SelectionMethod.NonGraphical)));
        public int Count => Items.Count;
        public SelectedObject this[int i] => Items[i];
        public ObjectId[] GetObjectIds() => Items.Select(i => i.ObjectId).ToArray();
        public IEnumerator GetEnumerator() => Items.GetEnumerator();
        public void CopyTo(SelectedObject[] a, int index) => Items.CopyTo(a, index);
        public void Dispose() { }
    }

    /// <summary>A selection filter of DXF group codes, evaluated against each entity's values.</summary>
    public class SelectionFilter
    {
        readonly TypedValue[] values;
        public SelectionFilter(TypedValue[] values) { this.values = values ?? new TypedValue[0]; }
        public TypedValue[] GetFilter() => values;
        internal bool Matches(Entity e)
        {
            int i = 0;
            return And(e, ref i, null);
        }
        bool And(Entity e, ref int i, string closer)
        {
            bool all = true;
            while (i < values.Length)
            {
                var v = values[i];
                if (v.TypeCode == -4)
                {
                    var op = Convert.ToString(v.Value).Trim().ToLowerInvariant();
                    if (op.EndsWith(">")) { i++; return all; }
                    if (op.StartsWith("<"))
                    {
                        i++;
                        bool r;
                        switch (op)
                        {
                            case "<or": r = Group(e, ref i, false); break;
                            case "<and": r = Group(e, ref i, true); break;
                            case "<not": r = !Group(e, ref i, true); break;
                            case "<xor": r = Xor(e, ref i); break;
                            default: r = Group(e, ref i, true); break;
                        }
                        all &= r; continue;
                    }
                    // a relational operator applies to the next value
                    i++; if (i >= values.Length) break;
                    all &= Test(e, values[i], op); i++; continue;
                }
                all &= Test(e, v, "="); i++;
            }
            return all;
        }
        bool Group(Entity e, ref int i, bool and)
        {
            bool res = and;
            while (i < values.Length)
            {
                var v = values[i];
                if (v.TypeCode == -4 && Convert.ToString(v.Value).Trim().EndsWith(">")) { i++; return res; }
                bool r;
                if (v.TypeCode == -4 && Convert.ToString(v.Value).Trim().StartsWith("<"))
                {
                    var op = Convert.ToString(v.Value).Trim().ToLowerInvariant(); i++;
                    r = op == "<or" ? Group(e, ref i, false) : op == "<not" ? !Group(e, ref i, true) : op == "<xor" ? Xor(e, ref i) : Group(e, ref i, true);
                }
                else if (v.TypeCode == -4) { var op = Convert.ToString(v.Value).Trim(); i++; r = Test(e, values[i], op); i++; }
                else { r = Test(e, v, "="); i++; }
                res = and ? res && r : res || r;
            }
            return res;
        }
        bool Xor(Entity e, ref int i) { int n = 0; while (i < values.Length && !(values[i].TypeCode == -4 && Convert.ToString(values[i].Value).Trim().EndsWith(">"))) { var f = new SelectionFilter(new[] { values[i] }); if (f.Matches(e)) n++; i++; } i++; return n == 1; }

        internal static IEnumerable<TypedValue> Values(Entity e)
        {
            yield return new TypedValue(0, e.GetRXClass().DxfName);
            yield return new TypedValue(100, e.GetRXClass().Name);
            yield return new TypedValue(5, e.Handle.ToString());
            yield return new TypedValue(8, e.Layer);
            yield return new TypedValue(6, e.Linetype);
            yield return new TypedValue(62, (short)e.ColorIndex);
            yield return new TypedValue(67, (short)(e.BlockName.StartsWith("*Paper_Space", StringComparison.OrdinalIgnoreCase) ? 1 : 0));
            var layout = e.Database?.Get<Layout>(e.Database.Get<BlockTableRecord>(e.OwnerId.H)?.LayoutH ?? 0);
            if (layout != null) yield return new TypedValue(410, layout.LayoutName);
            foreach (var t in e.Dxf()) yield return t;
            foreach (var t in e.XDataItems.Where(x => x.TypeCode == 1001)) yield return t;
        }
        static bool Test(Entity e, TypedValue f, string op)
        {
            var vals = Values(e).Where(v => v.TypeCode == f.TypeCode).ToList();
            if (f.TypeCode == -3) return e.XDataItems.Count > 0;
            if (vals.Count == 0) return false;
            foreach (var v in vals)
            {
                if (f.Value is string s && !(v.Value is Point3d)) { if (op == "=" || op == "==" ? Wild(Convert.ToString(v.Value), s) : op == "!=" || op == "/=" || op == "<>" ? !Wild(Convert.ToString(v.Value), s) : false) return true; continue; }
                if (v.Value is Point3d p && f.Value is Point3d q) { if (Compare(p.X, q.X, op) && Compare(p.Y, q.Y, op) && Compare(p.Z, q.Z, op)) return true; continue; }
                try { if (Compare(Convert.ToDouble(v.Value), Convert.ToDouble(f.Value), op)) return true; } catch { }
            }
            return false;
        }
        static bool Compare(double a, double b, string op)
        {
            switch (op) { case "*": return true; case "=": case "==": return Math.Abs(a - b) < 1e-10; case "!=": case "/=": case "<>": return Math.Abs(a - b) >= 1e-10; case "<": return a < b; case "<=": return a <= b; case ">": return a > b; case ">=": return a >= b; case "&": return ((long)a & (long)b) != 0; case "&=": return ((long)a & (long)b) == (long)b; }
            return false;
        }
        /// <summary>Wild-card match: patterns separated by commas, * ? # @ . ~ [..] and ` as escape.</summary>
        internal static bool Wild(string text, string patterns)
        {
            foreach (var pat in Regex.Split(patterns, "(?<!`),"))
            {
                bool not = pat.StartsWith("~"); var p = not ? pat.Substring(1) : pat;
                var rx = new System.Text.StringBuilder("^");
                for (int i = 0; i < p.Length; i++)
                {
                    char c = p[i];
                    if (c == '`' && i + 1 < p.Length) { rx.Append(Regex.Escape(p[++i].ToString())); continue; }
                    switch (c) { case '*': rx.Append(".*"); break; case '?': rx.Append('.'); break; case '#': rx.Append("[0-9]"); break; case '@': rx.Append("[A-Za-z]"); break; case '.': rx.Append("[^A-Za-z0-9]"); break; case '[': int j = p.IndexOf(']', i); if (j > i) { rx.Append("[" + p.Substring(i + 1, j - i - 1).Replace("~", "^") + "]"); i = j; } else rx.Append("\\["); break; default: rx.Append(Regex.Escape(c.ToString())); break; }
                }
                bool m = Regex.IsMatch(text ?? "", rx + "$", RegexOptions.IgnoreCase);
                if (m != not) return true;
            }
            return false;
        }
    }

    public class PointMonitorEventArgs : EventArgs
    {
        internal PointMonitorEventArgs(InputPointContext c) { Context = c; }
        public InputPointContext Context { get; }
        public void AppendToolTipText(string text) { ToolTip += text; }
        internal string ToolTip = "";
        public void AdditionalTooltipText(string text) => AppendToolTipText(text);
    }
    public delegate void PointMonitorEventHandler(object sender, PointMonitorEventArgs e);
    public class PointFilterEventArgs : EventArgs { public InputPointContext Context { get; internal set; } }
    public delegate void PointFilterEventHandler(object sender, PointFilterEventArgs e);

    public class InputPointContext
    {
        /// <summary>
        /// RawPoint, ComputedPoint, LastPoint and ObjectSnappedPoint are all the same scripted
        /// point here, with no snapping or tracking applied as AutoCAD does.
        /// </summary>
        internal InputPointContext(Point3d p, FullSubentityPath[] picked) { RawPoint = p; ComputedPoint = p; LastPoint = p; ObjectSnappedPoint = p; this.picked = picked; }
        readonly FullSubentityPath[] picked;
        public Point3d RawPoint { get; }
        public Point3d ComputedPoint { get; }
        public Point3d LastPoint { get; }
        public Point3d ObjectSnappedPoint { get; }
        public ViewportDraw DrawContext { get; } = new ViewportDraw();
        public FullSubentityPath[] GetPickedEntities() => picked;
        public FullSubentityPath[] GetKeyPointEntities() => new FullSubentityPath[0];
        public bool PointComputed => true;
        public ObjectSnapMasks ObjectSnapMask => (ObjectSnapMasks)Convert.ToInt32(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("OSMODE"));
        public int History => 0;
    }

    /// <summary>The command line of a document: writes to the host, reads its answers from the host's script.</summary>
    public class Editor
    {
        readonly Document doc;
        internal Editor(Document d) { doc = d; }
        public Document Document => doc;
        internal Point3d LastPoint = Point3d.Origin;
        internal ObjectId[] Previous = new ObjectId[0];
        internal ObjectId[] Implied = new ObjectId[0];
        internal void Reset() { LastPoint = Point3d.Origin; Previous = new ObjectId[0]; Implied = new ObjectId[0]; CurrentUserCoordinateSystem = Matrix3d.Identity; }
        public Matrix3d CurrentUserCoordinateSystem { get; set; } = Matrix3d.Identity;
        /// <summary>
        /// These three report fixed values here whatever is running, while in AutoCAD IsQuiescent
        /// is false during a command and IsDragging is true during a drag.
        /// </summary>
        public bool IsQuiescent => true;
        public bool IsDragging => false;
        public bool UseCommandLineInterface => true;
        public ObjectId ActiveViewportId => doc.Database.Get<ViewportTable>(doc.Database.ViewportTableH)["*Active"];
        /// <summary>
        /// Always the null id here, where AutoCAD gives the id of the current viewport.
        /// </summary>
        public ObjectId CurrentViewportObjectId => ObjectId.Null;
        public event PointMonitorEventHandler PointMonitor;
        /// <summary>
        /// Apart from PointMonitor, which GetPoint raises, none of these events is raised anywhere
        /// in this stub, while AutoCAD raises them during input and selection.
        /// </summary>
        public event PointFilterEventHandler PointFilter;
        public event EventHandler EnteringQuiescentState;
        public event EventHandler LeavingQuiescentState;
        public event PromptedForPointEventHandler PromptedForPoint;
        public event SelectionAddedEventHandler SelectionAdded;
        public event PromptSelectionResultEventHandler PromptedForSelection;

        public void WriteMessage(string message) => Session.Write(message ?? "");
        public void WriteMessage(string message, params object[] parameter) => Session.Write(parameter == null || parameter.Length == 0 ? message : string.Format(message, parameter));
        /// <summary>
        /// Regen and UpdateScreen do nothing here, where AutoCAD redraws the display.
        /// </summary>
        public void Regen() { }
        public void UpdateScreen() { }
        public void PostCommandPrompt() => Session.Write("\nCommand: ");
        public void TurnForcedPickOn() { }
        public void TurnForcedPickOff() { }
        /// <summary>
        /// Switching spaces has no effect here, whereas AutoCAD changes the active space of the
        /// layout.
        /// </summary>
        public void SwitchToModelSpace() { }
        public void SwitchToPaperSpace() { }
        public void UpdateTiledViewportsFromDatabase() { }
        public void UpdateTiledViewportsInDatabase() { }
        public void SetImpliedSelection(ObjectId[] ids) { Implied = ids ?? new ObjectId[0]; }
        public void SetImpliedSelection(SelectionSet set) { Implied = set?.GetObjectIds() ?? new ObjectId[0]; }
        public ViewTableRecord GetCurrentView() => (ViewTableRecord)doc.View.Clone();
        public void SetCurrentView(ViewTableRecord view)
        {
            bool turned = !view.ViewDirection.IsEqualTo(doc.View.ViewDirection);
            doc.View = (ViewTableRecord)view.Clone(); doc.OnViewChanged();
            if (turned) Autodesk.AutoCAD.ApplicationServices.Core.Application.OnChanged("VIEWDIR");
        }
        /// <summary>
        /// Always the identity here, while in AutoCAD the result depends on the current view's
        /// direction, target and twist.
        /// </summary>
        public Matrix3d WCS2DCS() => Matrix3d.Identity;
        public double GetPixelSize() => doc.View.Height / 1024;
        public void Command(params object[] parameters) => Commands.Run(doc, parameters);
        /// <summary>
        /// CommandAsync runs the command at once and returns nothing. AutoCAD's CommandAsync
        /// returns an awaitable result and is called from an async command.
        /// </summary>
        public void CommandAsync(params object[] parameters) => Commands.Run(doc, parameters);
        /// <summary>
        /// Screen coordinates are taken as world coordinates unchanged, whereas AutoCAD maps the
        /// pixel through the given viewport's view.
        /// </summary>
        public Point3d PointToWorld(System.Drawing.Point p, int vp) => new Point3d(p.X, p.Y, 0);

        // ---- reading answers from the script ----
        string Ask(string prompt)
        {
            // The answer is the next line of the host's script, echoed after the prompt, rather
            // than input typed by a user; a missing line is treated like a cancel.
            Session.Write(prompt ?? "");
            var line = Session.Next();
            // a command that keeps asking after the script has ended is stopped, as a user would stop it
            if (line != null) Session.Unanswered = 0;
            else if (++Session.Unanswered > 20) { Session.Unanswered = 0; throw new Runtime.Exception(ErrorStatus.UserBreak, "the script ended while the command was still asking"); }
            Session.Write((line ?? "*Cancel*") + "\n");
            return line;
        }
        static bool IsCancel(string s) => s == null || s == "^C" || s == "(command)" || s.Equals("*Cancel*", StringComparison.OrdinalIgnoreCase) || (s.Length > 0 && s.All(c => c == '\u0003'));
        internal static bool TryPoint(string s, Point3d last, out Point3d p)
        {
            p = Point3d.Origin; if (s == null) return false;
            s = s.Trim(); bool rel = s.StartsWith("@"); if (rel) s = s.Substring(1);
            var polar = Regex.Match(s, @"^([-+0-9.eE]+)<([-+0-9.eE]+)$");
            if (polar.Success)
            {
                double d = double.Parse(polar.Groups[1].Value, CultureInfo.InvariantCulture), a = double.Parse(polar.Groups[2].Value, CultureInfo.InvariantCulture) * Math.PI / 180;
                p = (rel ? last : Point3d.Origin) + new Vector3d(d * Math.Cos(a), d * Math.Sin(a), 0); return true;
            }
            var parts = s.Split(',');
            if (parts.Length < 2 || parts.Length > 3) return false;
            var v = new double[3];
            for (int i = 0; i < parts.Length; i++) if (!double.TryParse(parts[i], NumberStyles.Float, CultureInfo.InvariantCulture, out v[i])) return false;
            // Coordinates are taken as world coordinates, and CurrentUserCoordinateSystem is never
            // applied. AutoCAD reads typed coordinates in the current UCS and returns GetPoint
            // results in the UCS.
            p = rel ? last + new Vector3d(v[0], v[1], v[2]) : new Point3d(v[0], v[1], v[2]);
            return true;
        }
        static bool TryNumber(string s, out double d) => double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d);

        public PromptPointResult GetPoint(string message) => GetPoint(new PromptPointOptions(message));
        public PromptPointResult GetPoint(PromptPointOptions o)
        {
            while (true)
            {
                var s = Ask(o.Shown);
                if (IsCancel(s)) return new PromptPointResult(PromptStatus.Cancel, "", Point3d.Origin);
                if (s.Length == 0) return new PromptPointResult(PromptStatus.None, "", Point3d.Origin);
                var k = o.Keywords.Match(s);
                if (k != null) return new PromptPointResult(PromptStatus.Keyword, k, Point3d.Origin);
                if (TryPoint(s, o.UseBasePoint ? o.BasePoint : LastPoint, out var p)) { LastPoint = p; OnPoint(p); return new PromptPointResult(PromptStatus.OK, "", p); }
                if (o.AllowArbitraryInput) return new PromptPointResult(PromptStatus.Keyword, s, Point3d.Origin);
                Session.Write("Point or option keyword required.\n");
            }
        }
        public PromptPointResult GetCorner(string message, Point3d basePoint) => GetPoint(new PromptPointOptions(message) { BasePoint = basePoint, UseBasePoint = true });
        public PromptPointResult GetCorner(PromptCornerOptions o) => GetPoint(new PromptPointOptions(o.Message) { BasePoint = o.BasePoint, UseBasePoint = true });
        void OnPoint(Point3d p)
        {
            if (PointMonitor == null) return;
            var picked = Pick(p, null).Select(id => new FullSubentityPath(new[] { id }, new SubentityId())).ToArray();
            PointMonitor(this, new PointMonitorEventArgs(new InputPointContext(p, picked)));
        }

        PromptDoubleResult Number(PromptNumericalOptions o, Point3d? basePoint, bool angle, double def, bool useDef)
        {
            while (true)
            {
                var s = Ask(o.Shown);
                if (IsCancel(s)) return new PromptDoubleResult(PromptStatus.Cancel, "", 0);
                if (s.Length == 0) return useDef ? new PromptDoubleResult(PromptStatus.OK, "", def) : new PromptDoubleResult(PromptStatus.None, "", 0);
                var k = o.Keywords.Match(s);
                if (k != null) return new PromptDoubleResult(PromptStatus.Keyword, k, 0);
                double d;
                if (angle) { try { d = Converter.StringToAngle(s); } catch { d = double.NaN; } }
                else { try { d = Converter.StringToDistance(s); } catch { d = double.NaN; } }
                if (double.IsNaN(d) && TryPoint(s, LastPoint, out var p))
                {
                    // a point without a base point: the answer is measured from it to a second point
                    var from = basePoint ?? p;
                    if (!basePoint.HasValue) { var s2 = Ask("Specify second point: "); if (!TryPoint(s2, p, out p)) return new PromptDoubleResult(PromptStatus.Cancel, "", 0); }
                    d = angle ? (p - from).AngleOnPlane(new Plane()) : from.DistanceTo(p);
                }
                if (double.IsNaN(d)) { if (o.AllowArbitraryInput) return new PromptDoubleResult(PromptStatus.Keyword, s, 0); Session.Write("Requires numeric value.\n"); continue; }
                if (!o.AllowZero && d == 0) { Session.Write("Value must be nonzero.\n"); continue; }
                if (!o.AllowNegative && d < 0) { Session.Write("Value must be positive.\n"); continue; }
                return new PromptDoubleResult(PromptStatus.OK, s, d);
            }
        }
        public PromptDoubleResult GetDistance(string message) => GetDistance(new PromptDistanceOptions(message));
        public PromptDoubleResult GetDistance(PromptDistanceOptions o) => Number(o, o.UseBasePoint ? o.BasePoint : (Point3d?)null, false, o.DefaultValue, o.UseDefaultValue);
        public PromptDoubleResult GetAngle(string message) => GetAngle(new PromptAngleOptions(message));
        public PromptDoubleResult GetAngle(PromptAngleOptions o) => Number(o, o.UseBasePoint ? o.BasePoint : (Point3d?)null, true, o.DefaultValue, o.UseDefaultValue);
        public PromptDoubleResult GetDouble(string message) => GetDouble(new PromptDoubleOptions(message));
        public PromptDoubleResult GetDouble(PromptDoubleOptions o) => Number(o, null, false, o.DefaultValue, o.UseDefaultValue);
        public PromptIntegerResult GetInteger(string message) => GetInteger(new PromptIntegerOptions(message));
        public PromptIntegerResult GetInteger(PromptIntegerOptions o)
        {
            while (true)
            {
                var s = Ask(o.Shown);
                if (IsCancel(s)) return new PromptIntegerResult(PromptStatus.Cancel, "", 0);
                if (s.Length == 0) return o.UseDefaultValue ? new PromptIntegerResult(PromptStatus.OK, "", o.DefaultValue) : new PromptIntegerResult(PromptStatus.None, "", 0);
                var k = o.Keywords.Match(s);
                if (k != null) return new PromptIntegerResult(PromptStatus.Keyword, k, 0);
                if (!int.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, out int v)) { Session.Write("Requires an integer value.\n"); continue; }
                if (v < o.LowerLimit || v > o.UpperLimit) { Session.Write("Value out of range.\n"); continue; }
                if (!o.AllowZero && v == 0) { Session.Write("Value must be nonzero.\n"); continue; }
                if (!o.AllowNegative && v < 0) { Session.Write("Value must be positive.\n"); continue; }
                return new PromptIntegerResult(PromptStatus.OK, s, v);
            }
        }
        public PromptResult GetString(string message) => GetString(new PromptStringOptions(message));
        public PromptResult GetString(PromptStringOptions o)
        {
            var s = Ask(o.Shown);
            if (IsCancel(s)) return new PromptResult(PromptStatus.Cancel, "");
            if (s.Length == 0 && o.UseDefaultValue) s = o.DefaultValue ?? "";
            if (!o.AllowSpaces && s.Contains(" ")) s = s.Substring(0, s.IndexOf(' '));
            return new PromptResult(PromptStatus.OK, s);
        }
        public PromptResult GetKeywords(string message, params string[] keywords) { var o = new PromptKeywordOptions(message); foreach (var k in keywords) o.Keywords.Add(k); return GetKeywords(o); }
        public PromptResult GetKeywords(PromptKeywordOptions o)
        {
            while (true)
            {
                var s = Ask(o.Shown);
                if (IsCancel(s)) return new PromptResult(PromptStatus.Cancel, "");
                if (s.Length == 0) { if (o.Keywords.Default != null) return new PromptResult(PromptStatus.OK, o.Keywords.Default); if (o.AllowNone) return new PromptResult(PromptStatus.None, ""); continue; }
                var k = o.Keywords.Match(s);
                if (k != null) return new PromptResult(PromptStatus.OK, k);
                if (o.AllowArbitraryInput) return new PromptResult(PromptStatus.OK, s);
                Session.Write("Invalid option keyword.\n");
            }
        }

        // ---- picking entities ----
        internal BlockTableRecord Space => doc.Database.Get<BlockTableRecord>(doc.Database.CurrentSpaceH);
        IEnumerable<Entity> SpaceEntities() { var sp = Space; return sp.Entities.Select(h => doc.Database.Objects[h]).OfType<Entity>().Where(e => !e.IsErased && e.Visible && IsShown(e)); }
        bool IsShown(Entity e) { var l = doc.Database.Get<LayerTable>(doc.Database.LayerTableH); if (!l.Has(e.Layer)) return true; var r = doc.Database.Get<LayerTableRecord>(l[e.Layer].H); return !r.IsOff && !r.IsFrozen; }
        double Aperture()
        {
            var e = Extents3d.Of(SpaceEntities().SelectMany(x => x.ExtentsOrNull()?.Corners() ?? Enumerable.Empty<Point3d>()));
            double d = e.HasValue ? e.Value.MinPoint.DistanceTo(e.Value.MaxPoint) : 1;
            return Math.Max(0.01, d * 0.01);
        }
        static double Distance(Entity e, Point3d p)
        {
            var p2 = new Point3d(p.X, p.Y, 0);
            if (e is Curve c && c.Segs().Any()) { var q = c.GetClosestPointTo(p, false); return new Point3d(q.X, q.Y, 0).DistanceTo(p2); }
            var ex = e.ExtentsOrNull(); if (ex == null) return double.MaxValue;
            var a = ex.Value.MinPoint; var b = ex.Value.MaxPoint;
            double dx = Math.Max(0, Math.Max(a.X - p.X, p.X - b.X)), dy = Math.Max(0, Math.Max(a.Y - p.Y, p.Y - b.Y));
            return Math.Sqrt(dx * dx + dy * dy);
        }
        /// <summary>The entities of the current space under the point, nearest first.</summary>
        internal List<ObjectId> Pick(Point3d p, Func<Entity, bool> ok)
        {
            double ap = Aperture();
            return SpaceEntities().Where(e => ok == null || ok(e)).Select(e => new { e, d = Distance(e, p) }).Where(x => x.d <= ap).OrderBy(x => x.d).ThenByDescending(x => x.e.Handle.Value).Select(x => x.e.ObjectId).ToList();
        }
        ObjectId Last() => SpaceEntities().Select(e => e.ObjectId).LastOrDefault();

        public PromptEntityResult GetEntity(string message) => GetEntity(new PromptEntityOptions(message));
        /// <summary>The script answers with a point ("x,y"), "L" for the last entity or a handle ("#1F").</summary>
        public PromptEntityResult GetEntity(PromptEntityOptions o)
        {
            while (true)
            {
                var s = Ask(o.Shown);
                if (IsCancel(s)) return new PromptEntityResult(PromptStatus.Cancel, "", ObjectId.Null, Point3d.Origin);
                if (s.Length == 0) { if (o.AllowNone) return new PromptEntityResult(PromptStatus.None, "", ObjectId.Null, Point3d.Origin); continue; }
                var k = o.Keywords.Match(s);
                if (k != null) return new PromptEntityResult(PromptStatus.Keyword, k, ObjectId.Null, Point3d.Origin);
                var ids = Resolve(s, out var pt, null);
                if (ids.Count == 0) { Session.Write("Nothing selected.\n"); continue; }
                var ent = (Entity)doc.Database.Objects[ids[0].H];
                if (o.Allowed.Count > 0 && !o.Allowed.Any(t => t.IsInstanceOfType(ent))) { Session.Write((o.Reject ?? "Invalid selection.") + "\n"); continue; }
                if (!o.AllowObjectOnLockedLayer && doc.Database.Get<LayerTableRecord>(ent.LayerId.H)?.IsLocked == true) { Session.Write("On locked layer.\n"); continue; }
                return new PromptEntityResult(PromptStatus.OK, "", ids[0], pt);
            }
        }
        List<ObjectId> Resolve(string s, out Point3d pt, Func<Entity, bool> ok)
        {
            pt = Point3d.Origin;
            if (s.Equals("L", StringComparison.OrdinalIgnoreCase) || s.Equals("Last", StringComparison.OrdinalIgnoreCase)) { var l = Last(); return l.IsNull ? new List<ObjectId>() : new List<ObjectId> { l }; }
            if (s.StartsWith("#") && long.TryParse(s.Substring(1), NumberStyles.HexNumber, CultureInfo.InvariantCulture, out long h))
                return doc.Database.Objects.TryGetValue(h, out var o) && o is Entity && !o.IsErased ? new List<ObjectId> { o.ObjectId } : new List<ObjectId>();
            if (TryPoint(s, LastPoint, out pt)) return Pick(pt, ok);
            return new List<ObjectId>();
        }
        public PromptNestedEntityResult GetNestedEntity(string message) => GetNestedEntity(new PromptNestedEntityOptions(message));
        public PromptNestedEntityResult GetNestedEntity(PromptNestedEntityOptions o)
        {
            var r = GetEntity(new PromptEntityOptions(o.Message) { AllowNone = o.AllowNone });
            if (r.Status != PromptStatus.OK) return new PromptNestedEntityResult(r.Status, r.StringResult, ObjectId.Null, r.PickedPoint, new ObjectId[0], Matrix3d.Identity);
            // inside a block reference: the nearest entity of its definition
            if (doc.Database.Objects[r.ObjectId.H] is BlockReference br)
            {
                var xf = br.BlockTransform; var local = r.PickedPoint.TransformBy(xf.Inverse());
                // Only one level is opened here, so a block reference inside the definition comes
                // back as it stands. AutoCAD returns the innermost entity together with every
                // container along the way.
                var inner = br.Contents().OrderBy(e => Distance(e, local)).FirstOrDefault();
                if (inner != null) return new PromptNestedEntityResult(PromptStatus.OK, "", inner.ObjectId, r.PickedPoint, new[] { br.ObjectId }, xf);
            }
            return new PromptNestedEntityResult(PromptStatus.OK, "", r.ObjectId, r.PickedPoint, new ObjectId[0], Matrix3d.Identity);
        }

        PromptSelectionResult Result(IEnumerable<ObjectId> ids, SelectionFilter f, SelectionMethod m)
        {
            var list = ids.Where(i => f == null || f.Matches((Entity)doc.Database.Objects[i.H])).Distinct().ToList();
            if (list.Count == 0) return new PromptSelectionResult(PromptStatus.Error, null);
            Previous = list.ToArray();
            return new PromptSelectionResult(PromptStatus.OK, new SelectionSet(list.Select(i => new SelectedObject(i, m))));
        }
        public PromptSelectionResult SelectAll() => SelectAll(null);
        public PromptSelectionResult SelectAll(SelectionFilter filter)
            => Result(doc.Database.Objects.Values.OfType<Entity>().Where(e => !e.IsErased && e.OwnerObject is BlockTableRecord b && b.IsLayout).Select(e => e.ObjectId), filter, SelectionMethod.NonGraphical);
        public PromptSelectionResult SelectImplied() => Implied.Length == 0 ? new PromptSelectionResult(PromptStatus.Error, null) : Result(Implied, null, SelectionMethod.NonGraphical);
        public PromptSelectionResult SelectPrevious() => Result(Previous.Where(i => i.IsValid && !i.IsErased), null, SelectionMethod.NonGraphical);
        public PromptSelectionResult SelectLast() { var l = Last(); return Result(l.IsNull ? new ObjectId[0] : new[] { l }, null, SelectionMethod.NonGraphical); }
        public PromptSelectionResult SelectWindow(Point3d a, Point3d b) => SelectWindow(a, b, null);
        /// <summary>
        /// Window and polygon selections here test all entities of the current space, while
        /// AutoCAD's window and crossing selections find only entities visible in the current view.
        /// </summary>
        public PromptSelectionResult SelectWindow(Point3d a, Point3d b, SelectionFilter f) => Result(Window(a, b, false), f, SelectionMethod.Window);
        public PromptSelectionResult SelectCrossingWindow(Point3d a, Point3d b) => SelectCrossingWindow(a, b, null);
        public PromptSelectionResult SelectCrossingWindow(Point3d a, Point3d b, SelectionFilter f) => Result(Window(a, b, true), f, SelectionMethod.Crossing);
        public PromptSelectionResult SelectCrossingWindow(Point3d a, Point3d b, SelectionFilter f, bool forceSubEntitySelection) => SelectCrossingWindow(a, b, f);
        public PromptSelectionResult SelectWindowPolygon(Point3dCollection pts) => SelectWindowPolygon(pts, null);
        public PromptSelectionResult SelectWindowPolygon(Point3dCollection pts, SelectionFilter f) => Result(Polygon(pts, false), f, SelectionMethod.Window);
        public PromptSelectionResult SelectCrossingPolygon(Point3dCollection pts) => SelectCrossingPolygon(pts, null);
        public PromptSelectionResult SelectCrossingPolygon(Point3dCollection pts, SelectionFilter f) => Result(Polygon(pts, true), f, SelectionMethod.Crossing);
        public PromptSelectionResult SelectFence(Point3dCollection pts) => SelectFence(pts, null);
        public PromptSelectionResult SelectFence(Point3dCollection pts, SelectionFilter f)
        {
            var fence = new Polyline(); foreach (Point3d p in pts) fence.AddVertexAt(fence.NumberOfVertices, new Point2d(p.X, p.Y), 0, 0, 0);
            return Result(SpaceEntities().Where(e => { var c = new Point3dCollection(); fence.IntersectWith(e, Intersect.OnBothOperands, c, IntPtr.Zero, IntPtr.Zero); return c.Count > 0; }).Select(e => e.ObjectId), f, SelectionMethod.Fence);
        }
        public PromptSelectionResult SelectAtPoint(Point3d p) => SelectAtPoint(p, null);
        public PromptSelectionResult SelectAtPoint(Point3d p, SelectionFilter f) => Result(Pick(p, null).Take(1), f, SelectionMethod.PickPoint);
        public PromptSelectionResult SelectByPolygon(Point3dCollection pts, SelectionFilter f) => SelectWindowPolygon(pts, f);

        IEnumerable<ObjectId> Window(Point3d a, Point3d b, bool crossing)
        {
            var pts = new Point3dCollection { a, new Point3d(b.X, a.Y, 0), b, new Point3d(a.X, b.Y, 0) };
            return Polygon(pts, crossing);
        }
        IEnumerable<ObjectId> Polygon(Point3dCollection pts, bool crossing)
        {
            var poly = pts.Cast<Point3d>().Select(p => new Point2d(p.X, p.Y)).ToList();
            var border = new Polyline(); foreach (var p in poly) border.AddVertexAt(border.NumberOfVertices, p, 0, 0, 0); border.Closed = true;
            foreach (var e in SpaceEntities().ToList())
            {
                var parts = Placed(e);
                var ps = parts.SelectMany(x => x.Points()).ToList(); if (ps.Count == 0) continue;
                bool allIn = ps.All(p => Inside(poly, p)), anyIn = ps.Any(p => Inside(poly, p));
                if (allIn || (crossing && (anyIn || parts.Any(x => Crosses(border, x))))) yield return e.ObjectId;
            }
        }
        /// <summary>What a selection sees of an entity: a block reference's contents as placed by its transform, with its attributes.</summary>
        List<Entity> Placed(Entity e)
        {
            if (!(e is BlockReference br)) return new List<Entity> { e };
            var set = new DBObjectCollection(); br.Explode(set);
            return set.Cast<Entity>().SelectMany(Placed).Concat(br.Atts.Select(h => doc.Database.Objects[h]).Where(a => !a.IsErased).Cast<Entity>()).ToList();
        }
        static bool Crosses(Polyline border, Entity e) { var c = new Point3dCollection(); try { border.IntersectWith(e, Intersect.OnBothOperands, c, IntPtr.Zero, IntPtr.Zero); } catch { } return c.Count > 0; }
        static bool Inside(List<Point2d> poly, Point3d p)
        {
            bool inside = false;
            for (int i = 0, j = poly.Count - 1; i < poly.Count; j = i++)
            {
                var a = poly[i]; var b = poly[j];
                if (Math.Abs((b.X - a.X) * (p.Y - a.Y) - (b.Y - a.Y) * (p.X - a.X)) < 1e-9 && p.X >= Math.Min(a.X, b.X) - 1e-9 && p.X <= Math.Max(a.X, b.X) + 1e-9 && p.Y >= Math.Min(a.Y, b.Y) - 1e-9 && p.Y <= Math.Max(a.Y, b.Y) + 1e-9) return true;
                if ((a.Y > p.Y) != (b.Y > p.Y) && p.X < (b.X - a.X) * (p.Y - a.Y) / (b.Y - a.Y) + a.X) inside = !inside;
            }
            return inside;
        }

        public PromptSelectionResult GetSelection() => GetSelection(new PromptSelectionOptions(), null);
        public PromptSelectionResult GetSelection(SelectionFilter filter) => GetSelection(new PromptSelectionOptions(), filter);
        public PromptSelectionResult GetSelection(PromptSelectionOptions o) => GetSelection(o, null);
        /// <summary>Script lines until an empty one: a point picks, "W x1,y1 x2,y2" / "C x1,y1 x2,y2" take a window, "ALL", "L", "P", "#handle", "R" removes from then on, keywords go to the options.</summary>
        public PromptSelectionResult GetSelection(PromptSelectionOptions o, SelectionFilter filter)
        {
            if (Implied.Length > 0) { var imp = Result(Implied, filter, SelectionMethod.NonGraphical); Implied = new ObjectId[0]; if (imp.Status == PromptStatus.OK) return imp; }
            var sel = new List<ObjectId>(); bool removing = false;
            while (true)
            {
                var s = Ask((removing ? o.MessageForRemoval ?? "Remove objects: " : o.MessageForAdding ?? "Select objects: "));
                if (IsCancel(s)) return new PromptSelectionResult(PromptStatus.Cancel, null);
                if (s.Length == 0) break;
                var parts = s.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                IEnumerable<ObjectId> got;
                var word = parts[0].ToUpperInvariant();
                if (word == "R") { removing = true; continue; }
                if (word == "A" && parts.Length == 1) { removing = false; continue; }
                if (word == "ALL") got = SpaceEntities().Select(e => e.ObjectId);
                else if (word == "P") got = Previous;
                else if ((word == "W" || word == "C") && parts.Length == 3 && TryPoint(parts[1], LastPoint, out var a) && TryPoint(parts[2], LastPoint, out var b)) got = Window(a, b, word == "C");
                else if ((word == "WP" || word == "CP") && parts.Length > 3) { var pc = new Point3dCollection(); foreach (var x in parts.Skip(1)) if (TryPoint(x, LastPoint, out var q)) pc.Add(q); got = Polygon(pc, word == "CP"); }
                else if (o.OnKeyword(s)) continue;
                else got = Resolve(s, out _, e => filter == null || filter.Matches(e)).Take(1);
                var n = got.ToList();
                if (removing) sel.RemoveAll(n.Contains); else sel.AddRange(n.Where(i => o.AllowDuplicates || !sel.Contains(i)));
                Session.Write(n.Count + " found\n");
                if (o.SingleOnly && sel.Count > 0) break;
            }
            return Result(sel, filter, SelectionMethod.PickPoint);
        }

        /// <summary>A jig takes one scripted answer: the point (or distance/angle) it is dragged to, or a keyword its sampler acts on; then it is updated.</summary>
        public PromptResult Drag(Jig jig)
        {
            // A single scripted answer replaces the repeated cursor sampling that AutoCAD performs
            // while the user drags.
            var o = jig.CurrentOptions(this);
            var s = Ask(o?.Shown ?? jig.GetType().Name + ": ");
            if (IsCancel(s)) return new PromptResult(PromptStatus.Cancel, "");
            if (s.Length == 0) return new PromptResult(PromptStatus.None, "");
            var k = o?.Keywords.Match(s);
            var st = jig.Feed(this, k ?? s);
            if (st == SamplerStatus.Cancel) return new PromptResult(PromptStatus.Cancel, "");
            return k != null ? new PromptResult(PromptStatus.Keyword, k) : new PromptResult(PromptStatus.OK, "");
        }
        public PromptPointResult Drag(SelectionSet set, string message, DragCallback callback)
        {
            // The callback runs once, after the point is given, and its transformation is
            // discarded. AutoCAD calls it on every cursor move to draw the dragged objects.
            var r = GetPoint(message); if (r.Status == PromptStatus.OK) callback(r.Value, out var m); return r;
        }
    }
    public delegate SamplerStatus DragCallback(Point3d current, out Matrix3d transformation);
    public delegate void PromptedForPointEventHandler(object sender, PromptPointResultEventArgs e);
    public class PromptPointResultEventArgs : EventArgs { public PromptPointResult Result { get; internal set; } }
    public delegate void SelectionAddedEventHandler(object sender, SelectionAddedEventArgs e);
    /// <summary>
    /// Remove does nothing here, while AutoCAD removes the object at that index from the selection
    /// being added.
    /// </summary>
    public class SelectionAddedEventArgs : EventArgs { public SelectionSet AddedObjects { get; internal set; } public void Remove(int i) { } }
    public delegate void PromptSelectionResultEventHandler(object sender, PromptSelectionResultEventArgs e);
    public class PromptSelectionResultEventArgs : EventArgs { public PromptSelectionResult Result { get; internal set; } }
}
