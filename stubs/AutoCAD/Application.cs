// Stand-in for AutoCAD's .NET API: Autodesk.AutoCAD.ApplicationServices (application, documents, system variables, dialogs), driven by the host.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;

namespace Autodesk.AutoCAD.ApplicationServices
{
    /// <summary>What the host hands the stand-in: the script's waiting answers, the command line output and the command runner.</summary>
    internal static class Session
    {
        internal static readonly Queue<string> Input = new Queue<string>();
        /// <summary>What SendStringToExecute queued: it runs when the current command has ended, before the rest of the script.</summary>
        internal static readonly List<string> Pending = new List<string>();
        internal static Action<string> Output = s => Console.Write(s);
        internal static Func<string, bool> RunCommand = name => false;
        internal static string Next() => Input.Count == 0 ? null : Input.Dequeue();
        internal static int Unanswered;
        internal static void Write(string s) => Output(s);
    }

    public class SystemVariableChangedEventArgs : EventArgs
    {
        public SystemVariableChangedEventArgs(string name, bool changed) { Name = name; Changed = changed; }
        public string Name { get; }
        public bool Changed { get; }
    }
    public delegate void SystemVariableChangedEventHandler(object sender, SystemVariableChangedEventArgs e);
    public class SystemVariableChangingEventArgs : EventArgs
    {
        public SystemVariableChangingEventArgs(string name) { Name = name; }
        public string Name { get; }
    }
    public delegate void SystemVariableChangingEventHandler(object sender, SystemVariableChangingEventArgs e);

    public class Window
    {
        internal Form Form;
        /// <summary>
        /// The handle is always zero here, while AutoCAD gives the main window's native handle.
        /// </summary>
        public IntPtr Handle => IntPtr.Zero;
        public string Text { get; set; } = "AutoCAD";
        public bool Visible { get; set; } = true;
        public System.Drawing.Point DeviceIndependentLocation { get; set; }
        public System.Drawing.Size DeviceIndependentSize { get; set; } = new System.Drawing.Size(1280, 1024);
        public System.Windows.Point Location { get; set; }
        public System.Windows.Size Size { get; set; } = new System.Windows.Size(1280, 1024);
        /// <summary>
        /// Always 1280 by 1024 in this stub, whatever Size is set to; AutoCAD reports the window's
        /// actual size.
        /// </summary>
        public System.Drawing.Size GetSize() => new System.Drawing.Size(1280, 1024);
        public System.Drawing.Point GetLocation() => System.Drawing.Point.Empty;
        public void Focus() { }
        public System.Windows.Forms.IWin32Window AsWin32Window() => null;
        public WindowState WindowState { get; set; }
    }
    public enum WindowState { Normal = 0, Minimized = 1, Maximized = 2 }

