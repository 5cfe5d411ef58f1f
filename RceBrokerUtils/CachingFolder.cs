/*
 * Keeps per-model cached data under the temp folder's IRICache directory. Each model gets a
 * subfolder named by an MD5 of its path and last write time, so saving the file moves it to a
 * fresh folder. Element counts live in an in-memory dictionary keyed by that folder plus a sorted
 * description of the view and excluded categories, while JPEG names inside the folder use only the
 * description.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace RceBrokerUtils
{
    public static class CachingFolder
    {
        #region Fields

        private const string CACHE_FOLDER = "IRICache";
        #endregion Fields

        #region Methods

        /// <summary>
        /// Only the files on disk are removed; counts recorded in memory for this model remain.
        /// </summary>
        public static void Delete(string revitFileName)
        {
            var folderName = GetFolderPath(revitFileName);
            SafeDelete(folderName);
        }

        /// <summary>
        /// Removes every model's folder and also forgets all recorded counts.
        /// </summary>
        public static void Delete()
        {
            var folderName = Path.Combine(Path.GetTempPath(), CACHE_FOLDER);
            SafeDelete(folderName);

            _CountsDictionary.Clear();
        }
        /// <summary>
        /// Any failure during deletion is swallowed, so a locked file can leave the folder partly
        /// deleted.
        /// </summary>
        private static void SafeDelete(string folderName)
        {
            if (Directory.Exists(folderName))
            {
                try
                {
                    Directory.Delete(folderName, true);
                }
                catch
                {
                }
            }
        }
        /// <summary>
        /// Returns -1 when no count was stored for this exact file version, view and category set.
        /// </summary>
        public static int GetElementsCount(string revitFileName, long viewId, List<long> excludedCats)
        {
            var cacheId = CalculateCache(revitFileName, viewId, excludedCats);
            if (_CountsDictionary.TryGetValue(cacheId, out var count))
            {
                return count;
            }
            else
            {
                return -1;
            }
        }

        public static void SetElementsCount(string revitFileName, long viewId, List<long> excludedCats, int value)
        {
            var cacheId = CalculateCache(revitFileName, viewId, excludedCats);
            _CountsDictionary[cacheId] = value;
        }

        public static string GetJpegFileName(string revitFileName, long viewId, List<long> excludedCats)
        {
            var folderName = EnsureFolderExists(revitFileName);

            // The folder is created first, but no file; the caller gets a path like
            // <folder>\<hash>.jpg to write to or test for.
            var cacheId = CalculateCache(viewId, excludedCats) + ".jpg";
            return Path.Combine(GetFolderPath(revitFileName), cacheId);
        }

        private static string CalculateCache(string revitFileName, long viewId, List<long> excludedCats)
        {
            var folderName = GetFolderPath(revitFileName);
            var descriptor = GenerateDescription(viewId, excludedCats);
            return MD5Utils.Encode(folderName + ":" + descriptor);
        }

        private static string CalculateCache(long viewId, List<long> excludedCats)
        {
            var descriptor = GenerateDescription(viewId, excludedCats);
            return MD5Utils.Encode(descriptor);
        }

        private static string GenerateDescription(long viewId, List<long> excludedCats)
        {
            // The list is copied before sorting, so the caller's list keeps its order. Sorting
            // makes {3, 1} and {1, 3} equal, but duplicates are kept, so {1, 1} differs from {1}.
            var cats = new List<long>(excludedCats);

            // the categories order don't mind!!!
            cats.Sort();

            var sb = new StringBuilder();
            sb.AppendLine(string.Format("ViewId: {0}", viewId));

            foreach (var c in cats)
                sb.AppendLine(string.Format("{0}", c));

            return sb.ToString();
        }

        private static string EnsureFolderExists(string revitFileName)
        {
            var folderName = GetFolderPath(revitFileName);
            System.IO.Directory.CreateDirectory(folderName);
            return folderName;
        }

        private static string GetFolderPath(string revitFileName)
        {
            var temp = System.IO.Path.GetTempPath();
            var descriptor = new StringBuilder();
            descriptor.AppendLine("File Name: " + revitFileName);
            // The write time is read on every call, so a model saved after its data was cached
            // maps to a new folder, and the older folder stays until deleted.
            var writeTime = new FileInfo(revitFileName).LastWriteTimeUtc;
            descriptor.AppendLine(string.Format("File Time: {0}", writeTime));
            var folderId = MD5Utils.Encode(descriptor.ToString());
            return System.IO.Path.Combine(temp, CACHE_FOLDER, folderId);
        }
        #endregion Methods

        private static Dictionary<string, int> _CountsDictionary = new Dictionary<string, int>();
    }
}
