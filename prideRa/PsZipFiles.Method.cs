/*
 * Two commands. psZipFilesMethod needs the drawing's Name to be an existing file. It asks for an
 * archive path and stores the matching sibling files and subfolders in the class's static fields.
 * It then writes top-level files flat and subfolder files under their relative paths.
 * psUnZipFilesMethod asks for an archive and a target folder and recreates each entry's relative
 * path there, overwriting existing files.
 */
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;

using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    public partial class PsZipFiles
    {
        /// <summary>
        /// psZipFiles: packs the saved drawing with the SIF, CIF, SOT and DIS files and the project
        /// folders beside it into one archive (by default the drawing's name with .zip).
        /// </summary>
        public static void psZipFilesMethod()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            string dwg = Application.DocumentManager.MdiActiveDocument.Name;
            // Name is tested as a path on disk; if no file is there, there is nothing to pack.
            if (!File.Exists(dwg))
            {
                ed.WriteMessage("\nSave the drawing first.");
                return;
            }
            DirectoryInfo folder = new FileInfo(dwg).Directory;
            // For example, C:\p\a.dwg gives C:\p\a.zip.
            string defaultName = Path.ChangeExtension(dwg, ".zip");
            PromptStringOptions pso = new PromptStringOptions($"\nArchive <{defaultName}>: ");
            pso.AllowSpaces = true;
            PromptResult pr = ed.GetString(pso);
            if (pr.Status != PromptStatus.OK)
                return;
            archiveName = Common.valid.str(pr.StringResult) ? pr.StringResult : defaultName;

            sifFiles = folder.GetFiles("*.sif");
            cifFiles = folder.GetFiles("*.cif");
            sotFiles = folder.GetFiles("*.sot");
            disFiles = folder.GetFiles("*.dis");
            // Every immediate subfolder counts as a project folder, whatever its name.
            prjFolders = folder.GetDirectories();

            // ZipArchiveMode.Create cannot open an existing file, so any old archive is deleted
            // first.
            if (File.Exists(archiveName))
                File.Delete(archiveName);
            int count = 0;
            using (ZipArchive zip = ZipFile.Open(archiveName, ZipArchiveMode.Create))
            {
                List<FileInfo> files = new List<FileInfo> { new FileInfo(dwg) };
                files.AddRange(sifFiles.Concat(cifFiles).Concat(sotFiles).Concat(disFiles));
                // Skipping the archive's own full path matters only when the chosen name ends in
                // one of the listed extensions and sits in this folder.
                foreach (FileInfo file in files.Where(f => f.FullName != Path.GetFullPath(archiveName)))
                {
                    // The entry name is the file name alone, so these files land at the archive
                    // root.
                    zip.CreateEntryFromFile(file.FullName, file.Name);
                    count++;
                }
                foreach (DirectoryInfo prjFolder in prjFolders)
                {
                    foreach (FileInfo file in prjFolder.GetFiles("*", SearchOption.AllDirectories))
                    {
                        // The entry name is the path relative to the drawing folder, using forward
                        // slashes; the +1 drops the separator. With folder C:\p, the file
                        // C:\p\Proj\a\b.txt becomes Proj/a/b.txt.
                        zip.CreateEntryFromFile(file.FullName, file.FullName.Substring(folder.FullName.Length + 1).Replace('\\', '/'));
                        count++;
                    }
                }
            }
            ed.WriteMessage($"\n{count} files zipped to {archiveName}");
        }
    }

    /// <summary>psUnZipFiles: unpacks an archive made by psZipFiles into a folder.</summary>
    public class PsUnZipFiles
    {
        public static void psUnZipFilesMethod()
        {
            Editor ed = Application.DocumentManager.MdiActiveDocument.Editor;
            PromptStringOptions pso = new PromptStringOptions("\nArchive to unzip: ");
            pso.AllowSpaces = true;
            PromptResult pr = ed.GetString(pso);
            if (pr.Status != PromptStatus.OK || !File.Exists(pr.StringResult))
                return;
            // The default target is a folder beside the archive with its name, so C:\p\a.zip gives
            // C:\p\a.
            string defaultFolder = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(pr.StringResult)), Path.GetFileNameWithoutExtension(pr.StringResult));
            pso = new PromptStringOptions($"\nFolder <{defaultFolder}>: ");
            pso.AllowSpaces = true;
            PromptResult prFolder = ed.GetString(pso);
            if (prFolder.Status != PromptStatus.OK)
                return;
            string target = Common.valid.str(prFolder.StringResult) ? prFolder.StringResult : defaultFolder;
            int count = 0;
            using (ZipArchive zip = ZipFile.OpenRead(pr.StringResult))
            {
                // An empty Name marks a directory entry, whose full name ends in a slash. These
                // are skipped, because the folders are created from the file paths below.
                foreach (ZipArchiveEntry entry in zip.Entries.Where(e => e.Name.Length > 0))
                {
                    string path = Path.Combine(target, entry.FullName);
                    // CreateDirectory also creates any missing parent folders and does nothing for
                    // ones that already exist.
                    Directory.CreateDirectory(Path.GetDirectoryName(path));
                    // Passing true replaces a file that already exists at the path.
                    entry.ExtractToFile(path, true);
                    count++;
                }
            }
            ed.WriteMessage($"\n{count} files unzipped to {target}");
        }
    }
}
