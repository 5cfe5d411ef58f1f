using System;
using Inventor;

namespace Autodesk.iLogic.Common.InventorUtils
{
    public static class VersionYear
    {
        /// <summary>
        /// Returns the text before the first '.', e.g. "30.2" gives "30"; input without a dot comes
        /// back whole and null stays null.
        /// </summary>
        public static string GetYear(string displayVersion)
        {
            if (displayVersion == null)
                return null;

            // Input comes from DisplayVersion and could have an update suffix such as "2010.2". We
            // only want the initial year component.
            int idx = displayVersion.IndexOf('.');
            if (idx >= 0)
            {
                return displayVersion.Substring(0, idx);
            }
            else
            {
                return displayVersion;
            }
        }

        [System.CLSCompliant(false)]
        public static string GetVersionYear(InventorServer inventorServer)
        {
            SoftwareVersion version = inventorServer.SoftwareVersion;
            string displayVersion = version.DisplayVersion;
            return GetYear(displayVersion);
        }
    }
}
