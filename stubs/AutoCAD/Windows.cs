// Stand-in for AutoCAD's .NET API: Autodesk.AutoCAD.Windows (palettes, file and colour dialogs) and the hosting of the plug-ins' forms under the host.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices;

namespace Autodesk.AutoCAD.ApplicationServices
{
    /// <summary>
    /// Modal forms are shown for real, the plug-ins' own ShowDialog and message boxes too; while one is up, script lines
    /// that start with "dlg:" act on it: "dlg:Name=value" sets a control's text/check/selection, "dlg:click Name" clicks
    /// a button, "dlg:ok" / "dlg:cancel" close it, "dlg:shot file" takes a screenshot, "dlg:wait" leaves it to the user.
    /// A form with no "dlg:" line waiting closes itself with Cancel, so a script never hangs on it.
    /// </summary>
    internal static class Dialogs
    {
        internal static readonly List<string> Shown = new List<string>();
        [ThreadStatic] static Timer timer;
        static Form left, seen;
        [ThreadStatic] static bool busy, pumping;
        internal static readonly List<Form> Palettes = new List<Form>();
        /// <summary>The plug-ins' forms seen up since the last command began and not closed since (hidden ones too).</summary>
        static readonly List<Form> up = new List<Form>();
        /// <summary>After a command, as AutoCAD's message loop does: goes on while a form the plug-ins opened is up (driven by the script's
        /// "dlg:" lines as a modal one is) or while a "dlg:" line waits for one the command hid to come back, until a queued command is to run.</summary>
        internal static void Pump()
        {
            if (timer == null) return;
            pumping = true;
            try
            {
                while (Session.Pending.Count == 0 && (Visible().Any() || Session.Input.Count > 0 && Session.Input.Peek().StartsWith("dlg:") && up.Any(f => !f.IsDisposed)))
                { System.Windows.Forms.Application.DoEvents(); System.Threading.Thread.Sleep(10); }
            }
            finally { pumping = false; up.Clear(); }
        }
        static List<Form> Visible() => System.Windows.Forms.Application.OpenForms.Cast<Form>().Where(f => f.Visible && !f.IsDisposed && !Palettes.Contains(f)).ToList();
        /// <summary>Started by the host (and by each modal dialog): a timer that ticks inside every modal loop of its thread.</summary>
        internal static void Watch()
        {
            if (timer != null) return;
            // no display, no forms: the host then runs without one
            if (Environment.OSVersion.Platform == PlatformID.Unix && string.IsNullOrEmpty(Environment.GetEnvironmentVariable("DISPLAY"))) return;
            timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                // a form left to the user is the user's until it hides (a hidden builder shown again is a dialog anew)
                if (left != null && !left.Visible) left = null;
                // a form closed is let go by its owner, whoever closed it (Mono makes the active window the owner of a modal form or message box;
                // left undisposed, it would lay that window out when finalized, after its fonts are gone, and end the run)
                foreach (var f in Visible().Where(f => !up.Contains(f))) { up.Add(f); f.FormClosed += (o, a) => { up.Remove(f); f.Owner = null; }; }
                var form = Visible().LastOrDefault(f => f.Modal || pumping);
                if (form == null || form == left || busy) return;
                if (form != seen) { seen = form; if (!Shown.Contains(form.GetType().Name + "#" + form.GetHashCode())) Session.Write("[dialog " + form.GetType().Name + (string.IsNullOrEmpty(form.Text) ? "" : " \"" + form.Text + "\"") + "]\n"); }
                // acted on from the message loop, not inside the tick: what it opens is driven by the next ticks
                busy = true;
                form.BeginInvoke((Action)(() =>
                {
                    busy = false;
                    // what a handler throws is reported, as AutoCAD does; the dialog stays as the handler left it
                    try { if (form.Visible && !form.IsDisposed) Drive(form); }
                    catch (Exception x) { Session.Write("\n; error: " + x.GetType().Name + ": " + x.Message + "\n"); if (Environment.GetEnvironmentVariable("ACADHOST_TRACE") != null) Session.Write(x + "\n"); }
                }));
            };
            timer.Start();
        }
        internal static DialogResult ShowModal(Form form)
        {
            Shown.Add(form.GetType().Name); Shown.Add(form.GetType().Name + "#" + form.GetHashCode());
            Session.Write("[dialog " + form.GetType().Name + (string.IsNullOrEmpty(form.Text) ? "" : " \"" + form.Text + "\"") + "]\n");
            form.StartPosition = FormStartPosition.CenterScreen;
            Watch();
            // the windows enabled before are enabled after it (Mono leaves them disabled when the dialog hid itself and showed a message box)
            var enabled = System.Windows.Forms.Application.OpenForms.Cast<Form>().Where(f => f.Enabled).ToList();
            try { return form.ShowDialog(); }
            finally { foreach (var f in enabled) if (!f.IsDisposed) f.Enabled = true; }
        }
        static void Drive(Form form)
        {
            // WinForms' file and folder dialogs (unnamed controls under Mono) take "file:path", as the stand-in's own file dialogs do
            if (Session.Input.Count > 0 && Session.Input.Peek().StartsWith("file:") && form.GetType().GetField("owner", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)?.GetValue(form) is CommonDialog cd)
            {
                var path = Session.Input.Dequeue().Substring(5).Trim(); Session.Write("file:" + path + "\n");
                if (cd is FolderBrowserDialog fb) { fb.SelectedPath = path; form.DialogResult = DialogResult.OK; return; }
                ((ComboBox)Field(cd, "fileNameComboBox")).Text = path; ((Button)Field(cd, "openSaveButton")).PerformClick(); return;
            }
            if (Session.Input.Count == 0 || !Session.Input.Peek().StartsWith("dlg:")) { form.DialogResult = DialogResult.Cancel; form.Close(); return; }
            var line = Session.Input.Dequeue().Substring(4).Trim();
            Session.Write("dlg:" + line + "\n");
            if (line.Equals("ok", StringComparison.OrdinalIgnoreCase)) { form.DialogResult = DialogResult.OK; if (!form.Modal) form.Close(); return; }
            if (line.Equals("cancel", StringComparison.OrdinalIgnoreCase)) { form.DialogResult = DialogResult.Cancel; if (!form.Modal) form.Close(); return; }
            if (line.Equals("wait", StringComparison.OrdinalIgnoreCase)) { left = form; return; }
            if (line.StartsWith("click ", StringComparison.OrdinalIgnoreCase)) { (Find(form, line.Substring(6).Trim()) as Button)?.PerformClick(); return; }
            if (line.StartsWith("shot ", StringComparison.OrdinalIgnoreCase)) { Shot(line.Substring(5).Trim()); return; }
            int eq = line.IndexOf('=');
            if (eq > 0) Set(Find(form, line.Substring(0, eq).Trim()), line.Substring(eq + 1));
        }
        internal static void Shot(string file)
        {
            System.Windows.Forms.Application.DoEvents();
            try { using (var p = System.Diagnostics.Process.Start(new System.Diagnostics.ProcessStartInfo("import", "-window root \"" + file + "\"") { UseShellExecute = false })) p.WaitForExit(); }
            catch (System.ComponentModel.Win32Exception) { Session.Write("no screenshot: import not found\n"); }
        }
        static object Field(CommonDialog d, string name) => typeof(FileDialog).GetField(name, System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).GetValue(d);
        internal static Control Find(Control root, string name) => root.Controls.Find(name, true).FirstOrDefault();
        static void Set(Control c, string value)
        {
            switch (c)
            {
                case CheckBox cb: cb.Checked = value == "1" || value.Equals("true", StringComparison.OrdinalIgnoreCase); break;
                case RadioButton rb: rb.Checked = value == "1" || value.Equals("true", StringComparison.OrdinalIgnoreCase); break;
                case ComboBox co: int i = co.FindStringExact(value); if (i >= 0) co.SelectedIndex = i; else co.Text = value; break;
                case ListBox lb: int j = lb.FindStringExact(value); if (j >= 0) lb.SelectedIndex = j; break;
                case NumericUpDown nu: nu.Value = decimal.Parse(value, System.Globalization.CultureInfo.InvariantCulture); break;
                case null: Session.Write("no such control\n"); break;
                default: c.Text = value; break;
            }
        }
        internal static void ShowModeless(Form form) { Shown.Add(form.GetType().Name); Session.Write("[window " + form.GetType().Name + "]\n"); form.Show(); }
        internal static bool? ShowModalWindow(System.Windows.Window w) { Shown.Add(w.GetType().Name); Session.Write("[window " + w.GetType().Name + "]\n"); return false; }
        internal static void ShowModelessWindow(System.Windows.Window w) { Shown.Add(w.GetType().Name); Session.Write("[window " + w.GetType().Name + "]\n"); }
    }
}

