using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Reflection;
using System;

namespace Autodesk.iLogic.Exec
{
    /// <summary>
    /// Sorts requested references into dlls to compile against and dlls rejected under safe load
    /// mode.
    /// </summary>
    public class AssemblyFinder
    {
        private const string DefaultAssemblyExtension = ".dll";

        /// <summary>
        /// Gets the set of DLLs to send to the compiler.
        /// </summary>
        /// <value>The found dll names.</value>
        public HashSet<string> FoundDllNames { get; private set; } = new HashSet<string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>
        /// Gets the dll names that are considered unsafe to load.
        /// </summary>
        /// <value>The unsafe dll names.</value>
        public HashSet<string> UnsafeDllNames { get; private set; } = new HashSet<string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>
        /// Initializes a new instance of the <see cref="AssemblyFinder"/> class.
        /// </summary>
        /// <param name="dllNames">The dll names.</param>
        /// <param name="filenameResolver">The filename resolver.</param>
        public AssemblyFinder(IEnumerable<string> dllNames, Func<string, string> filenameResolver)
        {
            // Unsafe entries keep the name as given, while found entries store the resolved path.
            foreach (string dllNameFull in dllNames)
            {
                string dllName = dllNameFull;
                string fullPath = dllName;

                // If it's already the new style assembly name, we need do nothing, because it is what we want.
                if (!OurDomainManager.IsAssemblyFullName(dllNameFull))
                {
                    // Ensure it has the extension.
                    dllName = EnsureExtension(dllName);
                    fullPath = dllName;

                    // Names beginning with Autodesk.* and System.* are not searched for.
                    if (!dllName.StartsWith("Autodesk.", StringComparison.OrdinalIgnoreCase) &&
                        !dllName.StartsWith("System.", StringComparison.OrdinalIgnoreCase) &&
                        !OurDomainManager.SafeLoadAssemblyMode)
                    {
                        // Try to resolve it.
                        fullPath = filenameResolver(dllName);
                    }
                }

                // In safe load mode a failure to resolve the name puts the dll on the unsafe list.
                // Because the path check below also runs, the same failure can still land it in
                // FoundDllNames.
                try
                {
                    // If it is not a full path, get the full name to load.
                    if (!string.IsNullOrEmpty(fullPath) && !Path.IsPathRooted(fullPath))
                    {
                        fullPath = OurDomainManager.FullDllNameToLoad(dllName);
                    }
                }
                catch (Exception)
                {
                    // In safe load mode, add it to the unsafe list; otherwise rethrow.
                    if (OurDomainManager.SafeLoadAssemblyMode)
                    {
                        UnsafeDllNames.Add(dllNameFull);
                    }
                    else
                    {
                        throw;
                    }
                }

                // Only the Windows directory, the .NET system directories and the debug Inventor dll are allowed
                // when safe load mode is enabled.
                if (OurDomainManager.SafeLoadAssemblyMode &&   // only works when dll check is enabled
                    !IsInFolder(fullPath, Environment.GetFolderPath(Environment.SpecialFolder.Windows)) &&
                    !ExternalReferences.IsDotNetSystemDll(fullPath) &&
                    !IsDebugInventorDll(fullPath))
                {
                    UnsafeDllNames.Add(dllNameFull);
                }
                else
                {
                    FoundDllNames.Add(fullPath);
                }
            }
        }

        /// <summary>
        /// Appends the default extension of ".dll", if it is not there.
        /// </summary>
        /// <param name="dllName">Name of the dll.</param>
        /// <returns>System.String.</returns>
        public static string EnsureExtension(string dllName)
        {
            if (!HasExeOrDllExtension(dllName))
            {
                return dllName + DefaultAssemblyExtension;
            }
            return dllName;
        }

        /// <summary>
        /// Removes the ".dll" extension, if present on the end.
        /// </summary>
        /// <param name="dllName">Name of the dll.</param>
        /// <returns>System.String.</returns>
        public static string RemoveDllExtension(string dllName)
        {
            if (dllName.EndsWith(DefaultAssemblyExtension, StringComparison.OrdinalIgnoreCase))
            {
                // The 4 is the length of ".dll".
                return dllName.Substring(0, dllName.Length - 4);
            }
            return dllName;
        }

        /// <summary>
        /// Determines whether [has exe or dll extension] on the specified DLL full path.
        /// </summary>
        /// <param name="dllPath">The DLL path.</param>
        /// <returns>
        /// <c>true</c> if [has exe or dll extension] [the specified DLL full path]; otherwise, <c>false</c>.
        /// </returns>
        private static bool HasExeOrDllExtension(string dllPath)
        {
            // Path.GetExtension throws on invalid path characters under .NET Framework; such names
            // count as having no extension.
            try
            {
                string ext = Path.GetExtension(dllPath);
                return string.Equals(ext, ".exe", StringComparison.OrdinalIgnoreCase) || string.Equals(ext, DefaultAssemblyExtension, StringComparison.OrdinalIgnoreCase);
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Determines whether the rooted path, once normalised, lies inside the given folder.
        /// </summary>
        /// <param name="dllPath">The DLL path.</param>
        /// <param name="folder">The folder.</param>
        /// <returns><c>true</c> if the path is inside the folder; otherwise, <c>false</c>.</returns>
        internal static bool IsInFolder(string dllPath, string folder)
        {
            try
            {
                if (string.IsNullOrEmpty(dllPath) || !Path.IsPathRooted(dllPath))
                {
                    return false;
                }
                string folderDir = Path.GetFullPath(folder)
                    .TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) + Path.DirectorySeparatorChar;
                return Path.GetFullPath(dllPath).StartsWith(folderDir, StringComparison.OrdinalIgnoreCase);
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Special case that is needed for running iLogic debug assemblies.
        /// </summary>
        /// <param name="dllPath">The DLL path.</param>
        /// <returns>
        ///   <c>true</c> if [is debug inventor DLL] [the specified DLL full path]; otherwise, <c>false</c>.
        /// </returns>
        private static bool IsDebugInventorDll(string dllPath)
        {
            // Accepted only when it sits in the same folder as this executing assembly.
            if (dllPath.EndsWith("Autodesk.Inventor.Interop.dll", StringComparison.OrdinalIgnoreCase))
            {
                // Check to see if the dll is being loaded from the same directory as this dll. Paths are
                // case insensitive, so use that for the comparison
                string serversPath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
                string pathDir = Path.GetDirectoryName(dllPath);
                return string.Equals(serversPath, pathDir, StringComparison.OrdinalIgnoreCase);
            }
            return false;
        }
    }
}
