// Stand-in for AutoCAD's .NET API: Autodesk.AutoCAD.DatabaseServices core (Database, ObjectId, transactions, objects, XData) over an in-memory drawing.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.GraphicsInterface;
using AcEx = Autodesk.AutoCAD.Runtime.Exception;

[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("acadhost")]

namespace Autodesk.AutoCAD.DatabaseServices
{
    public enum OpenMode { ForRead = 0, ForWrite = 1, ForNotify = 2 }
    public enum DuplicateRecordCloning { NotApplicable = 0, Ignore = 1, Replace = 2, XrefMangleName = 3, MangleName = 4 }
    public enum FindFileHint { Default = 0, FontFile = 1, CompiledShapeFile = 2, TrueTypeFontFile = 3, EmbeddedImageFile = 4, XRefDrawing = 5, PatternFile = 6 }
    public enum DwgVersion { Current = 29, AC1015 = 23, AC1021 = 27, AC1024 = 29, AC1027 = 31, AC1032 = 33, Newest = 33 }
    public enum UnitsValue { Undefined = 0, Inches = 1, Feet = 2, Miles = 3, Millimeters = 4, Centimeters = 5, Meters = 6 }
    public enum SaveType { Unknown = -1, Save12 = 12, Save13 = 13, Save14 = 14, Save2000 = 15 }

    public struct Handle
    {
        public Handle(long value) { Value = value; }
        public long Value { get; }
        public override string ToString() => Value.ToString("X");
        public static bool operator ==(Handle a, Handle b) => a.Value == b.Value;
        public static bool operator !=(Handle a, Handle b) => a.Value != b.Value;
        public override bool Equals(object o) => o is Handle h && h.Value == Value;
        public override int GetHashCode() => Value.GetHashCode();
    }

    /// <summary>Id of an object in a drawing: the drawing and the object's handle.</summary>
    public struct ObjectId : IComparable<ObjectId>
    {
        internal ObjectId(Database db, long handle) { Db = db; H = handle; }
        internal readonly Database Db;
        internal readonly long H;
        public static ObjectId Null => default(ObjectId);
        public bool IsNull => Db == null;
        public bool IsValid => Db != null && Db.Objects.ContainsKey(H);
        public bool IsErased => IsValid && Db.Objects[H].IsErased;
        /// <summary>
        /// IsEffectivelyErased only repeats IsErased in this stub, while AutoCAD also counts an
        /// object as effectively erased when an owner it depends on is erased.
        /// </summary>
        public bool IsEffectivelyErased => IsErased;
        public bool IsResident => IsValid;
        public bool IsWellBehaved => IsValid;
        public Handle Handle => new Handle(H);
        public Database Database => Db;
        public Database OriginalDatabase => Db;
        /// <summary>
        /// OldIdPtr here wraps the object's handle number, not a native object address as in
        /// AutoCAD, so it must not be passed to code that expects a real pointer.
        /// </summary>
        public IntPtr OldIdPtr => new IntPtr(H);
        public long OldId => H;
        public RXClass ObjectClass => IsValid ? RXClass.GetClass(Db.Objects[H].GetType()) : null;
        public DBObject GetObject(OpenMode mode) => GetObject(mode, false, false);
        public DBObject GetObject(OpenMode mode, bool openErased) => GetObject(mode, openErased, false);
        /// <summary>
        /// forceOpenOnLockedLayer is ignored in this stub: AutoCAD refuses to open an entity on a
        /// locked layer for write unless this flag is set, but here such an open always succeeds.
        /// </summary>
        public DBObject GetObject(OpenMode mode, bool openErased, bool forceOpenOnLockedLayer)
        {
            if (IsNull) throw new AcEx(ErrorStatus.NullObjectId);
            if (!IsValid) throw new AcEx(ErrorStatus.InvalidObjectId);
            var o = Db.Objects[H];
            if (o.IsErased && !openErased) throw new AcEx(ErrorStatus.WasErased);
            Db.TransactionManager.Opened(o, mode);
            return o;
        }
        [Obsolete] public DBObject Open(OpenMode mode) => GetObject(mode, false, false);
        [Obsolete] public DBObject Open(OpenMode mode, bool openErased) => GetObject(mode, openErased, false);
        [Obsolete] public DBObject Open(OpenMode mode, bool openErased, bool forceOpenOnLockedLayer) => GetObject(mode, openErased, forceOpenOnLockedLayer);
        public static bool operator ==(ObjectId a, ObjectId b) => a.Db == b.Db && a.H == b.H;
        public static bool operator !=(ObjectId a, ObjectId b) => !(a == b);
        public static bool operator <(ObjectId a, ObjectId b) => a.H < b.H;
        public static bool operator >(ObjectId a, ObjectId b) => a.H > b.H;
        public int CompareTo(ObjectId o) => H.CompareTo(o.H);
        public override bool Equals(object o) => o is ObjectId i && i == this;
        public override int GetHashCode() => H.GetHashCode();
        public override string ToString() => "(" + H + ")";
    }