namespace Autodesk.AutoCAD.Windows
{
    [Flags] public enum DockSides { None = 0, Left = 4096, Right = 8192, Top = 16384, Bottom = 32768 }
    [Flags] public enum PaletteSetStyles { ShowPropertiesMenu = 16, ShowAutoHideButton = 2, ShowCloseButton = 8, NameEditable = 1, Snappable = 32, ShowTabForSingle = 64, UsePaletteNameAsTitleForSingle = 128, SingleRowDock = 512, SingleColDock = 4096, NoTitleBar = 32768, PauseAutoRollupForChildModalDialog = 65536 }
    public enum StateEventIndex { Show = 0, Hide = 1, ThemeChange = 2 }

    public class PaletteSetStateEventArgs : EventArgs
    {
        public PaletteSetStateEventArgs(StateEventIndex state) { NewState = state; }
        public StateEventIndex NewState { get; }
    }
    public delegate void PaletteSetStateEventHandler(object sender, PaletteSetStateEventArgs e);
    public class PaletteSetMoveEventArgs : EventArgs
    {
        public PaletteSetMoveEventArgs(int x, int y) { X = x; Y = y; }
        public int X { get; }
        public int Y { get; }
    }
    public delegate void PaletteSetMoveEventHandler(object sender, PaletteSetMoveEventArgs e);

