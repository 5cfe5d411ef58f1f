/*
 * Opens a file, folder or URL with the system's default handler. A path that is not rooted is
 * shell-executed as is. A rooted path first gets a working directory, then goes to the
 * two-argument overload.
 */
using System;
using System.Diagnostics;
using System.IO;

namespace Autodesk.iLogic.Common.Utility
{
    public class ProcessUtility 
    {
        public static Process StartProcess(string filename)
        {
            if (!Path.IsPathRooted(filename))
            {
                //It's probably an URL, handle it
                return Process.Start(new ProcessStartInfo(filename) { UseShellExecute = true });
            }

            //It's an executable file
            string workingDirectory = String.Empty;
            // For example, C:\Rules opens with working directory C:\Rules, and C:\Rules\a.txt gets
            // C:\Rules.
            if (Directory.Exists(filename))
                workingDirectory = filename;
            else
                workingDirectory = Path.GetDirectoryName(filename);

            return ProcessUtility.StartProcess(filename, workingDirectory);
        }

        public static Process StartProcess(string filename, string workingDirectory)
        {
            // On Unix the target is wrapped in quotes and passed to xdg-open. Elsewhere shell
            // execute opens it with its associated program.
            if (Environment.OSVersion.Platform == PlatformID.Unix) return Process.Start(new ProcessStartInfo("xdg-open", "\"" + filename + "\"") { WorkingDirectory = workingDirectory });
            return Process.Start(new ProcessStartInfo(filename) { UseShellExecute = true, WorkingDirectory = workingDirectory });
        }
    }
}
