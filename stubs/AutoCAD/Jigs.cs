// Stand-in for AutoCAD's .NET API: jigs (EntityJig, DrawJig) sampled with the host's scripted points, and the internal command call.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;
using Autodesk.AutoCAD.Runtime;

namespace Autodesk.AutoCAD.EditorInput
{
    public abstract class JigPromptOptions : PromptOptions
    {
        protected JigPromptOptions() : base("") { }
        protected JigPromptOptions(string message) : base(message) { }
        protected JigPromptOptions(string m, string k) : base(m, k) { }
        public UserInputControls UserInputControls { get; set; }
        public CursorType Cursor { get; set; }
    }
    public abstract class JigPromptGeometryOptions : JigPromptOptions
    {
        protected JigPromptGeometryOptions() { }
        protected JigPromptGeometryOptions(string message) : base(message) { }
        protected JigPromptGeometryOptions(string m, string k) : base(m, k) { }
        public Point3d BasePoint { get; set; }
        public bool UseBasePoint { get; set; }
    }
    public class JigPromptPointOptions : JigPromptGeometryOptions
    {
        public JigPromptPointOptions() { }
        public JigPromptPointOptions(string message) : base(message) { }
        public JigPromptPointOptions(string messageAndKeywords, string globalKeywords) : base(messageAndKeywords, globalKeywords) { }
    }
    public class JigPromptDistanceOptions : JigPromptGeometryOptions
    {
        public JigPromptDistanceOptions() { }
        public JigPromptDistanceOptions(string message) : base(message) { }
        public double DefaultValue { get; set; }
    }
    public class JigPromptAngleOptions : JigPromptGeometryOptions
    {
        public JigPromptAngleOptions() { }
        public JigPromptAngleOptions(string message) : base(message) { }
        public double DefaultValue { get; set; }
    }
    public class JigPromptStringOptions : JigPromptOptions
    {
        public JigPromptStringOptions() { }
        public JigPromptStringOptions(string message) : base(message) { }
    }

    /// <summary>What a jig's Sampler asks for, answered from the scripted answer being fed.</summary>
    public class JigPrompts
    {
        internal string Answer; internal Editor Ed; internal JigPromptOptions Asked; internal bool Probe;
        internal Point3d Last = Point3d.Origin;
        public PromptPointResult AcquirePoint(JigPromptPointOptions o) => AcquirePoint((JigPromptOptions)o);
        PromptPointResult AcquirePoint(JigPromptOptions o)
        {
            Asked = o; if (Probe) return new PromptPointResult(PromptStatus.Cancel, "", Point3d.Origin);
            var basePt = (o as JigPromptGeometryOptions)?.UseBasePoint == true ? ((JigPromptGeometryOptions)o).BasePoint : Last;
            // AutoCAD samples the cursor here; this stub reads the scripted answer through
            // Editor.TryPoint instead. It passes the base point when UseBasePoint is set,
            // otherwise the last point. Any text it cannot read as a point comes back with status
            // Keyword.
            if (Editor.TryPoint(Answer, basePt, out var p)) { Ed.LastPoint = p; return new PromptPointResult(PromptStatus.OK, "", p); }
            return new PromptPointResult(PromptStatus.Keyword, Answer, Point3d.Origin);
        }
        public PromptPointResult AcquirePoint(string message) => AcquirePoint(new JigPromptPointOptions(message));
        public PromptPointResult AcquirePoint() => AcquirePoint(new JigPromptPointOptions());
        public PromptDoubleResult AcquireDistance(JigPromptDistanceOptions o)
        {
            Asked = o; if (Probe) return new PromptDoubleResult(PromptStatus.Cancel, "", 0);
            if (double.TryParse(Answer, NumberStyles.Float, CultureInfo.InvariantCulture, out var d)) return new PromptDoubleResult(PromptStatus.OK, "", d);
            if (Editor.TryPoint(Answer, o.BasePoint, out var p)) return new PromptDoubleResult(PromptStatus.OK, "", o.BasePoint.DistanceTo(p));
            return new PromptDoubleResult(PromptStatus.Keyword, Answer, 0);
        }
        public PromptDoubleResult AcquireDistance(string message) => AcquireDistance(new JigPromptDistanceOptions(message));
        public PromptDoubleResult AcquireAngle(JigPromptAngleOptions o)
        {
            Asked = o; if (Probe) return new PromptDoubleResult(PromptStatus.Cancel, "", 0);
            // AutoCAD reads typed angles in the drawing's angle units. This stub takes a bare
            // number as degrees and turns it into radians, so 90 gives about 1.5708.
            if (double.TryParse(Answer, NumberStyles.Float, CultureInfo.InvariantCulture, out var d)) return new PromptDoubleResult(PromptStatus.OK, "", d * Math.PI / 180);
            if (Editor.TryPoint(Answer, o.BasePoint, out var p)) return new PromptDoubleResult(PromptStatus.OK, "", (p - o.BasePoint).AngleOnPlane(new Plane()));
            return new PromptDoubleResult(PromptStatus.Keyword, Answer, 0);
        }
        public PromptDoubleResult AcquireAngle(string message) => AcquireAngle(new JigPromptAngleOptions(message));
        public PromptResult AcquireString(JigPromptStringOptions o) { Asked = o; return Probe ? new PromptResult(PromptStatus.Cancel, "") : new PromptResult(PromptStatus.OK, Answer); }
        public PromptResult AcquireString(string message) => AcquireString(new JigPromptStringOptions(message));
    }

