/*
 * Holds static configuration for zipping project files. It builds the registry path from the
 * company name and its own software name, and loads its search-pattern strings from the
 * application settings. It also keeps null arrays for the matched files and folders, plus flags
 * that default to opening the folder and not emailing the archive.
 */
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Microsoft.Win32;
using psCommon;
using System.IO;
using System.Windows.Forms;

namespace prideRa
{
    public partial class PsZipFiles
    {
        public static string softwareName = "psZipFiles";
        /// <summary>
        /// Built once, when the class is first used, from psCommon.Methods.companyName.
        /// </summary>
        public static string regFolder = $"Software\\{psCommon.Methods.companyName}\\{softwareName}";
        public static string archiveName = null;
        public static FileInfo[] sifFiles = null;
        public static FileInfo[] cifFiles = null;
        public static DirectoryInfo[] prjFolders = null;
        public static FileInfo[] sotFiles = null;
        public static FileInfo[] disFiles = null;
        /// <summary>
        /// Copied from the settings when the class is first used, so later changes to the settings
        /// do not reach these fields.
        /// </summary>
        public static string sDwgFile = Properties.Settings.Default.sDwgFile;
        public static string sSifFiles = Properties.Settings.Default.sSifFiles; 
        public static string sCifFiles = Properties.Settings.Default.sCifFiles; 
        public static string sPrjFolders = Properties.Settings.Default.sPrjFolders;
        public static string sSotFiles = Properties.Settings.Default.sSotFiles; 
        public static string sDisFiles = Properties.Settings.Default.sDisFiles; 
     

        public static bool openFolder = true;
        public static bool emailZip = false;

        public PsZipFiles()
        {

        }
    }
}
