/*
 * Prepares inputs for compiling VB rules with Roslyn: metadata references to .NET system and
 * application DLLs, global imports, and extra companion DLLs needed on .NET versions above 4. The
 * system reference list is built once and cached; the .NET version and runtime directory are read
 * lazily and cached. The Windows desktop directory is only learned as a side effect of
 * GetSystemReferences seeing System.Windows.Forms loaded. Until the first AddSystemReferences
 * call, FindDotNetSystemDll and IsDotNetSystemDll therefore only search the runtime directory.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;

using Microsoft.CodeAnalysis;
using Microsoft.CodeAnalysis.VisualBasic;

namespace Autodesk.iLogic.Exec
{
    public class ExternalReferences
    {
        /// <summary>
        /// The list of dll names typically needed to compile a rule.
        /// Plus a few more that we regularly need in iLogic rules...
        /// </summary>
        public static string[] ReferencedSystemDlls { get; } = { "System.dll", "System.Core.dll", "System.Windows.Forms.dll", "Microsoft.VisualBasic.dll" };

        /// <summary>
        /// Null until the first AddSystemReferences call; after that the same reference objects are
        /// handed out for the life of the static state.
        /// </summary>
        private static List<MetadataReference> _systemReferencesCache = null;

        //
        // Some dlls need other dlls in newer versions of .NET in order to compile.
        //
        private static Dictionary<string, List<string>> _expandedDlls = new Dictionary<string, List<string>>(StringComparer.OrdinalIgnoreCase)
        {
            // "System.Drawing" is different than the others in that it can generate two new dlls.
            { "System.Drawing", new List<string>() { "System.Drawing.Primitives", "System.Drawing.Common" } },
            { "System.Numerics", new List<string>() { "System.Runtime.Numerics" } },
            { "System.Runtime.Serialization", new List<string>() { "System.Private.DataContractSerialization" } },
			{ "System.Web", new List<string>() { "System.Web.HttpUtility" } },
			{ "System.Xml", new List<string>() { "System.Xml.ReaderWriter", "System.Private.Xml" } },
			{ "System.Xml.Linq", new List<string>() { "System.Xml.XDocument", "System.Private.Xml.Linq" } },
			{ "System.Data", new List<string>() { "System.Data.Common" } }
        };

        /// <summary>
        /// Returns the basic list of system references that we always need.
        /// </summary>
        /// <returns></returns>
        private static List<MetadataReference> GetSystemReferences()
        {
            List<MetadataReference> references = new List<MetadataReference>();
            var netMajorVersion = DotNetMajorVersion;
            List<string> referencedDlls = ReferencedSystemDlls.ToList();
            referencedDlls.Add("mscorlib.dll");
			referencedDlls.Add("netstandard.dll");
            referencedDlls.Add("System.Runtime.dll");
            referencedDlls.Add("System.Diagnostics.Process.dll");

            // The corelib major version decides the extra list; on .NET Framework it is 4, so none
            // of these are added there.
            if (netMajorVersion > 4)
            {
                referencedDlls.Add("Microsoft.VisualBasic.Core.dll");
                referencedDlls.Add("Microsoft.VisualBasic.Forms.dll");
                referencedDlls.Add("System.Windows.Forms.Primitives.dll");
                referencedDlls.Add("System.Diagnostics.TraceSource.dll");
                referencedDlls.Add("System.Collections.dll");
                referencedDlls.Add("System.Collections.Specialized.dll");
                referencedDlls.Add("System.ComponentModel.dll");
                referencedDlls.Add("System.ComponentModel.Primitives.dll");
                referencedDlls.Add("System.ComponentModel.TypeConverter.dll");
                referencedDlls.Add("System.Linq.dll");
                referencedDlls.Add("System.Linq.Expressions.dll");
                referencedDlls.Add("System.Linq.Parallel.dll");
                referencedDlls.Add("System.Linq.Queryable.dll");
                referencedDlls.Add("System.Text.RegularExpressions.dll");
            }

            // Maps each needed file name to its path; the extra key "object" may be added for the
            // corelib.
            var refdDlls = new Dictionary<string, string>();

            // Look through all the current assemblies to find out where the standard dlls that we need are.
            foreach (var assem in AppDomain.CurrentDomain.GetAssemblies())
            {
                // A loaded assembly is matched by simple name against each needed name without its
                // extension, so "System.Core.dll" matches the loaded "System.Core".
                var assemName = assem.GetName().Name;
                foreach (var dllName in referencedDlls)
                {
                    var shortDllName = Path.GetFileNameWithoutExtension(dllName);
                    if (string.Equals(assemName, shortDllName, StringComparison.OrdinalIgnoreCase))
                    {
                        refdDlls[dllName] = assem.Location;
                        // Finding Windows Forms also records its folder, which later lets
                        // FindDotNetSystemDll look for desktop DLLs there.
                        if (dllName != "System.Windows.Forms.dll")
                            break;

                        // Found the path to the Windows Forms directory - we can just use this to look for other assemblies...
                        _dotNetWindowsDesktopDirectory = Path.GetDirectoryName(assem.Location);
                        break;
                    }
                }
            }

            // Add the corelib dll if it was not already found.
            string corelibPath = typeof(object).GetTypeInfo().Assembly.Location;
            // On .NET Framework the corelib is mscorlib, which may already be listed; on newer
            // runtimes object lives in System.Private.CoreLib, which is not in the list and is
            // added here.
            if (!refdDlls.ContainsValue(corelibPath))
            {
                refdDlls["object"] = corelibPath;
            }

            var runtimePath = DotNetRuntimeDirectory;

            // Names not found among the loaded assemblies are looked up on disk; names that cannot
            // be found there either are left out without an error.
            foreach (string dllName in referencedDlls)
            {
                if (refdDlls.ContainsKey(dllName))
                    continue;

                var dllFullPath = FindDotNetSystemDll(dllName);
                if (dllFullPath != null)
                {
                    refdDlls[dllName] = dllFullPath;
                }
            }

            foreach (string dllPath in refdDlls.Values)
            {
                references.Add(MetadataReference.CreateFromFile(dllPath));
            }

            return references;
        }

        /// <summary>
        /// Adds the additional reference dlls needed by Dlls that are defined in the dllNames
        /// parameter.
        /// </summary>
        /// <param name="dllNames">Collection of dll names that need X other dlls in order to compile/run</param>
        /// <returns>Returns true if dlls have been added.</returns>
        public static bool AddExpandedSystemDlls(List<string> dllNames)
        {
            if (DotNetMajorVersion <= 4)
                return false;

            var newDlls = new HashSet<string>();

            foreach (var dllName in dllNames)
            {
                string shortname = dllName;
                // Convert full assembly names to file names
                if (OurDomainManager.IsAssemblyFullName(shortname))
                {
                    shortname = OurDomainManager.GetFilenameFromFullName(shortname);
                }

                if (string.IsNullOrEmpty(shortname))
                    continue;

                shortname = AssemblyFinder.RemoveDllExtension(shortname);

                // Only names that exactly match a key after the ".dll" suffix is removed are
                // expanded; an ".exe" name never matches.
                if (!_expandedDlls.TryGetValue(shortname, out var expandedDlls))
                    continue;

                foreach (var ex in expandedDlls)
                {
                    if (!dllNames.Contains(ex, StringComparer.OrdinalIgnoreCase) &&
                        !dllNames.Contains(ex + ".dll", StringComparer.OrdinalIgnoreCase))
                    {
                        newDlls.Add(ex);
                    }
                }
            }

            if (newDlls.Count > 0)
            {
                dllNames.AddRange(newDlls);
                return true;
            }

            return false;
        }

        /// <summary>
        /// Read from the assembly that defines double, that is the corelib, on first use; 0 marks
        /// the value as not yet read.
        /// </summary>
        internal static int DotNetMajorVersion
        {
            get
            {
                if (_netMajorVersion == 0)
                {
                    var ver = Assembly.GetAssembly(typeof(double)).GetName().Version;
                    _netMajorVersion = ver.Major;
                }
                return _netMajorVersion;
            }
        }
        private static int _netMajorVersion;

        /// <summary>
        /// The CLR's runtime directory, read once and reused.
        /// </summary>
        internal static string DotNetRuntimeDirectory
        {
            get
            {
                if (_netRuntimeDirectory == null)
                    _netRuntimeDirectory = RuntimeEnvironment.GetRuntimeDirectory();
                return _netRuntimeDirectory;
            }
        }
        private static string _netRuntimeDirectory;

        internal static string DotNetWindowsDesktopDirectory
        {
            get
            {
                return _dotNetWindowsDesktopDirectory;
            }
        }
        private static string _dotNetWindowsDesktopDirectory;

        /// <summary>
        /// Search order: the desktop directory (above version 4, once known), then the runtime
        /// directory, then on version 4 its WPF subfolder. dllName must include its extension, and
        /// null means none was found.
        /// </summary>
        internal static string FindDotNetSystemDll(string dllName)
        {
            var netMajorVersion = DotNetMajorVersion;

            if (netMajorVersion > 4 &&
                !string.IsNullOrEmpty(_dotNetWindowsDesktopDirectory))
            {
                var netDesktopDllPath = Path.Combine(_dotNetWindowsDesktopDirectory, dllName);
                if (File.Exists(netDesktopDllPath))
                    return netDesktopDllPath;
            }

            var runtimePath = DotNetRuntimeDirectory;
            var dllPath = Path.Combine(runtimePath, dllName);
            if (File.Exists(dllPath))
                return dllPath;
            
            if (netMajorVersion == 4)
            {
                // Look inside the WPF subdir
                dllPath = Path.Combine(runtimePath, "WPF", dllName);
                if (File.Exists(dllPath))
                    return dllPath;
            }
            return null;
        }

        internal static bool IsDotNetSystemDll(string fullPath)
        {
            // Paths are compared normalised and folder by folder, so neither a sibling folder whose
            // name begins with the runtime path nor parent steps out of it pass.
            if (AssemblyFinder.IsInFolder(fullPath, DotNetRuntimeDirectory))
                return true;

            // The desktop folder only counts above version 4 and after GetSystemReferences has
            // recorded it.
            if (DotNetMajorVersion > 4)
            {
                // The desktop dlls are found in a different directory
                if (!string.IsNullOrEmpty(_dotNetWindowsDesktopDirectory) &&
                    AssemblyFinder.IsInFolder(fullPath, _dotNetWindowsDesktopDirectory))
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Later calls append the same cached reference objects rather than reading the files
        /// again.
        /// </summary>
        internal static void AddSystemReferences(List<MetadataReference> references)
        {
            if (_systemReferencesCache == null)
            {
                _systemReferencesCache = GetSystemReferences();
            }
            references.AddRange(_systemReferencesCache);
        }

        /// <summary>
        /// The Vault DLL is referenced only together with the Vault import added in
        /// GetGlobalImports, and both are controlled by needVault.
        /// </summary>
        internal static void AddiLogicReferences(List<MetadataReference> references, string applicationBase, bool needVault)
        {
            AddReferenceFromFolder(references, applicationBase, "Autodesk.iLogic.Interfaces.dll");
            AddReferenceFromFolder(references, applicationBase, "Autodesk.iLogic.Runtime.dll");
            AddReferenceFromFolder(references, applicationBase, "Autodesk.iLogic.Types.dll");
            if (needVault)
                AddReferenceFromFolder(references, applicationBase, "Autodesk.iLogic.Vault.dll");
        }

        private static void AddReferenceFromFolder(List<MetadataReference> references, string folder, string dllName)
        {
            references.Add(MetadataReference.CreateFromFile(Path.Combine(folder, dllName)));
        }

        internal static List<GlobalImport> GetGlobalImports(bool needVault)
        {
            // Importing the type System.Math lets rule code call its shared members, such as Sqrt,
            // without qualifying them.
            var globalImports = new List<GlobalImport>
            {
                GlobalImport.Parse("System"),
                GlobalImport.Parse("System.Linq"),
                GlobalImport.Parse("System.Math"),
                GlobalImport.Parse("System.Collections"),
                GlobalImport.Parse("System.Collections.Generic"),
                GlobalImport.Parse("System.Diagnostics"),
                GlobalImport.Parse("Microsoft.VisualBasic"),
                GlobalImport.Parse("Autodesk.iLogic.Interfaces"),
                GlobalImport.Parse("Autodesk.iLogic.Runtime"),
                GlobalImport.Parse("Autodesk.iLogic.Types")
            };
            if (needVault)
                globalImports.Add(GlobalImport.Parse("Autodesk.iLogic.Vault"));
            return globalImports;
        }

        /// <summary>
        /// Matching ignores case but needs the extension: "System.dll" matches and "System" does
        /// not.
        /// </summary>
        public static bool MatchesReferencedSystemDll(string dllname)
        {
            if (OurDomainManager.IsAssemblyFullName(dllname))
            {
                dllname = OurDomainManager.GetFilenameFromFullName(dllname);
                if (string.IsNullOrEmpty(dllname))
                    return false;
            }

            return ReferencedSystemDlls.Contains(dllname, StringComparer.OrdinalIgnoreCase);
        }
    }
}
