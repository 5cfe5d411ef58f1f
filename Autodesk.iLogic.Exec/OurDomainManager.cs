using Autodesk.iLogic.Common;
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;

namespace Autodesk.iLogic.Exec
{
  /// <summary>
  /// Manages the AppDomain used for rules, including the AssemblyResolve
  /// event to load user-referenced DLLs.
  /// </summary>
  public class OurDomainManager
  {
    readonly string m_domainName;
    AppDomain m_otherDomain;

    public const string DllCountPropertyName = "iLogicDllCount";
    public const string AddinPathPropertyName = "iLogicAddinPath";
    /// <summary>
    /// Maps a file name such as "Foo.dll" to its full path. The last AddDllRef for a given file
    /// name wins. Created lazily and shared by every instance.
    /// </summary>
    static Dictionary<string,string> DllRefs;

    const string InventorInteropName = "Autodesk.Inventor.Interop";
    const string iLogicInterfacesName = "Autodesk.iLogic.Interfaces";
    /// <summary>
    /// null means not yet computed. string.Empty means it was computed and nothing was found, so
    /// the search is not repeated.
    /// </summary>
    static string m_referencedInventorInteropLocation = null;
    const string iLogicCoreName = "Autodesk.iLogic.Core";
    static string m_referencedNLogDllLocation = null;

    // in certain hosting (coming from LiveRules, or creating a compiled rule on the fly),
    // we want to swtich back to looking in only Inventor's folder, not the client's document folder
    internal static bool SafeLoadAssemblyMode { set; get; } = false;

    /// <summary>
    /// The domain name is stored but not used by the members in this file.
    /// </summary>
    public OurDomainManager(string domainName)
    {
      m_domainName = domainName;
    }

    public AppDomain OtherDomain
    {
      get { return m_otherDomain; }
    }

    /// <summary>
    /// Idempotent. Only the first call attaches the resolve handler, so the handler is never added
    /// twice to the current domain.
    /// </summary>
    public AppDomain GetOrCreateOtherDomain(string addinPath)
    {
      // Note: I originally tried to use a completely separate AppDomain, but encountered problems
      // with cross-domain use of types. I haven't found a way to get it work so for now just use the same
      // AppDomain as Inventor, but attach our AssemblyResolve event handler to load other .NET assemblies
      // of user in the same folder as their .ivb file.
      if (m_otherDomain == null)
      {
        m_otherDomain = AppDomain.CurrentDomain;
        // This runs before the handler is attached, so the add-in path is already in place for the
        // first resolve.
        SetAddinPath(addinPath);

        m_otherDomain.AssemblyResolve += new ResolveEventHandler(OnAssemblyResolve);
      }
      return m_otherDomain;
    }

    public void SetAddinPath(string addinPath)
    {
      // Calls made before GetOrCreateOtherDomain are silently ignored. A null or empty path keeps
      // the previous value.
      if (m_otherDomain == null)
        return;
      if (!string.IsNullOrEmpty(addinPath))
      {
          m_otherDomain.SetData(AddinPathPropertyName, addinPath);
      }
    }

    internal static void AddDllRef(string dllRef)
    {
      if (DllRefs == null)
        DllRefs = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
      // The key is only the file name, so two references with the same file name in different
      // folders overwrite each other.
      var fileName = Path.GetFileName(dllRef);
      DllRefs[fileName] = dllRef;
    }

    public void UnloadOtherDomain()
    {
      if (m_otherDomain != null)
      {
        // A new delegate for the same static method removes the existing subscription, because
        // delegate equality compares the target and the method.
        m_otherDomain.AssemblyResolve -= new ResolveEventHandler(OnAssemblyResolve);
        m_otherDomain = null;
      }
    }

    /// <summary>
    /// A missing or null slot gives default(T). A stored value of another type throws
    /// InvalidCastException.
    /// </summary>
    internal static T GetData<T>(AppDomain appDomain, string name)
    {
      object value = appDomain.GetData(name);
      if (value != null)
        return (T)value;
      else
        return default(T);
    }

    /// <summary>
    /// Unloading the AppDomain is no longer supported, so this always returns false.
    /// </summary>
    public bool UnloadOtherDomainIfLarge(int maxAssemCount)
    {
      // The argument is ignored apart from this adjustment. The method always returns false.
      if (maxAssemCount > 100000)
        maxAssemCount--;
      return false;
    }