    /// <summary>The application's system variables: values by name (case-insensitive), with the changed event.</summary>
    internal static class SysVars
    {
        internal static Dictionary<string, object> Values = Defaults();
        /// <summary>A new session starts from the defaults.</summary>
        internal static void Reset() => Values = Defaults();
        static Dictionary<string, object> Defaults() => new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase)
        {
            { "ORTHOMODE", (short)0 }, { "POLARMODE", (short)0 }, { "AUTOSNAP", (short)63 }, { "OSMODE", (short)4133 }, { "ATTMODE", (short)1 },
            { "VIEWMODE", (short)0 }, { "TILEMODE", (short)1 }, { "PICKBOX", (short)3 }, { "FILEDIA", (short)1 }, { "CMDECHO", (short)1 },
            { "DWGTITLED", (short)0 }, { "DBMOD", (short)0 }, { "CMDACTIVE", 0 }, { "AUPREC", (short)0 }, { "LUPREC", (short)4 }, { "LUNITS", (short)2 },
            { "PROGRAM", "acad" }, { "MENUNAME", "ACAD" }, { "RIBBONSTATE", 0 }, { "SCREENSIZE", new Point2d(1280, 1024) },
            { "VIEWDIR", new Point3d(0, 0, 1) }, { "LASTPOINT", new Point3d(0, 0, 0) }, { "ACADPREFIX", "" }, { "ACADVER", "23.1s (stand-in)" },
            { "NOMUTT", (short)0 }, { "ATTREQ", (short)1 }, { "ATTDIA", (short)0 }, { "EXPERT", (short)0 }, { "INSUNITS", (short)1 }, { "MEASUREMENT", (short)0 },
            { "SECURELOAD", 0 }, { "LOCALROOTPREFIX", System.IO.Path.GetTempPath() }, { "ROAMABLEROOTPREFIX", System.IO.Path.GetTempPath() }, { "MYDOCUMENTSPREFIX", Environment.GetFolderPath(Environment.SpecialFolder.Personal) },
            { "TEMPPREFIX", System.IO.Path.GetTempPath() }, { "USERS1", "" }, { "USERS2", "" }, { "USERS3", "" }, { "USERS4", "" }, { "USERS5", "" }, { "USERI1", (short)0 }, { "USERR1", 0.0 },
            { "PDMODE", (short)0 }, { "LWDISPLAY", (short)0 }, { "SELECTIONPREVIEW", (short)3 }, { "PICKFIRST", (short)1 }, { "GRIDMODE", (short)0 }, { "SNAPMODE", (short)0 },
            { "UCSICON", (short)3 }, { "VISRETAIN", (short)1 }, { "XLOADCTL", (short)2 }, { "PROXYNOTICE", (short)1 }, { "TRAYICONS", (short)1 }, { "STARTUP", (short)0 },
            { "LISPSYS", (short)0 }, { "DIMSCALE", 1.0 }, { "LTSCALE", 1.0 }, { "TEXTSIZE", 0.2 }, { "CELTSCALE", 1.0 }, { "ANGBASE", 0.0 }, { "ANGDIR", (short)0 },
            { "DWGCHECK", (short)0 }, { "PLINEWID", 0.0 }, { "CECOLOR", "BYLAYER" }, { "CELTYPE", "BYLAYER" }, { "ELEVATION", 0.0 }, { "THICKNESS", 0.0 }, { "COORDS", (short)1 },
        };
        /// <summary>DBMOD: the drawing changed (a transaction that changed something was committed).</summary>
        internal static void Modified()
        {
            if (Convert.ToInt16(Values["DBMOD"]) == 1) return;
            Values["DBMOD"] = (short)1; Core.Application.OnChanged("DBMOD");
        }
        internal static object Get(string name)
        {
            var doc = Core.Application.DocumentManager.MdiActiveDocument; var db = doc?.Database;
            switch (name.ToUpperInvariant())
            {
                case "CLAYER": return db?.Get<LayerTableRecord>(db.ClayerH)?.Name ?? "0";
                case "CTAB": return LayoutManager.Current.CurrentLayout;
                case "TILEMODE": return (short)(db == null || db.TileMode ? 1 : 0);
                case "DWGNAME": return doc == null ? "Drawing1.dwg" : System.IO.Path.GetFileName(doc.Name);
                case "DWGPREFIX": return doc == null ? "" : (System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(doc.Name)) ?? "") + System.IO.Path.DirectorySeparatorChar;
                case "SAVENAME": return db?.Filename ?? "";
                case "VIEWDIR": { var v = doc?.View; return v == null ? new Point3d(0, 0, 1) : new Point3d(v.ViewDirection.X, v.ViewDirection.Y, v.ViewDirection.Z); }
                case "VIEWCTR": { var v = doc?.View; return v == null ? Point3d.Origin : new Point3d(v.CenterPoint.X, v.CenterPoint.Y, 0); }
                case "VIEWSIZE": return doc?.View.Height ?? 9.0;
                case "VSMIN": { var v = doc.View; return new Point3d(v.CenterPoint.X - v.Width * 2, v.CenterPoint.Y - v.Height * 2, 0); }
                case "VSMAX": { var v = doc.View; return new Point3d(v.CenterPoint.X + v.Width * 2, v.CenterPoint.Y + v.Height * 2, 0); }
                case "EXTMIN": db?.UpdateExt(true); return db?.Extmin ?? Point3d.Origin;
                case "EXTMAX": db?.UpdateExt(true); return db?.Extmax ?? Point3d.Origin;
            }
            if (Values.TryGetValue(name, out var o)) return o;
            // A name that is not a system variable gives null here, whereas AutoCAD's
            // GetSystemVariable throws eInvalidInput for it.
            return null;
        }
        internal static void Set(string name, object value)
        {
            var doc = Core.Application.DocumentManager.MdiActiveDocument; var db = doc?.Database;
            Core.Application.OnChanging(name);
            switch (name.ToUpperInvariant())
            {
                case "CLAYER": db.Clayer = db.Get<LayerTable>(db.LayerTableH)[Convert.ToString(value)]; break;
                case "CTAB": LayoutManager.Current.CurrentLayout = Convert.ToString(value); break;
                case "TILEMODE": LayoutManager.Current.CurrentLayout = Convert.ToInt32(value) == 1 ? "Model" : db.Get<DBDictionary>(db.LayoutDictionaryId.H).Cast<DBDictionaryEntry>().First(e => e.Key != "Model").Key; break;
                default:
                    if (!Values.ContainsKey(name)) throw new Runtime.Exception(ErrorStatus.InvalidInput, "eInvalidInput");
                    var old = Values[name];
                    Values[name] = old == null || value == null || old.GetType() == value.GetType() ? value : Convert.ChangeType(value, old.GetType());
                    break;
            }
            Core.Application.OnChanged(name);
        }
    }

    public static class Application
    {
        public static DocumentCollection DocumentManager => Core.Application.DocumentManager;
        public static Window MainWindow => Core.Application.MainWindow;
        public static object GetSystemVariable(string name) => Core.Application.GetSystemVariable(name);
        public static void SetSystemVariable(string name, object value) => Core.Application.SetSystemVariable(name, value);
        public static event SystemVariableChangedEventHandler SystemVariableChanged { add => Core.Application.SystemVariableChanged += value; remove => Core.Application.SystemVariableChanged -= value; }
        public static event SystemVariableChangingEventHandler SystemVariableChanging { add => Core.Application.SystemVariableChanging += value; remove => Core.Application.SystemVariableChanging -= value; }
        public static event EventHandler Idle { add => Core.Application.Idle += value; remove => Core.Application.Idle -= value; }
        public static event EventHandler QuitWillStart;
        public static event EventHandler BeginQuit;
        public static void ShowAlertDialog(string message) => Core.Application.ShowAlertDialog(message);
        /// <summary>
        /// In every ShowModalDialog overload the owner and persist arguments are ignored; in
        /// AutoCAD the owner is the dialog's parent window and persist keeps its size and position
        /// between showings.
        /// </summary>
        public static DialogResult ShowModalDialog(Form form) => ShowModalDialog(null, form, false);
        public static DialogResult ShowModalDialog(IWin32Window owner, Form form) => ShowModalDialog(owner, form, false);
        /// <summary>Shows the form; under the host a form with no answer waiting closes by itself when it is first idle, with Cancel, unless the script answers "show".</summary>
        public static DialogResult ShowModalDialog(IWin32Window owner, Form form, bool persist) => Dialogs.ShowModal(form);
        public static DialogResult ShowModalDialog(IntPtr owner, Form form, bool persist) => Dialogs.ShowModal(form);
        public static DialogResult ShowModalDialog(IntPtr owner, Form form) => Dialogs.ShowModal(form);
        /// <summary>Starts a drag of the data from the control; the drop target takes it at once (there is no drawing window to drop on).</summary>
        public static void DoDragDrop(Control source, object data, DragDropEffects effects, Autodesk.AutoCAD.Windows.DropTarget target)
        {
            var e = new DragEventArgs(new DataObject(data), 0, 0, 0, effects, effects);
            target.OnDragEnter(e); target.OnDrop(e);
        }
        public static bool? ShowModalWindow(System.Windows.Window window) => Dialogs.ShowModalWindow(window);
        public static bool? ShowModalWindow(IntPtr owner, System.Windows.Window window) => Dialogs.ShowModalWindow(window);
        public static void ShowModelessDialog(Form form) => ShowModelessDialog(null, form, false);
        public static void ShowModelessDialog(IWin32Window owner, Form form) => ShowModelessDialog(owner, form, false);
        public static void ShowModelessDialog(IWin32Window owner, Form form, bool persist) => Dialogs.ShowModeless(form);
        public static void ShowModelessWindow(System.Windows.Window window) => Dialogs.ShowModelessWindow(window);
        public static Version Version => Core.Application.Version;
        public static object AcadApplication => Core.Application.AcadApplication;
        public static object Preferences => new Interop.AcadPreferences();
        /// <summary>
        /// Always true in this stub, while AutoCAD gives false when a command or script is running.
        /// </summary>
        public static bool IsQuiescent => true;
        public static void Quit() { QuitWillStart?.Invoke(null, EventArgs.Empty); BeginQuit?.Invoke(null, EventArgs.Empty); Session.Input.Clear(); Session.Input.Enqueue("\u0004QUIT"); }
        public static void UpdateScreen() { }
        /// <summary>
        /// Does nothing here, whereas AutoCAD loads the named customization file as a partial menu.
        /// </summary>
        public static void LoadPartialMenu(string file) { }
        public static DocumentWindowCollection DocumentWindowCollection => new DocumentWindowCollection();
        public static StatusBar StatusBar { get; } = new StatusBar();
        public static UserConfigurationManager UserConfigurationManager { get; } = new UserConfigurationManager();
    }

    /// <summary>
    /// Count is fixed at 1 but enumeration yields no windows; AutoCAD's collection holds a window
    /// for each open drawing.
    /// </summary>
    public class DocumentWindowCollection : IEnumerable { public int Count => 1; public IEnumerator GetEnumerator() { yield break; } }
    public class StatusBar { public void Update() { } }
    public class UserConfigurationManager { }

    public class Document : IDisposable
    {
        internal Document(Database db, string name) { Database = db; Name = name; Editor = new Editor(this); }
        public Database Database { get; }
        public Editor Editor { get; }
        public string Name { get; internal set; }
        public bool IsReadOnly => false;
        public bool IsActive => Core.Application.DocumentManager.MdiActiveDocument == this;
        public bool IsNamedDrawing => Database.Filename.Length > 0;
        public string CommandInProgress { get; internal set; } = "";
        public TransactionManager TransactionManager => Database.TransactionManager;
        public Window Window { get; } = new Window();
        public Hashtable UserData { get; } = new Hashtable();
        internal ViewTableRecord View = new ViewTableRecord { CenterPoint = new Point2d(6, 4.5), Height = 9, Width = 12 };
        /// <summary>A new drawing in this window: the first view, an editor with no points or selections.</summary>
        internal void Reset() { View = new ViewTableRecord { CenterPoint = new Point2d(6, 4.5), Height = 9, Width = 12 }; Editor.Reset(); UserData.Clear(); }
        /// <summary>
        /// Neither this lock nor its Dispose does anything; AutoCAD's lock keeps other callers from
        /// changing the document until it is disposed.
        /// </summary>
        public DocumentLock LockDocument() => new DocumentLock();
        public DocumentLock LockDocument(DocumentLockMode mode, string globalCommandName, string localCommandName, bool promptIfFails) => new DocumentLock();
        /// <summary>
        /// The activate, wrapUpInactiveDoc and echoCommand arguments are ignored here, whereas
        /// AutoCAD echoes the string on the command line when echoCommand is true.
        /// </summary>
        public void SendStringToExecute(string command, bool activate, bool wrapUpInactiveDoc, bool echoCommand)
        {
            // a queued command runs after the current one: its words go to the end of the script, one a line
            foreach (var part in command.Replace("\r", "").Split(new[] { '\n' }, StringSplitOptions.None))
                foreach (System.Text.RegularExpressions.Match w in System.Text.RegularExpressions.Regex.Matches(part.TrimEnd(), "\"[^\"]*\"|[^ ]+"))
                    Session.Pending.Add(w.Value);
        }
        public void CloseAndDiscard() { Core.Application.DocumentManager.Close(this); }
        public void CloseAndSave(string fileName) { Database.SaveAs(fileName, DwgVersion.Current); Core.Application.DocumentManager.Close(this); }
        public void Dispose() { }
        public event CommandEventHandler CommandWillStart;
        public event CommandEventHandler CommandEnded;
        public event CommandEventHandler CommandCancelled;
        public event CommandEventHandler CommandFailed;
        public event CommandEventHandler UnknownCommand;
        public event EventHandler ViewChanged;
        public event EventHandler BeginDocumentClose;
        public event EventHandler ImpliedSelectionChanged;
        public event EventHandler LispWillStart;
        public event EventHandler LispEnded;
        internal void OnCommand(string name, int what)
        {
            var e = new CommandEventArgs(name);
            switch (what)
            {
                case 0: CommandWillStart?.Invoke(this, e); break;
                case 1: CommandEnded?.Invoke(this, e); break;
                case 2: CommandCancelled?.Invoke(this, e); break;
                case 3: CommandFailed?.Invoke(this, e); break;
                case 4: UnknownCommand?.Invoke(this, e); break;
            }
        }
        internal void OnViewChanged() => ViewChanged?.Invoke(this, EventArgs.Empty);
        /// <summary>
        /// Null here, where AutoCAD returns the COM AcadDocument object.
        /// </summary>
        public object AcadDocument => null;
        public object GetAcadDocument() => null;
    }
    public enum DocumentLockMode { NotLocked = 0, AutoWrite = 1, NotLockedAutoWrite = 2, Write = 4, ProtectedAutoWrite = 20, Read = 32, ExclusiveWrite = 64 }
    public class DocumentLock : IDisposable { public void Dispose() { } }

    public class CommandEventArgs : EventArgs
    {
        public CommandEventArgs(string name) { GlobalCommandName = name; }
        public string GlobalCommandName { get; }
    }
    public delegate void CommandEventHandler(object sender, CommandEventArgs e);

    public class DocumentCollectionEventArgs : EventArgs
    {
        public DocumentCollectionEventArgs(Document doc) { Document = doc; }
        public Document Document { get; }
    }
    public delegate void DocumentCollectionEventHandler(object sender, DocumentCollectionEventArgs e);
    public class DocumentLockModeChangedEventArgs : EventArgs
    {
        public DocumentLockModeChangedEventArgs(Document doc, string cmd) { Document = doc; GlobalCommandName = cmd; }
        public Document Document { get; }
        public string GlobalCommandName { get; }
        public void Veto() { }
    }
    public delegate void DocumentLockModeChangedEventHandler(object sender, DocumentLockModeChangedEventArgs e);

    /// <summary>The open drawings; the host opens one at start.</summary>
    public class DocumentCollection : IEnumerable
    {
        internal readonly List<Document> Docs = new List<Document>();
        Document active;
        public Document MdiActiveDocument
        {
            get => active;
            set { if (active == value) return; active = value; if (value != null) { HostApplicationServices.WorkingDatabase = value.Database; DocumentBecameCurrent?.Invoke(this, new DocumentCollectionEventArgs(value)); DocumentActivated?.Invoke(this, new DocumentCollectionEventArgs(value)); } }
        }
        public Document CurrentDocument => active;
        public int Count => Docs.Count;
        public bool IsApplicationContext => false;
        public bool DocumentActivationEnabled { get; set; } = true;
        public Document GetDocument(Database db) => Docs.FirstOrDefault(d => d.Database == db);
        internal Document Add(Database db, string name)
        {
            var d = new Document(db, name); Docs.Add(d);
            DocumentCreated?.Invoke(this, new DocumentCollectionEventArgs(d));
            MdiActiveDocument = d; return d;
        }
        /// <summary>
        /// The template argument is ignored and each new drawing starts from an empty database,
        /// whereas AutoCAD builds the drawing from the named template file.
        /// </summary>
        public Document Add(string template) => Add(new Database(true, false), "Drawing" + (Docs.Count + 1) + ".dwg");
        public Document Open(string fileName) => Open(fileName, false, null);
        public Document Open(string fileName, bool forReadOnly) => Open(fileName, forReadOnly, null);
        /// <summary>
        /// The forReadOnly argument is ignored, so IsReadOnly stays false, whereas AutoCAD opens
        /// the drawing read-only when it is true.
        /// </summary>
        public Document Open(string fileName, bool forReadOnly, string password)
        {
            var db = new Database(false, false); db.ReadDwgFile(fileName, System.IO.FileShare.ReadWrite, true, password);
            return Add(db, fileName);
        }
        internal void Close(Document d)
        {
            DocumentToBeDestroyed?.Invoke(this, new DocumentCollectionEventArgs(d));
            Docs.Remove(d);
            if (active == d) { active = null; MdiActiveDocument = Docs.LastOrDefault(); }
            DocumentDestroyed?.Invoke(this, new DocumentDestroyedEventArgs(d.Name));
        }
        public IEnumerator GetEnumerator() => Docs.ToList().GetEnumerator();
        public event DocumentCollectionEventHandler DocumentActivated;
        public event DocumentCollectionEventHandler DocumentBecameCurrent;
        public event DocumentCollectionEventHandler DocumentCreated;
        public event DocumentCollectionEventHandler DocumentToBeDestroyed;
        public event DocumentCollectionEventHandler DocumentToBeActivated;
        public event DocumentCollectionEventHandler DocumentToBeDeactivated;
        public event DocumentDestroyedEventHandler DocumentDestroyed;
        public event DocumentLockModeChangedEventHandler DocumentLockModeChanged;
        public void ExecuteInApplicationContext(ExecuteInApplicationContextCallback callback, object data) => callback(data);
    }
    public delegate void ExecuteInApplicationContextCallback(object userData);
    public class DocumentDestroyedEventArgs : EventArgs { public DocumentDestroyedEventArgs(string name) { FileName = name; } public string FileName { get; } }
    public delegate void DocumentDestroyedEventHandler(object sender, DocumentDestroyedEventArgs e);

    public static class DocumentExtension
    {
        public static object GetAcadDocument(this Document doc) => null;
    }
    public static class DocumentCollectionExtension
    {
        public static Document Add(this DocumentCollection docs, string template) => docs.Add(template);
        public static void CloseAll(this DocumentCollection docs) { foreach (Document d in docs) docs.Close(d); }
    }
}

