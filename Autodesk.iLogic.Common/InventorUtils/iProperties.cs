using System.Runtime.InteropServices;
using Inventor;

namespace Autodesk.iLogic.Common.InventorUtils
{
    public static class iProperties
    {
        /// <summary>
        /// This method will locate a property set and return it if it exists in a given document
        /// </summary>
        /// <param name="doc">The Document to search</param>
        /// <param name="propertySetName">The name of the property set to find</param>
        /// <returns>The PropertySet if it is found, or null if it is not found.</returns>
        /// <remarks>A COM error raised while looking up the property set is ignored and null is returned.</remarks>

        [System.CLSCompliant(false)]
        public static PropertySet FindPropertySet(Document doc, string propertySetName)
        {
            object propertySets = null;
            try
            {
                // The cast yields null when the returned object is not a PropertySet.
                if (doc.PropertySets.PropertySetExists(propertySetName, out propertySets))
                {
                    return propertySets as PropertySet;
                }
            }
            catch (COMException)
            {
            }
            return null;
        }
    }
}