    /// <summary>
    /// Lookup order: first the GUI references, then the add-in folder unless SafeLoadAssemblyMode
    /// is on. Returning null lets the runtime report the load failure.
    /// </summary>
    static Assembly OnAssemblyResolve(object sender, ResolveEventArgs args)
    {
      Assembly assembly = null;
      AppDomain appDomain = AppDomain.CurrentDomain;
      AssemblyName asmName = new AssemblyName(args.Name);
      string fileName = asmName.Name + ".dll";

      // first check our "our DLLs" references from the GUI
      if (DllRefs != null && DllRefs.TryGetValue(fileName, out string dllRef))
      {
        // A registered path that no longer exists falls through to the add-in folder search.
        if (File.Exists(dllRef))
          assembly = Assembly.LoadFrom(dllRef);
      }

      // Next, check the place where the referencing assembly refers us to.
      if (assembly == null && !SafeLoadAssemblyMode)
      {
        foreach (string pathKey in new string[] { AddinPathPropertyName })
        {
          string location = GetData<string>(appDomain, pathKey);
          if (!string.IsNullOrEmpty(location))
          {
            string testName = Path.Combine(location, fileName);
            if (File.Exists(testName))
              assembly = Assembly.LoadFrom(testName);
          }
          if (assembly != null)
            break;
        }
      }

      return assembly;
    }

    static string ReferencedInventorInteropLocation
    {
      get
      {
        // Computed once per process. If it is first read before the interfaces assembly loads, the
        // empty result is cached for good.
        if (m_referencedInventorInteropLocation == null)
        {
          m_referencedInventorInteropLocation = string.Empty;
          var loadedAssemblies = new List<Assembly>();
          Assembly iLogicInterfaces = null;
          foreach (var assem in AppDomain.CurrentDomain.GetAssemblies())
          {
            if (assem.FullName.StartsWith(InventorInteropName, StringComparison.OrdinalIgnoreCase))
              loadedAssemblies.Add(assem);
            else if (assem.FullName.StartsWith(iLogicInterfacesName, StringComparison.OrdinalIgnoreCase))
              iLogicInterfaces = assem;
          }
          if (iLogicInterfaces != null)
          {
            var refInfos = iLogicInterfaces.GetReferencedAssemblies();
            foreach (var refInfo in refInfos)
            {
              if (refInfo.FullName.StartsWith(InventorInteropName, StringComparison.OrdinalIgnoreCase))
              {
                foreach (Assembly assem in loadedAssemblies)
                {
                  // Only the exact version referenced by the interfaces assembly is chosen, even
                  // when several interop assemblies are loaded.
                  if (assem.FullName == refInfo.FullName)
                  {
                    m_referencedInventorInteropLocation = assem.Location;
                    break;
                    // don't half break because there could be several based on processor type
                  }
                }
              }
            }
          }
        }
        return m_referencedInventorInteropLocation;
      }
    }

    static string ReferencedNLogDllLocation
    {
      get
      {
        // Same caching scheme as the interop lookup, keyed on the NLog version that the core
        // assembly references.
        if (m_referencedNLogDllLocation == null)
        {
          m_referencedNLogDllLocation = string.Empty;
          var loadedAssemblies = new List<Assembly>();
          Assembly iLogicCore = null;
          foreach (var assem in AppDomain.CurrentDomain.GetAssemblies())
          {
            if (assem.FullName.StartsWith("NLog,", StringComparison.OrdinalIgnoreCase))
              loadedAssemblies.Add(assem);
            else if (assem.FullName.StartsWith(iLogicCoreName, StringComparison.OrdinalIgnoreCase))
              iLogicCore = assem;
          }
          if (iLogicCore != null)
          {
            var refInfos = iLogicCore.GetReferencedAssemblies();
            foreach (var refInfo in refInfos)
            {
              if (refInfo.FullName.StartsWith("NLog,", StringComparison.OrdinalIgnoreCase))
              {
                foreach (Assembly assem in loadedAssemblies)
                {
                  if (assem.FullName == refInfo.FullName)
                  {
                    m_referencedNLogDllLocation = assem.Location;
                    break;
                    // don't half break because there could be several based on processor type
                  }
                }
              }
            }
          }
        }
        return m_referencedNLogDllLocation;
      }
    }