    public abstract class Jig
    {
        protected abstract SamplerStatus Sampler(JigPrompts prompts);
        internal virtual void AfterSample() { }
        /// <summary>The options the jig's Sampler asks with (found by a call that answers Cancel).</summary>
        internal JigPromptOptions CurrentOptions(Editor ed)
        {
            var jp = new JigPrompts { Ed = ed, Probe = true };
            try { Sampler(jp); } catch { }
            return jp.Asked;
        }
        internal SamplerStatus Feed(Editor ed, string answer)
        {
            var st = Sampler(new JigPrompts { Ed = ed, Answer = answer, Last = ed.LastPoint });
            if (st != SamplerStatus.Cancel) AfterSample();
            return st;
        }
    }

    public abstract class EntityJig : Jig
    {
        protected EntityJig(Entity entity) { Entity = entity; }
        protected Entity Entity { get; set; }
        public Entity GetEntity() => Entity;
        protected abstract bool Update();
        internal override void AfterSample() { Update(); }
    }

    public abstract class DrawJig : Jig
    {
        protected abstract bool WorldDraw(WorldDraw draw);
        internal override void AfterSample() { WorldDraw(new WorldDraw()); }
        /// <summary>
        /// AutoCAD calls ViewportDraw when WorldDraw returns false; this stub never calls it and
        /// ignores what WorldDraw returns.
        /// </summary>
        protected virtual void ViewportDraw(ViewportDraw draw) { }
    }

    /// <summary>The native acedCmd stand-in (libaccore.so) calls back here with the result buffer it was given.</summary>
    internal static class Native
    {
        internal delegate int CommandCallback(IntPtr resbuf);
        static CommandCallback callback;
        [System.Runtime.InteropServices.DllImport("accore", EntryPoint = "acstandin_set_command_callback")]
        static extern void SetCommandCallback(CommandCallback callback);
        internal static void Hook()
        {
            if (callback != null) return;
            callback = OnCommand;
            try { SetCommandCallback(callback); }
            catch (DllNotFoundException) { Session.Write("; libaccore.so not found: acedCmd calls will fail\n"); }
            catch (EntryPointNotFoundException) { }
        }
        static int OnCommand(IntPtr resbuf)
        {
            var rb = (ResultBuffer)System.Runtime.InteropServices.GCHandle.FromIntPtr(resbuf).Target;
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            if (doc == null) return -5001;
            Commands.Run(doc, rb.AsArray().Select(t => t.Value).ToArray());
            return 5100;
        }
    }

    /// <summary>Editor.Command: runs a registered command or a few built-in ones with the given answers first in the queue.</summary>
    internal static class Commands
    {
        /// <summary>
        /// Editor.Command hands its arguments to AutoCAD's command processor, but this stub turns
        /// each one into a text answer instead. Points become comma-joined invariant coordinates,
        /// and ids become '#' followed by the handle. A selection set becomes its ids closed by an
        /// empty word, and nulls are dropped.
        /// </summary>
        internal static void Run(Document doc, object[] parameters)
        {
            var words = new List<string>();
            foreach (var p in parameters)
            {
                if (p == null) continue;
                switch (p)
                {
                    case Point3d pt: words.Add(pt.X.ToString(CultureInfo.InvariantCulture) + "," + pt.Y.ToString(CultureInfo.InvariantCulture) + "," + pt.Z.ToString(CultureInfo.InvariantCulture)); break;
                    case Point2d pt: words.Add(pt.X.ToString(CultureInfo.InvariantCulture) + "," + pt.Y.ToString(CultureInfo.InvariantCulture)); break;
                    case ObjectId id: words.Add("#" + id.Handle); break;
                    case SelectionSet ss: foreach (var id in ss.GetObjectIds()) words.Add("#" + id.Handle); words.Add(""); break;
                    case double d: words.Add(d.ToString(CultureInfo.InvariantCulture)); break;
                    default: words.Add(Convert.ToString(p, CultureInfo.InvariantCulture)); break;
                }
            }
            RunWords(doc, words);
        }
        internal static void RunWords(Document doc, List<string> words)
        {
            // the words go in front of what the script still holds
            var rest = Session.Input.ToList(); Session.Input.Clear();
            var mine = new Queue<string>(words);
            while (mine.Count > 0)
            {
                var cmd = mine.Dequeue(); if (string.IsNullOrWhiteSpace(cmd)) continue;
                foreach (var w in mine) Session.Input.Enqueue(w);
                mine.Clear();
                Session.RunCommand(cmd.Trim().TrimStart('_', '.', '-'));
                while (Session.Input.Count > 0) mine.Enqueue(Session.Input.Dequeue());
                // words a command did not take are the next command of the call
            }
            foreach (var r in rest) Session.Input.Enqueue(r);
        }
    }
}
