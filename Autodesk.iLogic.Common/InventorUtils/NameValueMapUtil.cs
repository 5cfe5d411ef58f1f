/*
 * Walks an Inventor NameValueMap, reading each entry's name and then fetching its value by that
 * name.
 */
using System;
using Inventor;

namespace Autodesk.iLogic.Common.InventorUtils
{
    public static class NameValueMapUtil
    {
        [System.CLSCompliant(false)]
        public static void DumpMap(NameValueMap nvMap, string header)
        {
            if (nvMap == null || nvMap.Count == 0)
                return;

            // Indexes run from 1 to Count inclusive, following the map's 1-based indexing.
            for (int i = 1; i <= nvMap.Count; ++i)
            {
                var name = nvMap.get_Name(i);
                var nameValue = nvMap.get_Value(name);
            }
        }
    }
}
