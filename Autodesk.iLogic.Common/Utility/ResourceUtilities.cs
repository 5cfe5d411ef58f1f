using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Resources;
using System.Windows.Forms;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// This more defensive helper function protects us over time from any confusion with Resources.Designer.cs files
    /// accidentally being prepped for a second namespace. It also allows a library like iLogicCommon to manage string resources
    /// for its own library while allowing an executable like Rule Editor or Form Editor to use Resources.Designer.cs files from
    /// the parent folder. We can't avoid Resources.Designer.cs files for VB programmers, so we might as well accommodate them.
    /// </summary>
    public class ResourceUtilities
    {
        private ResourceManager m_resource;
        public ResourceUtilities(string resourceFileName, Assembly assembly)
        {
            m_resource = new ResourceManager(resourceFileName, assembly);
        }

        /// <summary>
        /// Falls back to the key itself, so a missing entry shows up on screen as its key rather
        /// than as null.
        /// </summary>
        public string GetString(string resourceName)
        {
            string value = m_resource.GetString(resourceName);
            if (value == null)
            {
                value = resourceName;
            }
            return value;
        }

        /// <summary>
        /// This method decides where to go to find a resource file.
        /// A file in the user's MyDocuments folder is used first, then a file in the folder of the
        /// executing assembly, and finally the embedded resource in the given namespace.
        /// </summary>
        public static Stream GetResourceStream(string fileName, Assembly executingAssembly, string namespaceName)
        {
            if (executingAssembly == null)
                throw new ArgumentNullException("executingAssembly");

            // first: MyDocuments
            string fileResourcePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), fileName);
            // The MyDocuments copy wins over the installed and embedded ones, so a file placed
            // there overrides the shipped one.
            if (File.Exists(fileResourcePath))
                return File.OpenText(fileResourcePath).BaseStream;

            //second: the folder where the .exe or .dll is installed
            fileResourcePath = Path.Combine(Path.GetDirectoryName(executingAssembly.Location), fileName);
            if (File.Exists(fileResourcePath))
                return File.OpenText(fileResourcePath).BaseStream;

            //third: embedded resource, but will have case mismatches and need for specific namespace
            string resourceName = namespaceName + "." + fileName;
            return executingAssembly.GetManifestResourceStream(resourceName);
        }

        /// <summary>
        /// Going through Uri turns a plain path or a file URI into the same local path; a '#'
        /// fragment is kept on the end.
        /// </summary>
        private static string GetLocalPath(string fileName)
        {
            // construct the uri from the filename. This way
            // it will work with any path specified in the filename.
            Uri uri = new Uri(fileName);

            // reconstruct the file name correctly, taking the fragment
            // (the part after a '#') into account. The fragment is used
            // in the loader for embedding subpart of the file.
            return uri.LocalPath + uri.Fragment;
        }

        private static Stream GetLicenseResourceStream(Assembly assy)
        {
            // check the 'licenses' resource
            string localPath = GetLocalPath(assy.Location);
            FileInfo fileInfo = new FileInfo(localPath);
            string assemblyName = fileInfo.Name;
            // The resource is named after the assembly file, extension included, e.g.
            // "MyAddin.dll.licenses"; null when there is none.
            string licenseResourceName = assemblyName + ".licenses";
            return assy.GetManifestResourceStream(licenseResourceName);
        }

        /// <summary>
        /// Looks for an embedded .licenses resource and reports the assembly that holds it.
        /// </summary>
        public static void CheckLicenseResources()
        {
            Stream licenseStream = null;
            string assyPath = null;
            // The entry assembly alone is checked when it exists; the app-domain scan runs only
            // when it is null.
            Assembly entryAssembly = Assembly.GetEntryAssembly();
            if (entryAssembly != null)
            {
                licenseStream = GetLicenseResourceStream(entryAssembly);
                if (licenseStream != null)
                    assyPath = entryAssembly.Location;
            }
            else
            {
                // When "EntryAssembly" is not found (say, because this is an unmanaged host, or a
                // centrally hosted application that is dynamically loading different add - ins),
                // enumerate all assemblies in the current app domain, and use all of them as entry assemblies
                // until one is found that has a license file.
                Assembly[] assemblies = AppDomain.CurrentDomain.GetAssemblies();
                // Stops at the first assembly that has the resource, so load order decides which
                // path is reported.
                foreach (Assembly assembly in assemblies)
                {
                    licenseStream = GetLicenseResourceStream(assembly);
                    if (licenseStream != null)
                    {
                        assyPath = assembly.Location;
                        break;
                    }
                }
            }
            // Nothing is shown when no assembly holds the resource.
            if (licenseStream != null)
            {
                // Let user know that we found something!
                MessageBox.Show("Found resource stream in assembly: " + assyPath);
            }
        }
    }
}
