using System;

namespace Autodesk.iLogic.Common
{
    /// <summary>
    /// Folders that the rule engine searches.
    /// </summary>
    public static class iLogicDirectories
    {
        /// <summary>
        /// The folder of the program that hosts the rule engine (Inventor's own folder when Inventor loads it).
        /// </summary>
        public static string InventorPath
        {
            get { return AppDomain.CurrentDomain.BaseDirectory; }
        }
    }
}