    public class Palette
    {
        internal Palette(string name, Control c) { Name = name; Control = c; if (c != null) Need = new Size(Math.Max(c.Width, c.MinimumSize.Width), Math.Max(c.Height, c.MinimumSize.Height)); }
        public string Name { get; set; }
        internal Control Control;
        internal Size Need;
    }

    /// <summary>A dockable palette: a tool window holding the plug-in's user controls, one tab each.</summary>
    public class PaletteSet
    {
        internal readonly Form Form = new Form { FormBorderStyle = FormBorderStyle.SizableToolWindow, ShowInTaskbar = false, StartPosition = FormStartPosition.Manual };
        readonly TabControl tabs = new TabControl { Dock = DockStyle.Fill };
        readonly List<Palette> palettes = new List<Palette>();
        public PaletteSet(string name) { Name = name; Dialogs.Palettes.Add(Form); Form.Controls.Add(tabs); Form.FormClosing += (s, e) => { e.Cancel = true; Visible = false; }; Form.Load += (s, e) => Fit(); }
        public PaletteSet(string name, Guid toolId) : this(name) { Id = toolId; }
        public PaletteSet(string name, string cmd, Guid toolId) : this(name, toolId) { }
        /// <summary>When first shown, the window grows to show each control whole, at its own size or at least its minimum size.</summary>
        void Fit()
        {
            foreach (var p in palettes.Where(p => p.Control != null))
                Form.ClientSize += new Size(Math.Max(0, p.Need.Width - p.Control.Parent.ClientSize.Width), Math.Max(0, p.Need.Height - p.Control.Parent.ClientSize.Height));
        }
        public Guid Id { get; }
        public string Name { get => Form.Text; set => Form.Text = value; }
        public Palette Add(string name, Control control)
        {
            var p = new Palette(name, control); palettes.Add(p);
            var page = new TabPage(name); control.Dock = DockStyle.Fill; page.Controls.Add(control); tabs.TabPages.Add(page);
            return p;
        }
        public Palette Add(string name, System.Windows.Controls.UserControl control) { var p = new Palette(name, null); palettes.Add(p); return p; }
        public Palette AddVisual(string name, System.Windows.Controls.Control control) { var p = new Palette(name, null); palettes.Add(p); return p; }
        public Palette this[int index] => palettes[index];
        public int Count => palettes.Count;
        public void Activate(int index) { if (index < tabs.TabCount) tabs.SelectedIndex = index; }
        public bool Visible
        {
            get => Form.Visible;
            set
            {
                if (value == Form.Visible) return;
                if (value) { Session.Write("[palette " + Name + "]\n"); Form.Show(); } else Form.Hide();
                StateChanged?.Invoke(this, new PaletteSetStateEventArgs(value ? StateEventIndex.Show : StateEventIndex.Hide));
            }
        }
        public Size Size { get => Form.Size; set => Form.Size = value; }
        public Size MinimumSize { get => Form.MinimumSize; set => Form.MinimumSize = value; }
        public Point Location => Form.Location;
        public void SetLocation(Point p) { Form.Location = p; PaletteSetMoved?.Invoke(this, new PaletteSetMoveEventArgs(p.X, p.Y)); }
        public void SetSize(Size s) => Form.Size = s;
        public DockSides DockEnabled { get; set; }
        public DockSides Dock { get; set; }
        public PaletteSetStyles Style { get; set; }
        public bool KeepFocus { get; set; }
        public bool AutoRollUp { get; set; }
        public bool RolledUp { get; set; }
        public double Opacity { get => Form.Opacity * 100; set => Form.Opacity = value / 100; }
        public string Text { get => Form.Text; set => Form.Text = value; }
        public Icon Icon { get => Form.Icon; set { if (value != null) Form.Icon = value; } }
        public bool Anchored => false;
        public IntPtr Handle => Form.Handle;
        public void Close() => Visible = false;
        public void CopyTo(Palette[] a, int i) => palettes.CopyTo(a, i);
        public void EnableTransparency(bool enable) { }
        public event PaletteSetStateEventHandler StateChanged;
        public event PaletteSetMoveEventHandler PaletteSetMoved;
        public event EventHandler Load;
        public event EventHandler Save;
        public event EventHandler Focused;
        public event EventHandler SizeChanged;
        public event EventHandler PaletteActivated;
    }

