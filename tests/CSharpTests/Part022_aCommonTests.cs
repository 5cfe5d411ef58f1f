/*
 * Shared helpers for the AutoCAD tool tests, plus the aCommon tests. Script concatenates token
 * arrays into one script, and Run hands it to the host together with a fixed set of plugin
 * assemblies. Entities and Layers parse the output text, while Db reaches the active drawing left
 * behind after a run. WithLeftForm and RunInFolder wrap Run with a polling timer or a temporary
 * working directory. The aCommon tests then run single commands and compare printed text, registry
 * values or system variables.
 */
using System;
using System.Linq;
using System.Reflection;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// Runs the AutoCAD tool parts (022, 004, 015, 018, 021, 027) in the AutoCAD stand-in's host
    /// from a script; the drawing is read back from the host's listing or the database.
    /// </summary>
    static class AcadTools
    {
        /// <summary>
        /// Each typeof picks a plugin assembly whose commands the host loads for every Run.
        /// </summary>
        static readonly Assembly[] plugins =
        {
            typeof(aCommon.Methods).Assembly, typeof(selectionSetTools.Methods).Assembly, typeof(blockTools.Methods).Assembly,
            typeof(dictionaryTools.Methods).Assembly, typeof(layerTools.Methods).Assembly, typeof(scaleTools.Methods).Assembly,
        };

        /// <summary>
        /// The params form lets a single command or a whole built script be passed alike.
        /// </summary>
        public static string Run(params string[] script) => AcadHost.Host.Run(plugins, script);

        /// <summary>The callout symbol blocks (blockTools) and one callout with attributes 7 / A-1 at 5,5.</summary>
        public static readonly string[] Callout = { "testMakeSymbolsBlocks", "INSERT", "callout", "5,5", "1", "1", "0", "7", "A-1" };

        /// <summary>A small closed polyline around 20,20 on the current layer (the marker ssGetAtPoint2 leaves).</summary>
        public static readonly string[] Marker = { "ssGetAtPoint2", "20,20" };

        /// <summary>
        /// Flattens the parts in order, so prefixes such as Callout run before the tokens that
        /// follow them.
        /// </summary>
        public static string[] Script(params string[][] parts) => parts.SelectMany(p => p).ToArray();

        /// <summary>The entity lines of the drawing's last listing.</summary>
        public static string[] Entities(string output) => output.Substring(output.LastIndexOf("LAYERS:")).Split('\n').Where(l => l.StartsWith("  ")).Select(l => l.Trim()).ToArray();

        /// <summary>The last LAYERS: line of the output.</summary>
        public static string Layers(string output) => output.Split('\n').Last(l => l.StartsWith("LAYERS:"));

        /// <summary>
        /// Valid after a Run, which leaves its drawing as the active document.
        /// </summary>
        public static Database Db => Application.DocumentManager.MdiActiveDocument.Database;

        /// <summary>Runs run with a form left to the test ("dlg:wait"): a tick after the host has seen the visible form that match
        /// picks, read reads it and the form is closed.</summary>
        public static string WithLeftForm(Func<System.Windows.Forms.Form, bool> match, Action<System.Windows.Forms.Form> read, Func<string> run)
        {
            // The form seen on the previous tick. A form is acted on only after being visible on
            // two ticks in a row.
            System.Windows.Forms.Form seen = null;
            // A Windows Forms timer raises Tick through the thread's message loop, so ticks fire
            // while run() is inside a form's loop. The using block disposes the timer once run()
            // returns.
            using (var timer = new System.Windows.Forms.Timer { Interval = 100 })
            {
                timer.Tick += (s, e) =>
                {
                    // Finds the first visible open form the match predicate accepts.
                    var form = System.Windows.Forms.Application.OpenForms.Cast<System.Windows.Forms.Form>().FirstOrDefault(f => f.Visible && match(f));
                    // With no form, or a different form than last tick, the handler remembers it
                    // and waits a tick. After Close, the next tick sees null and resets.
                    if (form == null || form != seen) { seen = form; return; }
                    read(form);
                    form.Close();
                };
                timer.Start();
                // Returning inside the using block still disposes the timer after run() completes.
                return run();
            }
        }

        /// <summary>Runs the script with a fresh working folder, in which the fixed "C:\\..." paths of a command land.</summary>
        public static string RunInFolder(string folder, params string[] script)
        {
            // Saves the working directory so it can be restored.
            string old = Environment.CurrentDirectory;
            // CreateDirectory does nothing if the folder already exists.
            System.IO.Directory.CreateDirectory(folder);
            Environment.CurrentDirectory = folder;
            // The finally block restores the directory even if Run throws, so later tests see the
            // original working folder.
            try { return Run(script); }
            finally { Environment.CurrentDirectory = old; }
        }
    }

    /// <summary>
    /// 022 aCommon: its commands and the LISP c:DistanceInput.
    /// </summary>
    public class Part022_aCommonTests
    {
        [Fact]
        public void DistanceInputHandsBackTheTypedDistanceAndClearRegistryForgetsIt()
        {
            // Calls the LISP function, types 12 into the distance box, then clicks OK.
            string output = AcadTools.Run("(c:DistanceInput)", "dlg:cmbbxDistance=12", "dlg:click btnOK");

            Assert.Contains("[dialog inputForm \"Distance Input\"]", output);
            // The typed distance is stored in the registry.
            Assert.Equal("12", Common.Methods.readLast(aCommon.DistanceInput.regFolder, aCommon.DistanceInput.distanceRegistryName));
            // A form built from the given value lists shows 12 as the distance box text.
            var form = new aCommon.distanceInputForm(new[] { "12" }, new[] { "45" });
            Assert.Equal("12", ((System.Windows.Forms.ComboBox)form.Controls["cmbbxDistance"]).Text);

            // The clear command removes the stored distance, so reading it back gives null.
            AcadTools.Run("distanceInputClearRegistry");
            Assert.Null(Common.Methods.readLast(aCommon.DistanceInput.regFolder, aCommon.DistanceInput.distanceRegistryName));
        }

        [Fact]
        public void EntityTypeNamesThePickedEntity()
        {
            // Picks the callout insert at 5,5 where Callout placed it; ^C ends the following
            // prompt.
            string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "entityType", "5,5", "^C" }));

            Assert.Contains("[dialog Form \"It is a INSERT.\"]", output);
        }

        [Fact]
        public void BackgroundColorsAreReadFromTheOptions()
        {
            string output = AcadTools.Run("getBackgroundColorModelSpace", "getBackgroundColorLayoutSpace", "getBackgroundColorPaperSpace",
                "isBackgroundColorModelSpaceBlack", "isBackgroundColorModelSpaceWhite");

            // Model space reports 0, which the black check answers Yes. Both layout values are
            // 16777215, the 24-bit all-ones colour value.
            Assert.Contains("Model Space Background Color: 0", output);
            Assert.Contains("Layout Background Color: 16777215", output);
            Assert.Contains("Layout (Paper Space) Background Color: 16777215", output);
            Assert.Contains("Is Model Space Background Color Black? Yes", output);
            Assert.Contains("Is Model Space Background Color White? No", output);
        }

        [Fact]
        public void SupportPathsAreListed()
        {
            Assert.Contains("Support Paths:", AcadTools.Run("getSupportPaths"));
        }

        static double[] Corner(string output, string corner)
        {
            // Captures X and Y of the tab-indented point printed on the line after the corner's
            // heading.
            var m = System.Text.RegularExpressions.Regex.Match(output, "The current view's " + corner + " corner:\n\t([-0-9.]+),([-0-9.]+),");
            // Parsing with InvariantCulture reads the dot as the decimal point whatever the thread
            // culture.
            return new[] { double.Parse(m.Groups[1].Value, System.Globalization.CultureInfo.InvariantCulture), double.Parse(m.Groups[2].Value, System.Globalization.CultureInfo.InvariantCulture) };
        }

        [Fact]
        public void ViewAndVirtualScreenCornersAreReported()
        {
            string output = AcadTools.Run("getCurrentViewMax", "getCurrentViewMin", "getVsMax", "getVsMin");

            var center = (Autodesk.AutoCAD.Geometry.Point3d)Application.GetSystemVariable("VIEWCTR");
            double[] max = Corner(output, "upper-right"), min = Corner(output, "lower-left");
            // The centre of the reported corners must equal VIEWCTR to six decimals.
            Assert.Equal(center.X, (max[0] + min[0]) / 2, 6);
            Assert.Equal(center.Y, (max[1] + min[1]) / 2, 6);
            // The view's height, max Y less min Y, must equal VIEWSIZE.
            Assert.Equal((double)Application.GetSystemVariable("VIEWSIZE"), max[1] - min[1], 6);
            foreach (string vs in new[] { "VSMAX", "VSMIN" })
            {
                var p = (Autodesk.AutoCAD.Geometry.Point3d)Application.GetSystemVariable(vs);
                // Each coordinate is formatted with aCommon's ToDistance, so the expected text
                // matches the command's number format.
                Assert.Contains(string.Format("\n\t{0}, {1}, {2} (X, Y, Z)", aCommon.Methods.ToDistance(p.X), aCommon.Methods.ToDistance(p.Y), aCommon.Methods.ToDistance(p.Z)), output);
            }
        }

        [Fact]
        public void ACommShowsItsMessage()
        {
            Assert.Contains("[dialog MessageBoxForm", AcadTools.Run("aComm"));
        }

        [Fact]
        public void AnglesHalfATurnApartAreTheSameAngle()
        {
            // Angles half a turn apart count as the same; a quarter turn apart does not.
            Assert.True(aCommon.Methods.areSameAngle(0, Math.PI));
            Assert.False(aCommon.Methods.areSameAngle(0, Math.PI / 2));
        }
    }
}
