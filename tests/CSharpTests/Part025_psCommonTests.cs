/*
 * Tests the psCommon settings. Its static initialiser writes the placement and symbol INI files
 * when missing and reads them back; the scale factor is then checked under a comma-decimal culture
 * too. A last test covers the registry placement option, which is stored upper-cased.
 */
using System.IO;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 025 psCommon: loading its settings (PSPlaceA.ini and PSSymbolsActive.ini in the roaming
    /// folder, made with defaults when missing) and the registry placement option.
    /// </summary>
    public class Part025_psCommonTests
    {
        [Fact]
        public void LoadingWritesTheDefaultPlacementSettingsWhichAreReadBack()
        {
            // the type initialiser reads (and makes) the INI files; the process goes on
            Assert.Equal("LanleVel, Inc.", psCommon.Methods.companyName);
            // The placement INI file must exist after the type loads.
            Assert.True(File.Exists(psCommon.Methods.psPlaceAPathFilename));
            Assert.Equal("HMI", psCommon.Methods.getPsActiveEnterpriseCode());
            // The scale is stored as the text 1.0.
            Assert.Equal("1.0", Common.Ini.IniReadValue(psCommon.Methods.psPlaceAPathFilename, "PSPlace", "PSInsertionScale"));
            Assert.Equal(1.0, scaleTools.Methods.GetScaleFactor());
            Assert.True(File.Exists(psCommon.Methods.psSymbolsActivePathFilename));
        }

        [Fact]
        public void DefaultInsertionScaleReadsAsOneWhereTheDecimalSeparatorIsAComma()
        {
            var culture = System.Threading.Thread.CurrentThread.CurrentCulture;
            // de-DE uses a comma as decimal separator, so this checks that reading the stored 1.0
            // does not depend on culture.
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            try
            {
                Assert.Equal("1.0", Common.Ini.IniReadValue(psCommon.Methods.psPlaceAPathFilename, "PSPlace", "PSInsertionScale"));
                Assert.Equal(1.0, scaleTools.Methods.GetScaleFactor());
            }
            finally
            {
                // The original culture is restored so later tests on this thread are unaffected.
                System.Threading.Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        [Fact]
        public void PlacementOptionIsSavedUpperCasedAndReadBack()
        {
            // Mixed case goes in; the value read back is upper-cased.
            psCommon.registry.psPlacementOptionSet("2d3d");
            Assert.Equal("2D3D", psCommon.registry.psPlacementOptionGet());
            psCommon.registry.psPlacementOptionSet("3D");
            Assert.Equal("3D", psCommon.registry.psPlacementOptionGet());
        }
    }
}
