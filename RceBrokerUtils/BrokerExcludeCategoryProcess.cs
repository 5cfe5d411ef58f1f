/*
 * Builds an EXCLUDECATEGORIES broker call whose category list travels through an XML file in a
 * private temporary folder. The constructor collects the ids, serializes them into categories.xml
 * and points the command line at that file and the view id. The folder is released either in
 * OnExit or in Dispose, whichever reaches it first.
 */
using System.Collections.Generic;
using System.Linq;

namespace RceBrokerUtils
{
    public class BrokerExcludeCategoryProcess : BrokerProcess
    {
        private TempFolder _tempFolder;
        private readonly string _xml;

        public BrokerExcludeCategoryProcess(string fileName, long viewId, List<long> excludedCategories) : base(null)
        {
            _tempFolder = new TempFolder(true);
            _xml = System.IO.Path.Combine(_tempFolder.Location, "categories.xml");
            var xml = XmlStringSerializer.ToXmlString(IsBroker2024OrHigher, PatchExcludedCategories(excludedCategories, IsBroker2024OrHigher));
            System.IO.File.WriteAllText(_xml, xml);
            CommandLine = new string[] { "EXCLUDECATEGORIES", fileName, _xml, string.Format("/ViewId={0}", viewId) };
        }


        /// <summary>
        /// Duplicates collapse in the set, so {7, 7} becomes one entry; the returned order follows
        /// the set, not the input.
        /// </summary>
        private static long[] PatchExcludedCategories(IEnumerable<long> excludedCategories, bool excludeLevelsGrids)
        {
            var hashset = new HashSet<long>(excludedCategories);

            if (excludeLevelsGrids) //2024+
            {
                hashset.Add(-2000240); //Levels
                hashset.Add(-2000220); //Grids
            }

            return hashset.ToArray();
        }

        protected override void Dispose(bool disposing)
        {
            if (!_disposedValue)
            {
                if (disposing)
                {
                    if (_tempFolder != null)
                        _tempFolder.Dispose();
                }
                _disposedValue = true;
            }
            base.Dispose(disposing);
        }

        private bool _disposedValue = false;
        public override void OnStarting()
        {
            _tempFolder.Create();
        }
        public override BrokerResult OnExit(ErrorCollection errors)
        {
            // The using statement keeps the original folder reference, so that folder is still
            // disposed after the field is nulled; the null then stops Dispose from disposing it a
            // second time.
            using (_tempFolder)
            {
                _tempFolder = null;
            }

            return BrokerResult.Empty;
        }
    }
}
