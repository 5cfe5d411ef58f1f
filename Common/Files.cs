using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace Common
{
    public static class Files
    {
        /// <summary>
        /// The lines of a text file.
        /// </summary>
        public static string[] readFile(string path)
        {
            return File.ReadAllLines(path);
        }
    }

    public static class Directories
    {
        /// <summary>
        /// The names of the folders directly inside di.
        /// </summary>
        public static string[] subFolderNames(DirectoryInfo di)
        {
            return di.GetDirectories().Select(d => d.Name).ToArray();
        }
    }

    public static class Windows
    {
        public static bool Is64BitOperatingSystem
        {
            get { return Environment.Is64BitOperatingSystem; }
        }

        /// <summary>
        /// A new, unused file name in the temporary folder with the given extension.
        /// </summary>
        public static string GetTemporaryFile(string extension)
        {
            return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() + "." + extension.TrimStart('.'));
        }
    }

    public static class Text
    {
        /// <summary>
        /// How often pattern stands in text, counting occurrences that do not overlap.
        /// </summary>
        public static int countStringOccurrences(string text, string pattern)
        {
            int count = 0;
            for (int i = text.IndexOf(pattern); i >= 0; i = text.IndexOf(pattern, i + pattern.Length))
                count++;
            return count;
        }
    }

    public static class Strings
    {
        /// <summary>
        /// Replaces every nth occurrence of find with replace (for wrapping long tooltips).
        /// </summary>
        public static string replaceNth(string text, char find, int n, char replace)
        {
            char[] chars = text.ToCharArray();
            int seen = 0;
            for (int i = 0; i < chars.Length; i++)
                if (chars[i] == find && ++seen % n == 0)
                    chars[i] = replace;
            return new string(chars);
        }
    }

    public static class errorMessages
    {
        public static void pmAlert(string message)
        {
            MessageBox.Show(message, "Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
        }
    }

    public static class MessageBoxHelper
    {
        /// <summary>
        /// Centers the next message box over form: once it is shown, it is moved there.
        /// </summary>
        public static void PrepToCenterMessageBoxOnForm(Form form)
        {
            Timer timer = new Timer { Interval = 10 };
            timer.Tick += (sender, e) =>
            {
                foreach (Form open in Application.OpenForms)
                {
                    if (open != form && open.Modal && open.Visible)
                    {
                        timer.Stop();
                        timer.Dispose();
                        open.Location = new System.Drawing.Point(
                            form.Left + (form.Width - open.Width) / 2,
                            form.Top + (form.Height - open.Height) / 2);
                        return;
                    }
                }
            };
            timer.Start();
        }
    }
}
