using System;
using System.IO;

namespace FenvalorExample
{
    /// <summary>
    /// Writes SCS0.ASC, SCS1.ASC and SCS2.ASC of a catalog XML (args[0], default the example
    /// catalog beside the program) into a folder (args[1], default scs under the temp folder),
    /// then prints them. The price lists come from PriceList.xml beside the program.
    /// </summary>
    static class Program
    {
        static void Main(string[] args)
        {
            string xmlFile = args.Length > 0 ? args[0] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CatalogContents.xml");
            string outFolder = args.Length > 1 ? args[1] : Path.Combine(Path.GetTempPath(), "scs");
            Fenvalor.CatalogDetail.SaveSCS0File(xmlFile, Path.Combine(outFolder, "SCS0.ASC"));
            Fenvalor.CatalogContents.SaveSCS1File(xmlFile, Path.Combine(outFolder, "SCS1.ASC"));
            Fenvalor.CatalogContents.SaveSCS2File(xmlFile, Path.Combine(outFolder, "SCS2.ASC"));
            foreach (string name in new[] { "SCS0.ASC", "SCS1.ASC", "SCS2.ASC" })
            {
                Console.WriteLine("--- " + Path.Combine(outFolder, name));
                Console.Write(File.ReadAllText(Path.Combine(outFolder, name)));
            }
        }
    }
}
