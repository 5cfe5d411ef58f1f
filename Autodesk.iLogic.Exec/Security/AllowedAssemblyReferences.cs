using Mono.Cecil;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace Autodesk.iLogic.Exec.Security
{
  /// <summary>
  /// This code is used to make sure the simulation/sandbox rejects stuff that should be
  /// considered 'unsafe', since it has access to interop assemblies or lower-level .NET
  /// capabilies that can be used for harmful purposes.
  /// </summary>
  class AllowedAssemblyReferences
  {
    /// <summary>
    /// Fills _assemblyNames with the identity to accept for each filtered assembly name. An entry
    /// that stays null is judged by _possiblyNotLoaded only.
    /// </summary>
    internal static void Initialize(ReferenceFilterTree filterTree)
    {
      InitializePossiblyNotloadedInfo();

      // first make a list of assembly names to look for
      foreach (var assemFilter in filterTree.AssemblyFilters)
      {
        // Duplicate assembly names in the filter collapse into one slot.
        _assemblyNames[assemFilter.AssemblyName] = null;
      }

      // check the assemblies until we find the matches - we want to look for whatever assembly
      // we find first, because we might have the official ones (.NET x.x) and the ones that get
      // built into dynamic code (not loaded, but required)
      int missing = _assemblyNames.Count;

      // Counts slots filled so far. Once it reaches the number of names, the scans stop.
      int currentCount = 0;
      foreach (var asm in AppDomain.CurrentDomain.GetAssemblies())
      {
        var assemblyName = asm.GetName();
        if (assemblyName.Name == "Autodesk.iLogic" ||
            assemblyName.Name == "Autodesk.iLogic.UiBuilder" ||
            assemblyName.Name == "Autodesk.iLogic.CommonUI")
        {
          var pubKey = assemblyName.GetPublicKey();
          // Only the unsigned builds of these iLogic assemblies are used as the source of
          // reference identities.
          if (pubKey == null || pubKey.Length == 0) // no public key, so see what else it's referencing
          {
            var refAssemblies = asm.GetReferencedAssemblies();
            foreach (var refAssem in refAssemblies)
            {
              AssemblyName checkName;
              // The first assembly that supplies a name wins. Later references to the same name
              // are not recorded.
              if (_assemblyNames.TryGetValue(refAssem.Name, out checkName)
                  && checkName == null)
              {
                _assemblyNames[refAssem.Name] = refAssem;
                currentCount++;
                if (currentCount == missing)
                  break;
              }
            }
            if (currentCount == missing)
              break;
          }
        }
      }

      // not all versions of Inventor/Vault/CAD systems have these exact same assembly names,
      // so we might still be checking for a few names
      if (currentCount < missing && _assemblyNames["System.Private.CoreLib"] == null)
      {
        var coreLibAssem = typeof(object).GetTypeInfo().Assembly;
        if (coreLibAssem.FullName.StartsWith("System.Private.CoreLib"))
        {
          _assemblyNames["System.Private.CoreLib"] = coreLibAssem.GetName();
          currentCount++;
        }
      }

      // if all else fails and we didn't get one of the above - i.e. they are just referencing
      // the typical .NET assemblies in a .NET 4.0 program - we need to do this crazy check
      // on version and key token to make sure we approve it
      // Most notably, this will get the Microsoft.VisualBasic and mscorlib instances
      if (currentCount < missing)
      {
        foreach (var asm in AppDomain.CurrentDomain.GetAssemblies())
        {
          var assemblyName = asm.GetName();

          string key;
          if (_assemblyNames.TryGetValue(assemblyName.Name, out AssemblyName checkName)
              && checkName == null && _possiblyNotLoaded.TryGetValue(key = assemblyName.Name, out AssemblyIdInfo v))
          {
            // Only the major version is compared. Any major version at or above the minimum, with
            // a matching token, is accepted.
            if (assemblyName.Version.Major >= v.MinimumVersion &&
                  ArraysEqual(assemblyName.GetPublicKeyToken(), v.PublicKeyToken))
            {
              _assemblyNames[key] = assemblyName;
              currentCount++;
            }
          }
        }
      }
    }

    static void InitializePossiblyNotloadedInfo()
    {
      // Token shared by most entries. mscorlib and System.Web.HttpUtility have their own tokens.
      byte[] defaultPubKeyToken = { 0xb0, 0x3f, 0x5f, 0x7f, 0x11, 0xd5, 0x0a, 0x3a };
      // Calling Initialize again overwrites these entries by key, so it does not throw.
      _possiblyNotLoaded["Microsoft.VisualBasic"] = new AssemblyIdInfo(7, defaultPubKeyToken);
      _possiblyNotLoaded["Microsoft.VisualBasic.Core"] = new AssemblyIdInfo(7, defaultPubKeyToken);
      _possiblyNotLoaded["mscorlib"] = new AssemblyIdInfo(7, new byte[] { 0xb7, 0x7a, 0x5c, 0x56, 0x19, 0x34, 0xe0, 0x89 });
      _possiblyNotLoaded["System.Collections.Specialized"] = new AssemblyIdInfo(7, defaultPubKeyToken);
      _possiblyNotLoaded["System.Linq.Parallel"] = new AssemblyIdInfo(7, defaultPubKeyToken);
      _possiblyNotLoaded["System.Runtime"] = new AssemblyIdInfo(7, defaultPubKeyToken);
      _possiblyNotLoaded["System.Runtime.Numerics"] = new AssemblyIdInfo(7, defaultPubKeyToken);
      _possiblyNotLoaded["System.Text.RegularExpressions"] = new AssemblyIdInfo(7, defaultPubKeyToken);
      _possiblyNotLoaded["System.Web.HttpUtility"] = new AssemblyIdInfo(7, new byte[] { 0xcc, 0x7b, 0x13, 0xff, 0xcd, 0x2d, 0xdd, 0x51 });
    }

    internal static bool NotLoadedButIsAllowed(AssemblyNameReference assemNameRef)
    {
      // A reference with a null token matches only an entry whose token is also null.
      if (_possiblyNotLoaded.TryGetValue(assemNameRef.Name, 
        out AssemblyIdInfo idInfo) && assemNameRef.Version.Major >= idInfo.MinimumVersion && ArraysEqual(assemNameRef.PublicKeyToken, idInfo.PublicKeyToken))
        return true;
      return false;
    }

    /// <summary>
    /// Return whether the given reference name is allowed for Simulation/security reasons.
    /// </summary>
    internal static bool IsAllowed(AssemblyNameReference assemNameRef)
    {
      bool isAllowed = true;
      // A name that is missing, or present but unresolved, falls back to the fixed identity list.
      if (!_assemblyNames.TryGetValue(assemNameRef.Name, out AssemblyName validName) ||
          validName == null)
      {
        isAllowed = NotLoadedButIsAllowed(assemNameRef); // only returns true for Microsoft.VisualBasic, mscorlib, System*
      }
      else if (!ArraysEqual(assemNameRef.PublicKeyToken, validName.GetPublicKeyToken()))
      {
        isAllowed = false;
      }
      else if (assemNameRef.Version.Major < validName.Version.Major)
      {
        isAllowed = false;
      }
      return isAllowed;
    }

    /// <summary>
    /// Return whether two arrays of data are equal or not.
    /// </summary>
    static bool ArraysEqual<T>(T[] a, T[] b)
    {
      // Two null arrays count as equal, so two references with no token compare equal.
      if (a == null && b == null) return true;
      if (a == null || b == null) return false;
      return a.SequenceEqual(b);
    }

    /// <summary>
    /// Shared static state. It keeps its values across Initialize calls and is never cleared.
    /// </summary>
    static Dictionary<string, AssemblyName> _assemblyNames = new Dictionary<string, AssemblyName>();

    static Dictionary<string, AssemblyIdInfo> _possiblyNotLoaded = new Dictionary<string, AssemblyIdInfo>();
  }

  class AssemblyIdInfo
  {
    internal int MinimumVersion { get; }
    internal byte[] PublicKeyToken { get; }

    internal AssemblyIdInfo(int minVersion, byte[] publicKeyToken)
    {
      MinimumVersion = minVersion;
      PublicKeyToken = publicKeyToken;
    }
  }
}