    public class ObjectIdCollection : System.Collections.ObjectModel.Collection<ObjectId>, IDisposable
    {
        public ObjectIdCollection() { }
        public ObjectIdCollection(ObjectId[] ids) { foreach (var i in ids) Add(i); }
        public void AddRange(IEnumerable<ObjectId> ids) { foreach (var i in ids) Add(i); }
        public void CopyTo(ObjectId[] a) => CopyTo(a, 0);
        public ObjectId[] ToArray() { var a = new ObjectId[Count]; CopyTo(a, 0); return a; }
        public void Dispose() { }
    }

    public class DBObjectCollection : System.Collections.ObjectModel.Collection<DBObject>, IDisposable
    {
        public void Dispose() { }
        public DBObject[] ToArray() { var a = new DBObject[Count]; CopyTo(a, 0); return a; }
    }

    public struct TypedValue
    {
        public TypedValue(int typeCode) : this(typeCode, null) { }
        public TypedValue(int typeCode, object value) { TypeCode = (short)typeCode; Value = value; }
        public short TypeCode { get; }
        public object Value { get; }
        public override string ToString() => "(" + TypeCode + "," + Value + ")";
        public override bool Equals(object o) => o is TypedValue t && t.TypeCode == TypeCode && Equals(t.Value, Value);
        public override int GetHashCode() => TypeCode;
        public static bool operator ==(TypedValue a, TypedValue b) => a.Equals(b);
        public static bool operator !=(TypedValue a, TypedValue b) => !a.Equals(b);
    }

    public sealed class ResultBuffer : DisposableWrapper, IEnumerable<TypedValue>, IEnumerable
    {
        internal readonly List<TypedValue> Items = new List<TypedValue>();
        public ResultBuffer() { }
        public ResultBuffer(params TypedValue[] values) { Items.AddRange(values); }
        public void Add(TypedValue v) => Items.Add(v);
        public void Add(object v) => Items.Add((TypedValue)v);
        public TypedValue[] AsArray() => Items.ToArray();
        public ResultBufferEnumerator GetEnumerator() => new ResultBufferEnumerator(Items.ToList());
        IEnumerator<TypedValue> IEnumerable<TypedValue>.GetEnumerator() => GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
        internal ResultBuffer Copy() => new ResultBuffer(Items.ToArray());
        System.Runtime.InteropServices.GCHandle handle;
        /// <summary>A handle the native stand-in hands back (acedCmd), freed on Dispose.</summary>
        public override IntPtr UnmanagedObject
        {
            get { if (!handle.IsAllocated) handle = System.Runtime.InteropServices.GCHandle.Alloc(this); return System.Runtime.InteropServices.GCHandle.ToIntPtr(handle); }
        }
        public override void Dispose() { if (handle.IsAllocated) handle.Free(); base.Dispose(); }
        public override string ToString() => string.Join("", Items);
    }

    public class ResultBufferEnumerator : IEnumerator<TypedValue>
    {
        readonly List<TypedValue> items; int i = -1;
        internal ResultBufferEnumerator(List<TypedValue> items) { this.items = items; }
        public TypedValue Current => items[i];
        object IEnumerator.Current => Current;
        public bool MoveNext() => ++i < items.Count;
        public void Reset() => i = -1;
        public void Dispose() { }
    }

    public class IdPair
    {
        internal IdPair(ObjectId key, ObjectId value, bool cloned, bool primary) { Key = key; Value = value; IsCloned = cloned; IsPrimary = primary; }
        public ObjectId Key { get; }
        public ObjectId Value { get; }
        public bool IsCloned { get; }
        public bool IsPrimary { get; }
        /// <summary>
        /// IsOwnerXlated is always true in this stub, whereas AutoCAD reports whether the owner id
        /// of the pair has actually been translated during the clone.
        /// </summary>
        public bool IsOwnerXlated => true;
    }

