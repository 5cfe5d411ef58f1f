/*
 * Registers default panel manufacturers in an INI file through the Win32 private-profile API.
 * WriteINI builds the file path and passes it to WritePanelManufacturers. That method reads the
 * current MANUFACTURERS count and skips each tuple whose code is already stored under a numbered
 * key. For each new one it appends a numbered key, raises NUMENTRIES and writes a section of panel
 * settings plus a layer list. The helper wrappers read and write the file directly on every call,
 * so no state is kept between calls.
 */
using System;
using System.IO;
namespace prideRa
{
    public class ConfigurationWriter
    {
        [System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint = "WritePrivateProfileString", CharSet = System.Runtime.InteropServices.CharSet.Auto)]
        private static extern int WritePrivateProfileString(string section, string key, string value, string filePath);
        [System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint = "GetPrivateProfileString", CharSet = System.Runtime.InteropServices.CharSet.Auto)]
        private static extern int GetPrivateProfileString(string section, string key, string defaultValue, System.Text.StringBuilder returnedString, int size, string filePath);
        
        public static void WriteINI()
        {
            // Resolves to LanleVel\buildpnl.ini under the machine-wide application data folder;
            // the API does not create a missing directory.
            string xmlFilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "LanleVel", "buildpnl.ini");
            {
                WritePanelManufacturers(xmlFilePath);
            }
        }

        private static void WritePanelManufacturers(string buildpnlPath)
        {
            // Each tuple holds the manufacturer code, PanelThk, SyladsCode, SymbolDesignator and
            // AttributeTAG, in the order WritePanelDetails takes them.
            var defaultMappings = new[]
            {
                    ("HHN", "2", "-HC", "-HC", "C"),
                    ("TLE", "4", "-TE", "-TE", "I"),
                    ("TDI", "4", "-TI", "-TI", "I")
                };
            // A missing key yields the default 0; a present but non-numeric value makes int.Parse
            // throw.
            int numEntries = GetProfileInt(buildpnlPath, "MANUFACTURERS", "NUMENTRIES", 0);

            foreach (var mapping in defaultMappings)
            {
                if (!ManufacturerExists(buildpnlPath, "MANUFACTURERS", numEntries, mapping.Item1))
                {
                    // The in-memory count grows too, so the existence check for the next tuple
                    // also scans the key just added. For example, with NUMENTRIES 2 and HHN
                    // absent, NUMENTRIES becomes 3 and key "3" gets HHN.
                    numEntries++;
                    WriteProfileString(buildpnlPath, "MANUFACTURERS", "NUMENTRIES", numEntries.ToString());
                    WriteProfileString(buildpnlPath, "MANUFACTURERS", numEntries.ToString(), mapping.Item1);
                    WritePanelDetails(buildpnlPath, mapping.Item1, mapping.Item2, mapping.Item3, mapping.Item4, mapping.Item5, "33");
                }
            }
        }

        private static bool ManufacturerExists(string file, string section, int count, string manufacturer)
        {
            // Keys 0 through count inclusive are compared, so a list numbered from 0 or from 1 is
            // matched either way.
            for (int i = 0; i <= count; i++)
            {
                if (GetProfileString(file, section, i.ToString(), "") == manufacturer)
                {
                    return true;
                }
            }
            return false;
        }

        private static void WritePanelDetails(string filePath, string manufacturer, string panelThk, string syladsCode, string symbolDesignator, string attributeTAG, string numLayers)
        {
            WriteProfileString(filePath, manufacturer, "PanelGraphic", "Panels_201");
            WriteProfileString(filePath, manufacturer, "PanelGraphicColor", "Red");
            WriteProfileString(filePath, manufacturer, "PanelText", "Pnltext_221");
            WriteProfileString(filePath, manufacturer, "PanelTextColor", "White");
            WriteProfileString(filePath, manufacturer, "PanelThk", panelThk);
            WriteProfileString(filePath, manufacturer, "SyladsCode", syladsCode);
            WriteProfileString(filePath, manufacturer, "TxtHeight", "6");
            WriteProfileString(filePath, manufacturer, "SymbolDesignator", symbolDesignator);
            WriteProfileString(filePath, manufacturer, "AttributeTAG", attributeTAG);
            WriteProfileString(filePath, manufacturer, "LowerX", "-40.0");
            WriteProfileString(filePath, manufacturer, "UpperX", "40.0");
            WriteProfileString(filePath, manufacturer, "LowerY", "-40.0");
            WriteProfileString(filePath, manufacturer, "UpperY", "40.0");
            WriteProfileString(filePath, manufacturer, "TxtPosition", "2.0");
            WriteProfileString(filePath, manufacturer + " - LAYERS", "NumLayers", numLayers);

            // With numLayers "33", this writes keys 1 to 33 as Layer1 to Layer33 under the "<code>
            // - LAYERS" section.
            for (int i = 1; i <= int.Parse(numLayers); i++)
            {
                WriteProfileString(filePath, manufacturer + " - LAYERS", i.ToString(), $"Layer{i}");
            }
        }

        private static int GetProfileInt(string filePath, string section, string key, int defaultValue)
        {
            // Values longer than 254 characters come back truncated, because the API fits the text
            // and its terminator into 255 characters.
            System.Text.StringBuilder temp = new System.Text.StringBuilder(255);
            GetPrivateProfileString(section, key, defaultValue.ToString(), temp, 255, filePath);
            return int.Parse(temp.ToString());
        }

        private static string GetProfileString(string filePath, string section, string key, string defaultValue)
        {
            System.Text.StringBuilder temp = new System.Text.StringBuilder(255);
            GetPrivateProfileString(section, key, defaultValue, temp, 255, filePath);
            return temp.ToString();
        }

        private static void WriteProfileString(string filePath, string section, string key, string value)
        {
            // The returned status is discarded, so a failed write goes unnoticed.
            WritePrivateProfileString(section, key, value, filePath);
        }
    }
}
