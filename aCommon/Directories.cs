/*
 * Lists the .dwg files directly inside a folder; subfolders are not searched.
 */
using System.IO;

namespace aCommon {
    public class Directories {
        public static System.IO.FileInfo[] getDwgFiles(System.IO.DirectoryInfo di) {
            return di.GetFiles("*.dwg", System.IO.SearchOption.TopDirectoryOnly);
        }
    }
}