    public class IdMapping : DisposableWrapper, IEnumerable<IdPair>, IEnumerable
    {
        internal readonly Dictionary<ObjectId, IdPair> Map = new Dictionary<ObjectId, IdPair>();
        public IdPair this[ObjectId key] => Map[key];
        public bool Contains(ObjectId key) => Map.ContainsKey(key);
        public void Add(IdPair pair) => Map[pair.Key] = pair;
        public Database DestinationDatabase { get; internal set; }
        public IEnumerator<IdPair> GetEnumerator() => Map.Values.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class ObjectEventArgs : EventArgs
    {
        public ObjectEventArgs(DBObject o) { DBObject = o; }
        public DBObject DBObject { get; }
    }
    public delegate void ObjectEventHandler(object sender, ObjectEventArgs e);
    public class ObjectErasedEventArgs : EventArgs
    {
        public ObjectErasedEventArgs(DBObject o, bool erased) { DBObject = o; Erased = erased; }
        public DBObject DBObject { get; }
        public bool Erased { get; }
    }
    public delegate void ObjectErasedEventHandler(object sender, ObjectErasedEventArgs e);

    /// <summary>Base of every object of a drawing: id, owner, XData, extension dictionary, erase state.</summary>
    public class DBObject : Drawable
    {
        internal Database Db;
        internal long H;
        internal long OwnerH;
        internal long ExtDictH;
        internal List<TypedValue> XDataItems = new List<TypedValue>();
        bool erased;
        internal bool WriteOpen;

        public ObjectId ObjectId => Db == null || H == 0 ? ObjectId.Null : new ObjectId(Db, H);
        public override ObjectId Id => ObjectId;
        public ObjectId OwnerId { get => Db == null || OwnerH == 0 ? ObjectId.Null : new ObjectId(Db, OwnerH); set => OwnerH = value.H; }
        public Handle Handle => new Handle(H);
        public Database Database => Db;
        public bool IsErased => erased;
        /// <summary>
        /// IsNewObject, IsModified and IsReadEnabled are always true here, and IsNotifyEnabled is
        /// always false, while AutoCAD reports the object's actual creation, modification and open
        /// state.
        /// </summary>
        public bool IsNewObject => true;
        public bool IsModified => true;
        public bool IsWriteEnabled => WriteOpen;
        public bool IsReadEnabled => true;
        public bool IsNotifyEnabled => false;
        public bool IsAProxy => false;
        /// <summary>
        /// IsTransactionResident is true for any object in a drawing in this stub; in AutoCAD it is
        /// true only for objects opened through a transaction.
        /// </summary>
        public bool IsTransactionResident => Db != null;
        public override bool IsPersistent => Db != null && H != 0;
        public bool HasSaveVersionOverride { get; set; }
        public bool MergeStyle { get; set; }
        public event ObjectEventHandler Modified;
        public event ObjectErasedEventHandler Erased;
        public event EventHandler Copied;

        public ObjectId ExtensionDictionary => Db == null || ExtDictH == 0 ? ObjectId.Null : new ObjectId(Db, ExtDictH);
        public void CreateExtensionDictionary()
        {
            if (ExtDictH != 0) return;
            if (Db == null) throw new AcEx(ErrorStatus.NotInDatabase);
            var d = new DBDictionary();
            Db.AddObject(d, H);
            ExtDictH = d.H;
        }
        public void ReleaseExtensionDictionary()
        {
            if (ExtDictH != 0 && Db.Objects[ExtDictH] is DBDictionary d && d.Count == 0) { d.Erase(); ExtDictH = 0; }
        }

