// Stand-in for Autodesk.InventorInterop.SDK, the loader of an installed Inventor server that 001 calls:
// it starts the stand-in server (stubs/Inventor) from the folder that the engine manager reports.
using System;
using System.IO;
using Inventor;

namespace Autodesk.InventorInterop.SDK
{
    public enum LangEnum { ENU }

    public static class InventorUtilities
    {
        /// <summary>
        /// Starts the server installed at installPath for the named client. The folder must hold the
        /// stand-in engine (this assembly); a null or empty path, or a folder without it, throws.
        /// </summary>
        public static InventorServerObject LoadInventorServer(string clientName, string installPath, LangEnum language)
        {
            if (string.IsNullOrEmpty(installPath)) throw new ArgumentNullException(nameof(installPath));
            string engine = Path.Combine(installPath, Path.GetFileName(typeof(InventorUtilities).Assembly.Location));
            if (!File.Exists(engine)) throw new FileNotFoundException("No Inventor server is installed at " + installPath, engine);
            return new InventorServerStandIn(installPath, "en-US");
        }
    }
}