    /// <summary>A drop target for drags started with Application.DoDragDrop.</summary>
    public class DropTarget
    {
        public virtual void OnDragEnter(DragEventArgs e) { }
        public virtual void OnDragLeave() { }
        public virtual void OnDragOver(DragEventArgs e) { }
        public virtual void OnDrop(DragEventArgs e) { }
        public virtual void OnDrop2(DragEventArgs e) { }
    }

    /// <summary>The file dialog; under the host the script's next line, when it starts with "file:", is the chosen file.</summary>
    public class OpenFileDialog
    {
        [Flags] public enum OpenFileDialogFlags { None = 0, DefaultIsFolder = 16, ForceDefaultFolder = 32, NoTestFileCreate = 64, AllowMultiple = 1, SearchPath = 2, NoFtpSites = 512, AllowAnyExtension = 4, NoUrls = 8, AllowFoldersOnly = 128, DoNotTransferRemoteFiles = 256 }
        public OpenFileDialog(string title, string defaultName, string extension, string dialogName, OpenFileDialogFlags flags) { Title = title; Filename = defaultName ?? ""; }
        public string Title { get; }
        public string Filename { get; private set; }
        public string[] GetFilenames() => new[] { Filename };
        public DialogResult ShowDialog()
        {
            Session.Write("[file dialog " + Title + "]\n");
            if (Session.Input.Count > 0 && Session.Input.Peek().StartsWith("file:")) { Filename = Session.Input.Dequeue().Substring(5).Trim(); return DialogResult.OK; }
            return DialogResult.Cancel;
        }
    }
    public class SaveFileDialog
    {
        [Flags] public enum SaveFileDialogFlags { None = 0, DefaultIsFolder = 16, ForceDefaultFolder = 32, DoNotWarnIfFileExist = 64, AllowAnyExtension = 4, NoFtpSites = 512, NoUrls = 8 }
        public SaveFileDialog(string title, string defaultName, string extension, string dialogName, SaveFileDialogFlags flags) { Title = title; Filename = defaultName ?? ""; }
        public string Title { get; }
        public string Filename { get; private set; }
        public DialogResult ShowDialog()
        {
            Session.Write("[file dialog " + Title + "]\n");
            if (Session.Input.Count > 0 && Session.Input.Peek().StartsWith("file:")) { Filename = Session.Input.Dequeue().Substring(5).Trim(); return DialogResult.OK; }
            return DialogResult.Cancel;
        }
    }

    /// <summary>The colour dialog; under the host the script's next line, when it starts with "color:", is the chosen index.</summary>
    public class ColorDialog
    {
        public Colors.Color Color { get; set; } = Colors.Color.FromColorIndex(Colors.ColorMethod.ByAci, 7);
        public bool IncludeByBlockByLayer { get; set; }
        public DialogResult ShowDialog()
        {
            Session.Write("[color dialog]\n");
            if (Session.Input.Count > 0 && Session.Input.Peek().StartsWith("color:")) { Color = Colors.Color.FromColorIndex(Colors.ColorMethod.ByAci, short.Parse(Session.Input.Dequeue().Substring(6).Trim())); return DialogResult.OK; }
            return DialogResult.Cancel;
        }
        public DialogResult ShowModal() => ShowDialog();
    }
    public class LinetypeDialog
    {
        public DatabaseServices.ObjectId Linetype { get; set; }
        public bool IncludeByBlockByLayer { get; set; }
        public DialogResult ShowDialog() { Session.Write("[linetype dialog]\n"); return DialogResult.Cancel; }
    }
    public class LineWeightDialog
    {
        public DatabaseServices.LineWeight LineWeight { get; set; }
        public DialogResult ShowDialog() { Session.Write("[lineweight dialog]\n"); return DialogResult.Cancel; }
    }
}

namespace Autodesk.AutoCAD.Internal
{
    public static class Utils
    {
        public static DatabaseServices.ObjectId EntLast() => EntLast(DatabaseServices.HostApplicationServices.WorkingDatabase);
        static DatabaseServices.ObjectId EntLast(DatabaseServices.Database db)
        {
            var ms = db.Get<DatabaseServices.BlockTableRecord>(db.CurrentSpaceH);
            foreach (var h in Enumerable.Reverse(ms.Entities)) if (!db.Objects[h].IsErased) return db.Id(h);
            return DatabaseServices.ObjectId.Null;
        }
        public static void PostCommandPrompt() => Session.Write("\nCommand: ");
        public static void SetFocusToDwgView() { }
        public static bool IsCommandDefined(string name) => false;
        public static string[] GetCommandHistory() => new string[0];
        public static void FlushGraphics() { }
    }
}