        /// <summary>XData: 1001 application groups; setting it replaces the groups it names (a group with nothing after its name is removed).</summary>
        public ResultBuffer XData
        {
            get => XDataItems.Count == 0 ? null : new ResultBuffer(XDataItems.ToArray());
            set
            {
                if (value == null) return;
                var groups = SplitXData(XDataItems);
                foreach (var g in SplitXData(value.Items))
                {
                    if (Db != null && !string.IsNullOrEmpty(g.Key) && !Db.RegAppExists(g.Key)) throw new AcEx(ErrorStatus.InvalidInput, "eRegappIdNotFound");
                    groups.RemoveAll(x => string.Equals(x.Key, g.Key, StringComparison.OrdinalIgnoreCase));
                    if (g.Value.Count > 1) groups.Add(g);
                }
                XDataItems = groups.SelectMany(x => x.Value).ToList();
                OnModified();
            }
        }
        static List<KeyValuePair<string, List<TypedValue>>> SplitXData(IEnumerable<TypedValue> items)
        {
            var res = new List<KeyValuePair<string, List<TypedValue>>>();
            foreach (var t in items)
            {
                if (t.TypeCode == 1001) res.Add(new KeyValuePair<string, List<TypedValue>>(Convert.ToString(t.Value), new List<TypedValue> { t }));
                else if (res.Count > 0) res[res.Count - 1].Value.Add(t);
            }
            return res;
        }
        public ResultBuffer GetXDataForApplication(string appName)
        {
            var g = SplitXData(XDataItems).FirstOrDefault(x => string.Equals(x.Key, appName, StringComparison.OrdinalIgnoreCase));
            return g.Value == null ? null : new ResultBuffer(g.Value.ToArray());
        }

        public void Erase() => Erase(true);
        public void Erase(bool erasing)
        {
            if (Db == null) throw new AcEx(ErrorStatus.NotInDatabase);
            if (erased && erasing) throw new AcEx(ErrorStatus.WasErased);
            if (erased == erasing) return;
            Db.TransactionManager.Opened(this, OpenMode.ForWrite);
            erased = erasing;
            Erased?.Invoke(this, new ObjectErasedEventArgs(this, erasing));
            Db.OnObjectErased(this, erasing);
        }
        public void UpgradeOpen() { WriteOpen = true; Db?.TransactionManager.Opened(this, OpenMode.ForWrite); }
        public void DowngradeOpen() { WriteOpen = false; }
        public void UpgradeFromNotify() { }
        public void DowngradeToNotify(bool wasWritable) { }
        public void Close() { WriteOpen = false; }
        /// <summary>
        /// Cancel does nothing here, unlike AutoCAD, where it closes the object and discards the
        /// changes made since it was opened.
        /// </summary>
        public void Cancel() { }
        public override void Dispose() { WriteOpen = false; }
        public virtual void SetPaperOrientation(bool portrait) { }
        /// <summary>
        /// swapXdata and swapExtDict are ignored: only the handles and table slots are swapped, so
        /// XData and extension dictionaries always stay with their objects, while in AutoCAD these
        /// flags let them move with the ids.
        /// </summary>
        public void SwapIdWith(ObjectId other, bool swapXdata, bool swapExtDict)
        {
            var o = Db.Objects[other.H]; long h = H;
            Db.Objects[h] = o; Db.Objects[other.H] = this; o.H = h; H = other.H;
        }
        internal void OnModified() { if (Db != null) Modified?.Invoke(this, new ObjectEventArgs(this)); }

        /// <summary>A copy of the object that belongs to no drawing (lists are copied, not shared).</summary>
        public virtual object Clone()
        {
            var c = (DBObject)MemberwiseClone();
            c.CopyLists(true);
            c.Db = null; c.H = 0; c.OwnerH = 0; c.ExtDictH = 0; c.erased = false; c.Modified = null; c.Erased = null; c.Copied = null;
            return c;
        }
        internal virtual void CopyLists(bool deep = false)
        {
            for (var t = GetType(); t != typeof(object); t = t.BaseType)
                foreach (var f in t.GetFields(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly))
                {
                    var v = f.GetValue(this);
                    if (v is IList l && v.GetType().IsGenericType)
                    {
                        var copy = (IList)Activator.CreateInstance(v.GetType(), l);
                        if (deep) for (int i = 0; i < copy.Count; i++) if (copy[i] is DBObject d) copy[i] = d.Clone();
                        f.SetValue(this, copy);
                    }
                    else if (v is IDictionary d && v.GetType().IsGenericType) f.SetValue(this, Activator.CreateInstance(v.GetType(), d));
                }
        }
        internal void RestoreFrom(DBObject snapshot)
        {
            for (var t = GetType(); t != typeof(object); t = t.BaseType)
                foreach (var f in t.GetFields(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.DeclaredOnly))
                    if (!typeof(Delegate).IsAssignableFrom(f.FieldType)) f.SetValue(this, f.GetValue(snapshot));
        }
        internal DBObject Snapshot() { var c = (DBObject)MemberwiseClone(); c.CopyLists(); return c; }

