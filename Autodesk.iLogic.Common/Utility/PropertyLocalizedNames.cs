/*
 * Maps property set names and property names to localized display strings from resource tables.
 */
using System;
using System.Resources;
using Autodesk.iLogic.Common.Resources;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// Looks up the localized display names of property sets and properties.
    /// </summary>
    public static class PropertyLocalizedNames
    {
        public static string GetLocalizedSetName(string setName)
        {
            // Set names are looked up unchanged; ResourceManager.GetString returns null when no
            // entry has that key.
            return PropertySetNames.ResourceManager.GetString(setName);
        }

        public static string GetLocalizedName(string propertyName)
        {
            return PropertyNames.ResourceManager.GetString(PrepareName(propertyName));
        }

        /// <summary>
        /// Spaces are replaced first, then dots, so "Rev. Number" becomes "Rev._Number" and then
        /// "Rev__Number".
        /// </summary>
        public static string PrepareName(string name)
        {
            name = name.Replace(" ", "_");
            name = name.Replace(".", "_");
            return name;
        }
    }
}
