/*
 * Builds the step list for a view's image and element count, leaving out any step whose result is
 * already cached. Results are read back through the cache first. The constructor stores itself in
 * the static Instance, so later readers see the most recently built list. GetImageAndCount hands
 * such a list to a BackgroundBroker and returns at once.
 */
using System;
using System.Collections.Generic;

namespace RceBrokerUtils
{
    public static partial class RceBroker
    {
        class ListBrokersImageCount : List<BrokerProcess>, IDisposable
        {
            BrokerElementsCountProcess _brokerElementsCountProcess;
            readonly string _fileName;
            readonly long _viewId;
            readonly List<long> _excludedCats;

            public ListBrokersImageCount(string fileName, long viewId, List<long> excludedCats)
            {
                // Set before any step is added, so Instance is replaced even if a later line in
                // the constructor throws.
                Instance = this;

                _fileName = fileName;
                _viewId = viewId;
                _excludedCats = excludedCats;

                Add(new BrokerInitProcess());
                Add(new BrokerExcludeCategoryProcess(fileName, viewId, excludedCats));

                // A negative count means no cached value. Only then is the count step added, so
                // _brokerElementsCountProcess stays null on a cache hit.
                int count = CachingFolder.GetElementsCount(_fileName, _viewId, _excludedCats);
                if(count < 0)
                Add(_brokerElementsCountProcess = new BrokerElementsCountProcess(fileName, viewId, excludedCats));

                // The image step is added only when the JPEG file for this file, view and
                // exclusion set does not exist yet.
                string jpgFile = CachingFolder.GetJpegFileName(_fileName, _viewId, _excludedCats);
                if(!System.IO.File.Exists(jpgFile))
                Add(new BrokerImageProcess(fileName, jpgFile, viewId, excludedCats));
            }

            public static ListBrokersImageCount Instance
            {
                get;
                set;
            }

            public int ElementsCount
            {
                get
                {
                    int count = CachingFolder.GetElementsCount(_fileName, _viewId, _excludedCats);
                    if (count >= 0)
                        return count;

                    count = _brokerElementsCountProcess.ElementsCount;
                    if (count >= 0)
                        CachingFolder.SetElementsCount(_fileName, _viewId, _excludedCats, count);

                    return count;
                }
            }

            public string JpgFile
            {
                get
                {
                    return CachingFolder.GetJpegFileName(_fileName, _viewId, _excludedCats);
                }
            }

            /// <summary>
            /// True only when both a cached count of zero or more exists and the JPEG file exists.
            /// Both out values are filled even when the result is false.
            /// </summary>
            public static bool IsAllCached(string fileName, long viewId, List<long> excludedCats, out string imageFile, out int elementsCount)
            {
                elementsCount = CachingFolder.GetElementsCount(fileName, viewId, excludedCats);
                imageFile = CachingFolder.GetJpegFileName(fileName, viewId, excludedCats);
                return (elementsCount >= 0) && System.IO.File.Exists(imageFile);
            }

            /// <summary>
            /// Disposes only the count step, and only when it was added. The other steps in the
            /// list are not disposed here.
            /// </summary>
            public void Dispose()
            {
                if (_brokerElementsCountProcess != null)
                {
                    _brokerElementsCountProcess.Dispose();
                }
            }
        }
    }
}