    /// <summary>
    /// Figure out what the full name should be if this is only a partial name, such as Survey.dll.
    /// </summary>
    static internal string FullDllNameToLoad(string dllName)
    {
      Assembly assem = null;
      // This check is case-sensitive, unlike the NLog check below. It returns string.Empty when
      // the referenced interop is not loaded.
      if (dllName.StartsWith(InventorInteropName))
        return ReferencedInventorInteropLocation;
      if (string.Equals(dllName, "NLog", StringComparison.OrdinalIgnoreCase) ||
          string.Equals(dllName, "NLog.dll", StringComparison.OrdinalIgnoreCase))
      {
        if (!string.IsNullOrEmpty(ReferencedNLogDllLocation))
          return ReferencedNLogDllLocation;
      }

      // Full names are resolved by what is already loaded, and otherwise by Assembly.Load, which
      // throws if nothing can be found.
      if (IsAssemblyFullName(dllName))
      {
        assem = FindLoadedAssemblyByFullName(dllName);
        if (assem != null)
          return assem.Location;

        assem = Assembly.Load(dllName);
        return assem.Location;
      }

      // if the name is already a full path, just return it since the resolver will be able to handle it
      if (dllName.Contains(":"))
        return dllName;

      // if "dllName" has an instance loaded, return the fullname of the loaded assembly
      assem = FindLoadedAssembly(Path.GetFileNameWithoutExtension(dllName));
      if (assem != null)
        return assem.Location;

      string testName = null;

      // first check where the .ivb is
      if (!SafeLoadAssemblyMode)
      {
        // This is the folder stored by SetAddinPath. It is skipped in SafeLoadAssemblyMode.
        string iVbPath = AppDomain.CurrentDomain.GetData(AddinPathPropertyName)?.ToString();
        if (!string.IsNullOrEmpty(iVbPath))
        {
          testName = Path.Combine(iVbPath, dllName);
          if (FileExists(testName, true))
            return testName;
        }
      }

      // The Inventor folder is checked after the .ivb folder, so a same-named DLL next to the
      // document takes precedence.
      testName = Path.Combine(iLogicDirectories.InventorPath, dllName);
      if (FileExists(testName, true))
          return testName;

      // is it a .NET system dll that just happens to be loaded in this process? i.e. Microsoft.VisualBasic, System.Linq, etc.
      // really *could* cause problems if we are loading up some old version that isn't used in .NET 4.0
      testName = ExternalReferences.FindDotNetSystemDll(dllName);
      if (testName != null)
        return testName;

      // fall back to the name we already have - hopefully found somewhere
      return dllName;
    }

    public static Assembly FindLoadedAssembly(string dllNameNoExt)
    {
      // The trailing comma keeps "Foo" from matching "FooBar". The comparison is ordinal and
      // case-sensitive.
      string someLoadedName = dllNameNoExt + ",";
      foreach (var assem in AppDomain.CurrentDomain.GetAssemblies())
      {
        // sometimes there are two of the same assembly name because the
        // documents get rebuilt with the same dll name; just return the
        // first match
        if (assem.FullName.StartsWith(someLoadedName, StringComparison.Ordinal))
          return assem;
      }
      return null;
    }

    public static Assembly FindLoadedAssemblyByFullName(string fullName)
    {
      foreach (Assembly assem in AppDomain.CurrentDomain.GetAssemblies())
      {
        if (assem.FullName.StartsWith(fullName, StringComparison.Ordinal))
          return assem;
      }
      return null;
    }

    /// <summary>
    /// The second argument has no effect, so this is a plain File.Exists.
    /// </summary>
    public static bool FileExists(string testName, bool doRecentCheck)
    {
      // we used to *also* require that it was recently updated, but this no longer seems to be a requirement

      // check if it exists
      if (!File.Exists(testName))
        return false;

      return true;
    }

    public static bool IsAssemblyFullName(string name)
    {
      // Any one of these keys is enough. A plain file name such as "Foo.dll" has none of them.
      return name.Contains("Version=") || name.Contains("Culture=") || name.Contains("PublicKeyToken=");
    }

    public static string GetFilenameFromFullName(string name)
    {
      try
      {
        AssemblyName asmName = new AssemblyName(name);
        return asmName.Name + ".dll";
      }
      catch
      {
        // A name that AssemblyName cannot parse gives null instead of throwing.
        return null;
      }
    }
  }
}
