/*
 * Checks that a path names an existing file whose extension is .dwg or .dxf, lower-casing the
 * extension first so that .DWG also passes.
 */
using System;
using System.IO;

namespace aCommon
{
    // Refer to Common\Valid.cs object.

    /// <summary>
    /// Is Valid
    /// </summary>
    public class Valid
    {
        /// <summary>
        /// dwg
        /// </summary>
        public static bool dwg(string filenameAndPath)
        {
            bool retVal = false;

            // FileInfo throws for a null, empty or malformed path, while a missing file only makes
            // Exists false.
            FileInfo fi = new FileInfo(filenameAndPath);
            if (fi.Exists && fi.Extension.ToLower() == ".dwg")
            {
                retVal = true;
            }
            return retVal;
        }

        /// <summary>
        /// dxf
        /// </summary>
        public static bool dxf(string filenameAndPath)
        {
            bool retVal = false;

            FileInfo fi = new FileInfo(filenameAndPath);
            // Only the last extension counts, so "a.dxf.bak" fails.
            if (fi.Exists && fi.Extension.ToLower() == ".dxf")
            {
                retVal = true;
            }
            return retVal;
        }
    }
}
