/*
 * Each test gets its own temporary folder holding a copy of the example model, and the
 * constructor's Init points RceBroker at RceBroker.exe for both of its paths, with that folder and
 * language 1033. xUnit makes a new instance for every test, so this setup and Dispose run once per
 * test. Dispose shuts the broker down, clears the static ADPWrite hook, removes the model's cache
 * entry and then deletes the folder. CaptureReports replaces the hook so that a test can read the
 * values the broker reports. The tests cover view listing, excluded categories and cached images,
 * ATF translation and update, RVT, IFC and RFA creation, version and location, error paths, zip
 * and compression helpers and language codes.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using RceBrokerUtils;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 006 RceBrokerUtils: each job drives the broker stand-in (bin/RceBroker.exe) on a copy of the
    /// example model Office.rvt, with the RCE folder in a temporary folder of the test's own.
    /// </summary>
    public class Part006_RceBrokerUtilsTests : IDisposable
    {
        static readonly string Bin = AppDomain.CurrentDomain.BaseDirectory;
        static readonly string Broker = Path.Combine(Bin, "RceBroker.exe");
        /// <summary>
        /// Field initializers run before the constructor body, so the folder already exists when
        /// the model is copied into it.
        /// </summary>
        readonly string _folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "rcetest-" + Guid.NewGuid().ToString("N"))).FullName;
        readonly string _model;

        public Part006_RceBrokerUtilsTests()
        {
            _model = Path.Combine(_folder, "Office.rvt");
            File.Copy(Path.Combine(Bin, "Office.rvt"), _model);
            RceBroker.Init(Broker, Broker, _folder, 1033);
        }

        public void Dispose()
        {
            RceBroker.Shutdown(true);
            // The hook is static, so it is cleared here, or a later test's reports would go to
            // this test's list.
            ADPUtils.ADPWrite = null;
            CachingFolder.Delete(_model);
            Directory.Delete(_folder, true);
        }

        /// <summary>
        /// Returns the list that the hook keeps filling, so reports made after the call show up in
        /// it; only the values dictionary of each report is kept.
        /// </summary>
        List<Dictionary<string, string>> CaptureReports()
        {
            var reports = new List<Dictionary<string, string>>();
            ADPUtils.ADPWrite = (waypoint, subtype, values) => reports.Add(values);
            return reports;
        }

        [Fact]
        public void OpenReportsTheInfoAndListsThe3DViews()
        {
            var reports = CaptureReports();
            var result = RceBroker.Get3DViews(_model, true);
            Assert.False(result.HasError);
            // Three view names come back, the created view's name last, while the open report
            // counts 2 views and 9 elements.
            Assert.Equal(new[] { "{3D}", "Furniture", BrokerCreateEverythingView.NewViewName }, ((Dictionary<long, string>)result.Result).Values);
            var info = reports.Single(r => r["IRceSubtype"] == "SIRIRceOpenDocument");
            Assert.Equal("9", info["IRceOpenDocumentElements"]);
            Assert.Equal("2", info["IRceOpenDocumentViews"]);
            Assert.Equal("False", info["IRceOpenDocumentIsZip"]);
        }

        [Fact]
        public void ExcludedCategoriesShapeTheCountAndTheCachedImage()
        {
            var furniture = new List<long> { -2000080 };
            // a 2024 broker also leaves out levels and grids
            Assert.Equal(5, RceBroker.GetElementsCount(_model, 1, furniture, true));
            // CachingFolder gives the same count of 5 for an equal category list.
            Assert.Equal(5, CachingFolder.GetElementsCount(_model, 1, new List<long> { -2000080 }));
            string jpg = RceBroker.CalculateJpgFileName(_model, 1, furniture);
            // No image is cached before CreateImage; after it, the cached image's path equals
            // CalculateJpgFileName's for the same model, mode and categories.
            Assert.False(RceBroker.ImageAndCountAreAvailable(_model, 1, furniture, out _, out _));
            Assert.False(RceBroker.CreateImage(_model, jpg, 1, furniture, true).HasError);
            Assert.True(RceBroker.ImageAndCountAreAvailable(_model, 1, furniture, out string image, out int count));
            Assert.Equal(jpg, image);
            // The image file's first two bytes are checked.
            Assert.Equal(new byte[] { 0xFF, 0xD8 }, File.ReadAllBytes(jpg).Take(2));
            // the order of the categories does not matter to the cache
            Assert.Equal(RceBroker.CalculateJpgFileName(_model, 2, new List<long> { 1, 2 }), RceBroker.CalculateJpgFileName(_model, 2, new List<long> { 2, 1 }));
            Assert.Equal(new[] { "Walls", "Doors", "Furniture", "Levels" }, RceBroker.GetCategories(_model, 2, true).Select(c => c.Name));
        }

        [Fact]
        public void TranslateThenUpdateWriteTheFullAndTheIncrementalAtf()
        {
            // The snapshot path is not passed to the translation, but Office.sss must exist beside
            // the model afterwards.
            string atf = Path.Combine(_folder, "Office.atf"), snapshot = Path.Combine(_folder, "Office.sss");
            Assert.False(RceBroker.TranslateRevitFile(_model, atf, 2, true).HasError);
            Assert.Equal(9, XElement.Load(atf).Elements("Element").Count());
            // CreateTranslationInfo writes atf plus .ti, whose Snapshot element holds the
            // snapshot's bytes in base64.
            RceBroker.CreateTranslationInfo(atf, 28, 1, 2);
            var info = XElement.Parse(File.ReadAllText(atf + ".ti"));
            Assert.Equal(File.ReadAllBytes(snapshot), Convert.FromBase64String((string)info.Element("Snapshot")));

            // The model is closed before its text is rewritten; renaming element 303 to 304 makes
            // the update list 304 as its only element and 303 as removed.
            Assert.False(RceBroker.CloseRevitFile(_model, true).HasError);
            File.WriteAllText(_model, File.ReadAllText(_model).Replace("Id=\"303\"", "Id=\"304\""));
            // a 2024 broker takes the modelling settings beside the snapshot
            File.WriteAllText(Path.Combine(_folder, "Office.settings"), "units=mm");
            Assert.False(RceBroker.UpdateRevitFile(_model, atf, snapshot, 2, true).HasError);
            var update = XElement.Load(atf);
            Assert.Equal("304", (string)update.Elements("Element").Single().Attribute("Id"));
            Assert.Equal("303", (string)update.Elements("Removed").Single().Attribute("Id"));
            Assert.Equal("units=mm", (string)update.Attribute("ModelSettings"));
        }

        [Fact]
        public void RvtIfcAndRfaFilesAreCreatedAndUpdated()
        {
            string atf = Path.Combine(_folder, "Office.atf"), rvt = Path.Combine(_folder, "New.rvt"), guid = Guid.NewGuid().ToString();
            Assert.False(RceBroker.TranslateRevitFile(_model, atf, -1, true).HasError);
            // CreateRvtFile and UpdateRvtFile return an empty string on success and error text
            // otherwise.
            Assert.Equal("", RceBroker.CreateRvtFile(rvt, null, atf, true, 1, guid, true));
            Assert.Equal(9, XElement.Load(rvt).Elements("Element").Count());
            Assert.Equal("", RceBroker.UpdateRvtFile(rvt, atf, 1, guid, true));
            // Updating with a different Guid from the one the file was created with is refused.
            Assert.Contains("was not created with Guid other", RceBroker.UpdateRvtFile(rvt, atf, 1, "other", true));
            Assert.False(RceBroker.CreateIFC(rvt, "IFC4", true).HasError);
            // The IFC file is written beside the RVT, as New.ifc.
            Assert.Contains("FILE_SCHEMA(('IFC4'));", File.ReadAllLines(Path.Combine(_folder, "New.ifc")));

            string dwg = Path.Combine(_folder, "Chair.dwg"), rfa = Path.Combine(_folder, "Chair.rfa");
            File.WriteAllText(dwg, "drawing");
            var warnings = new List<string>();
            Assert.Equal("", BimFileGenerator.CreateRfaFile(rfa, dwg, Path.Combine(_folder, "Chair.xml"), true, warnings));
            // The RFA is still created, but with one warning about missing parameters.
            Assert.Contains("the family has no parameters", Assert.Single(warnings));
            // A DWG path that does not exist returns an error text.
            Assert.Contains("Cannot find the DWG", BimFileGenerator.CreateRfaFile(rfa, dwg + "x", "", true, warnings));
        }

        [Fact]
        public void VersionAndLocationAreRead()
        {
            // The extracted Revit version is 24.
            Assert.Equal(24, RceBroker.ExtractRevitVersions().RevitVersion);
            var location = RceBroker.GetRevitLocationInfo(_model, true);
            Assert.Equal(1250.5, location.SurveyPoint.X);
            Assert.Equal(0, location.ProjectBasePoint.Z);
        }

        [Fact]
        public void ErrorsStopTheJobAndCommunicationFaultsGetTheHelpText()
        {
            // A missing model comes back as a result with HasError set, not as an exception.
            var result = RceBroker.Get3DViews(Path.Combine(_folder, "Missing.rvt"), true);
            Assert.True(result.HasError);
            Assert.Contains("no such file", result.Error.Message);
            var first = new BackgroundBroker(new List<BrokerProcess>());
            // A second BackgroundBroker throws while the first is still alive; the first is then
            // shut down.
            Assert.Throws<RceBrokerException>(() => new BackgroundBroker(new List<BrokerProcess>()));
            first.Shutdown();
            // Init throws FileNotFoundException for a missing executable and
            // DirectoryNotFoundException for a missing folder.
            Assert.Throws<FileNotFoundException>(() => RceBroker.Init(Broker + "x", Broker, _folder, 1033));
            Assert.Throws<DirectoryNotFoundException>(() => RceBroker.Init(Broker, Broker, _folder + "x", 1033));
            // A message naming EndpointNotFoundException gets the help text in front and keeps its
            // own text at the end; any other message is returned unchanged.
            string patched = BrokerResult.PatchError("EndpointNotFoundException: no host");
            Assert.StartsWith("The connection to the Revit converter failed.\n\r• Save your work.", patched);
            Assert.EndsWith("no host", patched);
            Assert.Equal("other", BrokerResult.PatchError("other"));
        }

        [Fact]
        public void ZippedModelsCompressionAndLanguageCodes()
        {
            string zipped = Path.Combine(_folder, "Zipped.rvt");
            using (var zip = ZipFile.Open(zipped, ZipArchiveMode.Create))
                zip.CreateEntryFromFile(_model, "Zipped.rvt");
            Assert.True(RceBroker.IsRvtZip(zipped));
            Assert.False(RceBroker.IsRvtZip(_model));
            var reports = CaptureReports();
            Assert.False(RceBroker.Get3DViews(zipped, true).HasError);
            Assert.Equal("True", reports.Single()["IRceOpenDocumentIsZip"]);
            string extracted = Path.Combine(_folder, "extracted.rvt");
            // ZIPPED.RVT finds the entry Zipped.rvt, so the entry name is matched regardless of
            // case; a second extraction onto the existing file throws IOException.
            CompressionUtils.ExtractEntry(zipped, "ZIPPED.RVT", extracted);
            Assert.Equal(File.ReadAllText(_model), File.ReadAllText(extracted));
            Assert.Throws<IOException>(() => CompressionUtils.ExtractEntry(zipped, "Zipped.rvt", extracted));

            var data = Encoding.UTF8.GetBytes(new string('a', 5000));
            var packed = CompressionUtils.Compress(data);
            // 5000 repeated bytes compress to under 100 bytes and come back unchanged.
            Assert.True(packed.Length < 100);
            Assert.Equal(data, CompressionUtils.UnCompress(packed));
            // ToBase64Bytes returns the ASCII bytes of the base64 text, so abc gives YWJj.
            Assert.Equal("YWJj", Encoding.ASCII.GetString(CompressionUtils.ToBase64Bytes(Encoding.ASCII.GetBytes("abc"))));
            Assert.Equal(3082, LangUtils.CultureNameToLocale("spa", 1033));
            // An unknown culture name falls back to the default that is passed, 1033.
            Assert.Equal(1033, LangUtils.CultureNameToLocale("XYZ", 1033));
        }
    }
}