        /// <summary>Copies the object (and what it owns) into the owner's drawing, recording ids in the mapping.</summary>
        public virtual DBObject DeepClone(DBObject owner, IdMapping idMap, bool isPrimary)
        {
            var db = owner?.Db ?? Db;
            return db.CloneInto(this, owner?.H ?? OwnerH, idMap, isPrimary);
        }
        public virtual DBObject WblockClone(RXObject owner, IdMapping idMap, bool isPrimary) => DeepClone(owner as DBObject, idMap, isPrimary);
        /// <summary>The ids this object holds of other objects (translated when it is cloned).</summary>
        internal virtual void TranslateIds(Func<long, long> map) { }
        /// <summary>The objects this object owns (cloned and erased with it).</summary>
        internal virtual IEnumerable<long> OwnedHandles() { if (ExtDictH != 0) yield return ExtDictH; }
        internal DBObject OwnerObject => Db != null && OwnerH != 0 && Db.Objects.TryGetValue(OwnerH, out var o) ? o : null;
    }

    public class Transaction : DisposableWrapper
    {
        internal readonly TransactionManager Manager;
        internal readonly Dictionary<DBObject, DBObject> Snapshots = new Dictionary<DBObject, DBObject>();
        internal readonly List<DBObject> Created = new List<DBObject>();
        bool done;
        internal Transaction(TransactionManager m) { Manager = m; }
        public TransactionManager TransactionManager => Manager;
        public virtual DBObject GetObject(ObjectId id, OpenMode mode) => GetObject(id, mode, false, false);
        public virtual DBObject GetObject(ObjectId id, OpenMode mode, bool openErased) => GetObject(id, mode, openErased, false);
        public virtual DBObject GetObject(ObjectId id, OpenMode mode, bool openErased, bool forceOpenOnLockedLayer)
        {
            var o = id.GetObject(mode, openErased, forceOpenOnLockedLayer);
            if (mode == OpenMode.ForWrite) Touch(o);
            return o;
        }
        internal void Touch(DBObject o)
        {
            o.WriteOpen = true;
            if (!Created.Contains(o) && !Snapshots.ContainsKey(o)) Snapshots[o] = o.Snapshot();
        }
        public virtual void AddNewlyCreatedDBObject(DBObject obj, bool add)
        {
            if (add) { if (!Created.Contains(obj)) Created.Add(obj); }
            else Created.Remove(obj);
        }
        public virtual void Commit() { Finish(true); }
        public virtual void Abort()
        {
            if (done) return;
            foreach (var kv in Snapshots) kv.Key.RestoreFrom(kv.Value);
            foreach (var o in Created) if (o.Db != null) o.Db.Remove(o);
            Finish(false);
        }
        void Finish(bool commit)
        {
            if (done) return;
            done = true;
            // an object stays open for write while an outer transaction still holds it
            foreach (var o in Snapshots.Keys) { o.WriteOpen = Manager.HeldOutside(this, o, commit); if (commit) o.OnModified(); }
            if (commit && (Snapshots.Count > 0 || Created.Count > 0)) ApplicationServices.SysVars.Modified();
            Manager.Ended(this, commit);
        }
        public override void Dispose() { if (!done) Abort(); base.Dispose(); }
        public DBObject[] GetAllObjects() => Snapshots.Keys.Concat(Created).ToArray();
    }

    public class OpenCloseTransaction : Transaction
    {
        /// <summary>
        /// This stub pushes an OpenCloseTransaction onto the manager's stack, so TopTransaction
        /// returns it and nested commits merge into it, whereas in AutoCAD such a transaction is
        /// kept apart from the TransactionManager stack.
        /// </summary>
        public OpenCloseTransaction() : base(HostApplicationServices.WorkingDatabase.TransactionManager) { Manager.Push(this); }
        internal OpenCloseTransaction(TransactionManager m) : base(m) { m.Push(this); }
    }

