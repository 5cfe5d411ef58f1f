// Stand-in for the outside block downloader (Configura.Lib.BlockDownloader) that 012_prideRa calls.
// Instead of downloading from the catalog server, it copies a part's block file from a local
// folder named by the environment setting CONFIGURA_BLOCK_FOLDER (files as <folder>/<manufacturer id>/<symbol>
// or <folder>/<symbol>, with or without ".dxf") into the temp folder "LanleVel Temp/2D" or "/3D",
// then raises OpenBlockFinished with that file; when there is none it raises OpenBlockError.
using System;
using System.Collections;
using System.IO;

namespace Configura.Lib
{
    public class BlockDownloader
    {
        public delegate void OpenBlockFinishedEventHandler(ArrayList dxf_files);
        public delegate void OpenBlockErrorEventHandler(string error_code, string error_msg);

        public event OpenBlockFinishedEventHandler OpenBlockFinished;
        public event OpenBlockErrorEventHandler OpenBlockError;

        private static string TempFolder
        {
            get { return Path.Combine(Path.GetTempPath(), "LanleVel Temp"); }
        }

        /// <summary>
        /// Fetches the block file of a symbol; is3D picks the 3D temp folder over the 2D one.
        /// </summary>
        public void GetBlock(string manufacturerId, string symbol, bool openBlock, bool is3D)
        {
            string folder = Environment.GetEnvironmentVariable("CONFIGURA_BLOCK_FOLDER");
            string found = null;
            if (!string.IsNullOrEmpty(folder) && !string.IsNullOrEmpty(symbol))
            {
                foreach (string dir in new[] { Path.Combine(folder, manufacturerId ?? ""), folder })
                    foreach (string name in new[] { symbol, symbol + ".dxf" })
                        if (found == null && File.Exists(Path.Combine(dir, name)))
                            found = Path.Combine(dir, name);
            }
            if (found == null)
            {
                // 2 is the data error code: no block file for this symbol.
                OpenBlockError?.Invoke("2", "No block file for symbol " + symbol + " of manufacturer " + manufacturerId);
                return;
            }
            string target = Path.Combine(TempFolder, is3D ? "3D" : "2D");
            Directory.CreateDirectory(target);
            string copy = Path.Combine(target, Path.GetFileName(found));
            File.Copy(found, copy, true);
            OpenBlockFinished?.Invoke(new ArrayList { copy });
        }

        /// <summary>
        /// Deletes the fetched block files.
        /// </summary>
        public void DeleteTempFiles()
        {
            if (Directory.Exists(TempFolder))
                Directory.Delete(TempFolder, true);
        }
    }
}