namespace Autodesk.AutoCAD.ApplicationServices.Core
{
    public static class Application
    {
        static DocumentCollection docs;
        public static DocumentCollection DocumentManager => docs ?? (docs = new DocumentCollection());
        public static Window MainWindow { get; } = new Window();
        /// <summary>
        /// Fixed at 23.1, where AutoCAD reports the running release.
        /// </summary>
        public static Version Version => new Version(23, 1);
        public static object AcadApplication { get; } = new Interop.AcadApplication();
        public static object GetSystemVariable(string name) => SysVars.Get(name);
        public static void SetSystemVariable(string name, object value) => SysVars.Set(name, value);
        public static event SystemVariableChangedEventHandler SystemVariableChanged;
        public static event SystemVariableChangingEventHandler SystemVariableChanging;
        public static event EventHandler Idle;
        internal static void OnChanged(string name) => SystemVariableChanged?.Invoke(null, new SystemVariableChangedEventArgs(name.ToUpperInvariant(), true));
        internal static void OnChanging(string name) => SystemVariableChanging?.Invoke(null, new SystemVariableChangingEventArgs(name.ToUpperInvariant()));
        internal static void OnIdle() => Idle?.Invoke(null, EventArgs.Empty);
        /// <summary>
        /// Writes the message to the host's output instead of showing the modal alert box that
        /// AutoCAD displays.
        /// </summary>
        public static void ShowAlertDialog(string message) => Session.Write("** " + message + " **\n");
        public static object TryGetSystemVariable(string name) => SysVars.Get(name);
        public static string GetSystemVariableString(string name) => Convert.ToString(SysVars.Get(name));
    }
}
