using System;
using System.Collections;
using System.Collections.Generic;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.ApplicationServices;
using System.Runtime.InteropServices;
using System.Diagnostics.CodeAnalysis;

namespace aCommon
{
    //-----------------------------------------------------------------------------
    // SysVarCache.cs
    //
    //This class maintains a dictionary of System Variable Save values. Values can be
    //set by setting the Property, or by calling the SetAll function. The values of
    //System Variables set through SysVarCache are automatically maintained - if
    //another app modifies a SysVar cached by SysVarCache then SysVarCache will see
    //this and it will modify its cache to remain up to date.
    //
    //For example,
    //
    // public void MySub()
    // {
    //     using(SysVarCache c = new SysVarCache())
    //     {
    //          string[] v = { "OsMode", "VSMax", "ThisVarWontBeSet?" };
    //          c.Save(v);
    //
    //          c.SetAll(0, v); //We now have osmode=0, vsmax = 0, thisvarwontbeset? = 0
    //          c["Looper"] = 10;
    //
    //          DoSomeEntityCreationOrSomeOtherStuff(); //Values are changing every frame possibly
    //
    //          c["Looper"] = 0;
    //
    //          DoSomeMoreCreationOrChanging();
    // } //c is disposed and all values are restored to their previous
    // //values automatically
    // }
    //
    //Note that if any other apps modify the osmode variable during the
    //running of MySub, the value of osmode will revert to what it was
    //prior to MySub being ran. The notable exception to this is if you
    //set the property through the indexer, like c["thissys"] = 1. In
    //this case the variable will be forever updated.
    //-----------------------------------------------------------------------------
    /// <summary>
    /// SysVarCache
    /// </summary>
    public sealed class SysVarCache : IEnumerable<KeyValuePair<string, object>>,
        IEnumerable, IDisposable
    {
        /// <summary>
        /// True while this class writes a variable itself, so the change handler ignores those
        /// writes.
        /// </summary>
        private bool changing;

        private bool disposed;

        //Creates a new instance. We add our event handler in case the user
        //changes a sysvar we're watching. By doing so we keep our values
        //up to date.
        /// <summary>
        /// SysVarCache
        /// </summary>
        public SysVarCache()
        {
            // Pair every instance with Dispose. The static event keeps this instance reachable
            // until Dispose unsubscribes.
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SystemVariableChanged += OnSystemVariableChanged;
        }

        //We store all our sysvars in a Dictionary with a case-insensitive
        //key comparer. Elements are KeyValuePair<string, object>.
        private Dictionary<string, object> items = new Dictionary<string, object>(StringComparer.InvariantCultureIgnoreCase);

        //Fires when a system variable is modified. We examine the sender
        //args - if the name of the modified sysvar is one we're keeping
        //track of, we delete this.
        private void OnSystemVariableChanged(object sender, SystemVariableChangedEventArgs e)
        {
            // Dropping the entry keeps the outside change: Restore will no longer revert that
            // variable.
            if (!changing && e.Changed && items.ContainsKey(e.Name))
            {
                items.Remove(e.Name);
            }
        }

        /// <summary>
        /// Restore all saved system variables and clear the list.
        /// </summary>
        public void Restore()
        {
            Restore(true);
        }

        //Examine each key-value pair in our dictionary, and if the current value of
        //the sysvar in AutoCAD is not the same as what we know the sysvar to be,
        //we set AutoCAD's value to the value we're keeping track of.
        [SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes")]
        public void Restore(bool clear)
        {
            // The handler is detached while restoring. Our own writes would otherwise remove
            // entries from the dictionary during the foreach, and the enumerator would throw.
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SystemVariableChanged -= OnSystemVariableChanged;
            try
            {
                foreach (KeyValuePair<string, object> kvp in items)
                {
                    // Saved values come from GetSystemVariable, so both sides have the same boxed
                    // type and Equals compares by value. Only variables that differ are written.
                    if (!object.Equals(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable(kvp.Key), kvp.Value))
                    {
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable(kvp.Key, kvp.Value);
                    }
                }
            }
            finally
            {
                // Reattached even when a write throws. In that case the exception skips the clear
                // below and the entries remain.
                Autodesk.AutoCAD.ApplicationServices.Core.Application.SystemVariableChanged += new SystemVariableChangedEventHandler(OnSystemVariableChanged);
            }

            //This just clears our data. Note that we don't clear out regardless of errors -
            //if there's an error you may want to see what the state is in. This is
            //just debugging code but it could support fixing a code sample or something.
            if (clear)
            {
                items.Clear();
            }
        }

        /// <summary>
        /// Restore the value for the sysvar <paramref name="name"/>
        /// </summary>
        /// <returns>
        /// <c>true</c> if <paramref name="name"/> was found in the list of
        /// saved system variables. <c>false</c> if it was not
        /// found.
        /// </returns>
        public bool Restore(string name)
        {
            object currentValue;
            // A saved null is never written back, but it is still removed. The single write is
            // guarded by the flag instead of detaching the handler.
            if ((items.TryGetValue(name, out currentValue) && (currentValue != null) &&
                !object.Equals(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable(name), currentValue)))
            {
                changing = true;
                try
                {
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable(name, currentValue);
                }
                finally
                {
                    changing = false;
                }
            }

            // Returns true whenever the name was cached, even if no write was needed.
            return items.Remove(name);
        }

        /// <summary>
        /// Clears our list of system variables to save.
        /// </summary>
        /// <remarks>
        /// This removes them from the list and doesn't
        /// address them in whatever state they are in in AutoCAD (use the
        /// overload  <see cref="Restore" /> or <see cref="Restore(String)" />
        /// if you need to restore their state).
        /// </remarks>
        public void Clear()
        {
            items.Clear();
        }

        /// <summary>
        /// Returns the number of system variables being watched.
        /// </summary>
        public int Count
        {
            get
            {
                return items.Count;
            }
        }

        //Our private setting method. Must check the key in our Dictionary to decide
        //if we're going to use the current value as the value we want to save.
        private void Set(string name, object newval)
        {
            // A null value is rejected before the name is checked.
            if (newval == null) throw new ArgumentNullException("newval");

            if (string.IsNullOrEmpty(name))
                throw new ArgumentNullException("name");

            // The current value is read before writing, so the first Set for a name records the
            // original. Example: with osmode at 4, Set 0 saves 4. A later Set 8 keeps 4, and
            // Restore puts 4 back.
            object curval = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable(name);

            // If the variable already holds the value, nothing is recorded, and Restore leaves it
            // alone.
            if (!object.Equals(curval, newval))
            {
                changing = true;
                try
                {
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable(name, newval);

                    // The entry is recorded only after the write succeeds. If SetSystemVariable
                    // throws, nothing is cached for that name.
                    if (!items.ContainsKey(name))
                    {
                        items.Add(name, curval);
                    }
                }
                finally
                {
                    changing = false;
                }
            }
        }

        /// <summary>
        /// Sets all system variables using the names as
        /// given in <paramref name="names"/> to the value
        /// of <paramref name="value"/>.
        /// </summary>
        public void SetAll(object value, params string[] names)
        {
            if (names == null) throw new ArgumentNullException("names");

            Autodesk.AutoCAD.ApplicationServices.Core.Application.SystemVariableChanged -= OnSystemVariableChanged;
            try
            {
                // An exception for any name ends the loop. Names handled before it stay set and
                // recorded.
                foreach (string s in names)
                {
                    Set(s, value);
                }
            }
            finally
            { //Bring the event handler back so that this dictionary is up to date when SysVar changes
                Autodesk.AutoCAD.ApplicationServices.Core.Application.SystemVariableChanged += new SystemVariableChangedEventHandler(OnSystemVariableChanged);
            }
        }

        /// <summary>
        /// Add the system variable names from <paramref name="names"/> in the current state to
        /// our Dictionary if they don't already exist. Use this if you need to save the state of
        /// system variables so that you can reset them to these values when you're finished with
        /// them.
        /// </summary>
        public void Save(params string[] names)
        {
            // A null list does nothing, unlike SetAll. Names that are already saved, or repeated,
            // keep their first saved value.
            if (names != null)
            {
                foreach (string s in names)
                {
                    if (!items.ContainsKey(s))
                    {
                        items.Add(s, Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable(s));
                    }
                }
            }
        }

        /// <summary>
        /// Get and Set
        /// </summary>
        public object this[string name]
        {
            get
            {
                // For a cached name this returns the saved value, not the live one. Example: after
                // c["osmode"] = 0 with osmode at 4, c["osmode"] returns 4.
                if (items.ContainsKey(name))
                {
                    return items[name];
                }
                else
                {
                    return Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable(name);
                }
            }
            set
            {
                // Goes through Set, so the first write records the original value. Restore and
                // Dispose put that value back.
                Set(name, value);
            }
        }

        /// <summary>
        /// IDispose Interface Methods
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
        }

        /// <summary>
        /// IDispose Interface Methods
        /// </summary>
        private void Dispose(
          bool disposing)
        {
            if (disposing)
            {
                // Restore reattaches the handler in its finally block, so the detach must come
                // after it.
                Restore();
                Autodesk.AutoCAD.ApplicationServices.Core.Application.SystemVariableChanged -= OnSystemVariableChanged;
                GC.SuppressFinalize(this);
            }

            disposed = true;
        
        }

        /// <summary>
        /// Destructor
        /// </summary>
        ~SysVarCache()
        {
            // Dispose(false) restores nothing. It only marks the instance disposed.
            if (!disposed)
            {
                Dispose(false);
            }
        }

        /// <summary>
        /// Generic Collection Methods and Properties
        /// </summary>
        public IEnumerator<KeyValuePair<string, object>> GetEnumerator()
        {
            // Enumerates the live dictionary. If another party changes a tracked variable during
            // enumeration, an entry is removed and the enumerator is invalidated.
            return items.GetEnumerator();
        }

        /// <summary>
        /// Contains
        /// </summary>
        public bool Contains(string key)
        {
            return items.ContainsKey(key);
        }

        /// <summary>
        /// Keys
        /// </summary>
        public ICollection<string> Keys
        {
            get
            {
                // Returns live views of the dictionary, not copies.
                return items.Keys;
            }
        }
        
        /// <summary>
        /// Remove
        /// </summary>
        public bool Remove(string key)
        {
            // Forgets the saved value without restoring it.
            return items.Remove(key);
        }

        /// <summary>
        /// Values
        /// </summary>
        public ICollection<object> Values
        {
            get
            {
                return items.Values;
            }
        }

        #region IEnumerable Members
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return items.GetEnumerator();
        }
        #endregion
    }
}