    public class TransactionManager : RXObject
    {
        internal readonly Database Db;
        readonly List<Transaction> stack = new List<Transaction>();
        internal TransactionManager(Database db) { Db = db; }
        public Transaction StartTransaction() { var t = new Transaction(this); stack.Add(t); return t; }
        public OpenCloseTransaction StartOpenCloseTransaction() => new OpenCloseTransaction(this);
        internal void Push(Transaction t) => stack.Add(t);
        public Transaction TopTransaction => stack.Count == 0 ? null : stack[stack.Count - 1];
        public int NumberOfActiveTransactions => stack.Count;
        public DBObject GetObject(ObjectId id, OpenMode mode) => GetObject(id, mode, false, false);
        public DBObject GetObject(ObjectId id, OpenMode mode, bool openErased) => GetObject(id, mode, openErased, false);
        public DBObject GetObject(ObjectId id, OpenMode mode, bool openErased, bool forceOpenOnLockedLayer)
            => TopTransaction != null ? TopTransaction.GetObject(id, mode, openErased, forceOpenOnLockedLayer) : id.GetObject(mode, openErased, forceOpenOnLockedLayer);
        public void AddNewlyCreatedDBObject(DBObject obj, bool add) => TopTransaction?.AddNewlyCreatedDBObject(obj, add);
        /// <summary>
        /// These graphics calls are empty in this stub, whereas in AutoCAD they queue and redraw
        /// the changed entities on screen.
        /// </summary>
        public void QueueForGraphicsFlush() { }
        public void FlushGraphics() { }
        public void EnableGraphicsFlush(bool enable) { }
        internal void Opened(DBObject o, OpenMode mode) { if (mode == OpenMode.ForWrite) { if (TopTransaction != null) TopTransaction.Touch(o); else o.WriteOpen = true; } }
        internal void Created(DBObject o) { TopTransaction?.AddNewlyCreatedDBObject(o, true); }
        internal bool HeldOutside(Transaction t, DBObject o, bool commit)
        {
            int i = stack.IndexOf(t);
            return i > 0 && (commit || stack[i - 1].Snapshots.ContainsKey(o) || stack[i - 1].Created.Contains(o));
        }
        internal void Ended(Transaction t, bool commit)
        {
            int i = stack.IndexOf(t);
            if (i < 0) return;
            // an inner transaction's work belongs to the outer one until that one ends
            if (i > 0 && commit)
            {
                var outer = stack[i - 1];
                foreach (var kv in t.Snapshots) if (!outer.Snapshots.ContainsKey(kv.Key) && !outer.Created.Contains(kv.Key)) outer.Snapshots[kv.Key] = kv.Value;
                foreach (var o in t.Created) if (!outer.Created.Contains(o)) outer.Created.Add(o);
            }
            stack.RemoveAt(i);
        }
    }

    public static class HostApplicationServices
    {
        static Database working;
        public static Database WorkingDatabase
        {
            // When no database has been set, this stub creates a fresh drawing on first access and
            // keeps returning it, whereas in AutoCAD the working database follows the active
            // document.
            get => working ?? (working = new Database(true, true));
            set => working = value;
        }
        public static HostApplicationServicesCurrent Current { get; } = new HostApplicationServicesCurrent();
    }

    /// <summary>File lookup along the support paths (ACADPREFIX) and the working folder.</summary>
    public class HostApplicationServicesCurrent
    {
        public string FindFile(string fileName, Database db, FindFileHint hint)
        {
            if (System.IO.File.Exists(fileName)) return System.IO.Path.GetFullPath(fileName);
            var paths = Convert.ToString(ApplicationServices.Core.Application.GetSystemVariable("ACADPREFIX")) ?? "";
            foreach (var p in paths.Split(';'))
                if (p.Length > 0 && System.IO.File.Exists(System.IO.Path.Combine(p, System.IO.Path.GetFileName(fileName)))) return System.IO.Path.Combine(p, System.IO.Path.GetFileName(fileName));
            throw new AcEx(ErrorStatus.FileNotFound);
        }
        /// <summary>
        /// These registry keys and the product, program and company strings are fixed text here,
        /// whereas AutoCAD reports values for the installed product.
        /// </summary>
        public string MachineRegistryProductRootKey => @"Software\Autodesk\AutoCAD\R23.1\ACAD-3001:409";
        public string UserRegistryProductRootKey => @"Software\Autodesk\AutoCAD\R23.1\ACAD-3001:409";
        public string GetRegistryProductRootKey() => UserRegistryProductRootKey;
        public string Product => "AutoCAD";
        public string Program => "acad";
        public string CompanyName => "Stand-in";
    }
}
