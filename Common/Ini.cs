/*
 * Reads and writes INI text by scanning its lines on every call, with no cached state, so each
 * read sees the file as it is on disk. Reads return the first matching key inside a matching
 * section. Writes load the whole file, change or insert one line, and rewrite all of it.
 */
using System;
using System.Collections.Generic;
using System.IO;

namespace Common
{
    /// <summary>
    /// Reads a value from an INI file ("" when the file, section or key is missing).
    /// </summary>
    public static class Ini
    {
        public static string IniReadValue(string path, string section, string key)
        {
            // A new IniFile is made per call, so the file is read again each time.
            return new IniFile(path).GetString(section, key, "");
        }
    }

    /// <summary>
    /// An INI file of [section] headers and key=value lines; names compare without case.
    /// Writing keeps the other lines of the file, and makes the file and its folder when missing.
    /// </summary>
    public class IniFile
    {
        readonly string path;

        public IniFile(string path)
        {
            this.path = path;
        }

        public string GetString(string section, string key, string defaultValue)
        {
            if (!File.Exists(path))
                return defaultValue;
            // This stays null until the first header, so key lines above any header never match.
            string current = null;
            foreach (string raw in File.ReadAllLines(path))
            {
                string line = raw.Trim();
                // The section name is trimmed, so "[ Main ]" matches "Main".
                if (line.StartsWith("[") && line.EndsWith("]"))
                    current = line.Substring(1, line.Length - 2).Trim();
                else if (current != null && string.Equals(current, section, StringComparison.OrdinalIgnoreCase)
                    && line.IndexOf('=') > 0
                    && string.Equals(line.Substring(0, line.IndexOf('=')).Trim(), key, StringComparison.OrdinalIgnoreCase))
                    return line.Substring(line.IndexOf('=') + 1).Trim();
            }
            // Only the first match is returned. Example: "a=b=c" under the section gives "b=c",
            // because the split is at the first '='. Lines starting with '=' or with no '=' are
            // skipped.
            return defaultValue;
        }

        public int GetInteger(string section, string key, int defaultValue)
        {
            int value;
            // A missing key gives null, which TryParse rejects, so the default is returned.
            return int.TryParse(GetString(section, key, null), out value) ? value : defaultValue;
        }

        public void WriteInteger(string section, string key, int value)
        {
            WriteString(section, key, value.ToString());
        }

        public void WriteString(string section, string key, string value)
        {
            // The file's folder is made when missing (the path may use either separator).
            Directory.CreateDirectory(Path.GetDirectoryName(path.Replace('\\', Path.DirectorySeparatorChar)));
            List<string> lines = File.Exists(path) ? new List<string>(File.ReadAllLines(path)) : new List<string>();
            // sectionAt is the line after the matched header. insertAt moves past each non-blank
            // line of that section, so a new key follows the last entry and goes before trailing
            // blank lines.
            int sectionAt = -1, insertAt = -1;
            for (int i = 0; i < lines.Count; i++)
            {
                string line = lines[i].Trim();
                if (line.StartsWith("[") && line.EndsWith("]"))
                {
                    // Scanning stops at the next header once the section has been found, so only
                    // the first matching section is searched or extended.
                    if (sectionAt >= 0)
                        break;
                    if (string.Equals(line.Substring(1, line.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase))
                        sectionAt = insertAt = i + 1;
                }
                else if (sectionAt >= 0 && line.Length > 0)
                {
                    insertAt = i + 1;
                    if (line.IndexOf('=') > 0
                        && string.Equals(line.Substring(0, line.IndexOf('=')).Trim(), key, StringComparison.OrdinalIgnoreCase))
                    {
                        // The whole line is rewritten, so the key takes the caller's casing and
                        // the original spacing is lost.
                        lines[i] = key + "=" + value;
                        File.WriteAllLines(path, lines);
                        return;
                    }
                }
            }
            // A missing section is appended at the end with the key directly below it. Example:
            // writing y=2 to A in "[A] / x=1 / blank / [B]" inserts y=2 right after x=1.
            if (sectionAt < 0)
            {
                lines.Add("[" + section + "]");
                insertAt = lines.Count;
            }
            lines.Insert(insertAt, key + "=" + value);
            File.WriteAllLines(path, lines);
        }
    }
}
