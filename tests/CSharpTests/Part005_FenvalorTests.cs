/*
 * Checks the Fenvalor catalog code against CatalogContents.xml in the bin folder, and against a
 * CatalogActiveList.xml that the list tests write themselves through WriteList and Catalog. The
 * SCS test writes three ASCII files to a fresh temporary folder and compares their lines exactly.
 * Each list test deletes the list file in finally, so no test reads another test's list. The
 * product test reads product details and price lists straight from the catalog.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Fenvalor;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 005 Fenvalor: the SCS files, the active catalog list and the product list. The example's
    /// CatalogContents.xml and PriceList.xml sit in the program folder (bin/).
    /// </summary>
    public class Part005_FenvalorTests
    {
        static readonly string BinFolder = AppDomain.CurrentDomain.BaseDirectory;
        /// <summary>
        /// The catalog that every SCS writer and GetProductList reads.
        /// </summary>
        static readonly string CatalogXml = Path.Combine(BinFolder, "CatalogContents.xml");
        // the list's own path expression (under the test runner the folder has no closing slash)
        static readonly string ListFile = BinFolder + "CatalogActiveList.xml";

        [Fact]
        public void ScsFilesAreWrittenFromTheCatalog()
        {
            // The folder is not created here; the save calls must create it, which is why finally
            // checks that it exists before deleting it.
            string folder = Path.Combine(Path.GetTempPath(), "scs-" + Guid.NewGuid().ToString("N"));
            try
            {
                CatalogDetail.SaveSCS0File(CatalogXml, Path.Combine(folder, "SCS0.ASC"));
                CatalogContents.SaveSCS1File(CatalogXml, Path.Combine(folder, "SCS1.ASC"));
                CatalogContents.SaveSCS2File(CatalogXml, Path.Combine(folder, "SCS2.ASC"));
                var scs0 = File.ReadAllLines(Path.Combine(folder, "SCS0.ASC"));
                // The first four lines are compared, and Skip(5) leaves the fifth line unchecked
                // before the zone and currency lines.
                Assert.Equal(new[] { "MC=DMO", "MN=VERSION 2025.1 - Demo Office", "CR=2025.1", "TY=1" }, scs0.Take(4));
                // the Future price list (200) is left out; 204 is zone 1, 202 zone 2
                Assert.Equal(new[] { "ZD1=204 USD EFFECTIVE 2025-01-01", "ZD2=202 CAD EFFECTIVE 2024-01-01", "CU1=USD", "CU2=CAD" }, scs0.Skip(5));
                // Sub-levels are written with three leading spaces, as in the Returns line under
                // Desks.
                Assert.Equal(new[] { "CR=2025.1", "SL=Desks", "PN=DK-100", "SL=   Returns", "PN=DR-60", "SL=Seating", "PN=CH-20" },
                    File.ReadAllLines(Path.Combine(folder, "SCS1.ASC")));
                // an unknown price list (999) writes no price; a missing description falls back to the name
                Assert.Equal(new[] { "PN=DK-100", "PD=Rectangular desk 60 x 30", "P1=850.00", "P2=810.00", "PN=DR-60", "PD=Return 60", "P1=420.00" },
                    File.ReadAllLines(Path.Combine(folder, "SCS2.ASC")).Take(7));
            }
            finally
            {
                if (Directory.Exists(folder)) Directory.Delete(folder, true);
            }
        }

        /// <summary>
        /// Overwrites the list file with the given catalog elements inside one CatalogList root.
        /// </summary>
        static void WriteList(params string[] catalogs)
        {
            File.WriteAllText(ListFile, "<CatalogList>" + string.Concat(catalogs) + "</CatalogList>");
        }

        /// <summary>
        /// Builds one catalog element whose version is its code plus "1" (BB gives BB1, used for
        /// the version lookup) and whose vendor code is V plus its code; the Restricted attribute
        /// is written only when one is given.
        /// </summary>
        static string Catalog(string code, string region = "AMER", string type = "OCD", string status = "Current", string restricted = null)
        {
            return "<Catalog" + (restricted == null ? "" : " Restricted=\"" + restricted + "\"") + "><FenvalorRegion>" + region + "</FenvalorRegion><Type>" + type
                + "</Type><Version>" + code + "1</Version><Code>" + code + "</Code><VendorCode>V" + code + "</VendorCode><Status>" + status + "</Status></Catalog>";
        }

        [Fact]
        public void ActiveCatalogListIsFilteredAndLeavesTheListFileWhole()
        {
            try
            {
                // Of the five catalogs, the active list drops the EMEA, Future and restricted
                // ones, which leaves AA and BB in file order.
                WriteList(Catalog("AA"), Catalog("EU", region: "EMEA"), Catalog("FU", status: "Future"), Catalog("RS", restricted: "true"), Catalog("BB"));
                var active = CatalogList.GetActiveCatalogList();
                Assert.Equal(new[] { "AA", "BB" }, active.Select(c => c.Code));
                Assert.Equal(new[] { "VAA", "VBB" }, active.Select(c => c.VendorCode));
                // the Future, restricted and other-region catalogs stay in the file
                Assert.Equal(new[] { "AA", "FU", "RS", "BB" }, CatalogList.GetCatalogList(true, true).Select(c => c.Code));
                // The EMEA catalog is still in the file after the filtered reads.
                Assert.Contains("<Code>EU</Code>", File.ReadAllText(ListFile));
                Assert.Equal("BB", CatalogList.GetCatalogByVersion("BB1").Single().Code);
            }
            finally
            {
                File.Delete(ListFile);
            }
        }

        [Fact]
        public void CatalogListFlagsKeepRestrictedAndFutureCatalogs()
        {
            try
            {
                // The file is deleted first, so GetCatalogList sees no list and returns null.
                File.Delete(ListFile);
                Assert.Null(CatalogList.GetCatalogList());
                WriteList(Catalog("AA"), Catalog("FU", status: "Future"), Catalog("RS", restricted: "true"), Catalog("RF", restricted: "false"));
                // With no flags, Future and Restricted="true" are dropped, while
                // Restricted="false" is kept.
                Assert.Equal(new[] { "AA", "RF" }, CatalogList.GetCatalogList().Select(c => c.Code));
                Assert.Equal(new[] { "AA", "FU", "RS", "RF" }, CatalogList.GetCatalogList(true, true).Select(c => c.Code));
                // with nothing passing the filter, the list is written unfiltered rather than emptied
                Assert.Single(CatalogList.GenerateCatalogListXml(new List<CatalogData> { new CatalogData { Code = "XX", VendorCode = "VXX", FenvalorRegion = "EMEA" } }));
                Assert.Contains("<Code>XX</Code>", File.ReadAllText(ListFile));
                Assert.Contains("<VendorCode>VXX</VendorCode>", File.ReadAllText(ListFile));
            }
            finally
            {
                File.Delete(ListFile);
            }
        }

        [Fact]
        public void ProductListsAreReadFromTheCatalog()
        {
            // Three products in catalog order; the first has its configuration and a single
            // feature.
            var products = CatalogDetail.GetProductDetail();
            Assert.Equal(new[] { "DK-100", "DR-60", "CH-20" }, products.Select(p => p.Code));
            Assert.Equal("Laminate top", products[0].Configuration);
            Assert.Equal(new[] { "Cable tray" }, products[0].FeatureList);
            var list = CatalogContents.GetProductList(CatalogXml);
            // The product list keeps price list 999 with its price, even though the SCS2 file
            // writes none for it.
            Assert.Equal(new[] { "204", "202", "999" }, list[0].PriceListCode);
            Assert.Equal(new[] { "850.00", "810.00", "1.00" }, list[0].price);
            Assert.Equal("Return 60", list[1].Description);
        }
    }
}
