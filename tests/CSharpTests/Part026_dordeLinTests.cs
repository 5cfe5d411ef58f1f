/*
 * Tests for the dordeLin wall, door, window, trim, query and layer commands, run as scripts
 * through the host with that assembly loaded. Scripts are built from prefixes: settings answers
 * the wall dialog, wall draws one 240-long wall, and door and window cut it. Results are read from
 * the listing text. Segments keeps the LINE entities tagged wallSegment, and HasSegment looks one
 * up by endpoints at z=0. Some tests also load the OldWall command, write a temporary DXF or INI
 * file, or reset static properties by reflection.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using Autodesk.AutoCAD.DatabaseServices;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 026_dordeLin's commands, run in the AutoCAD stand-in's host from a script; the drawing is read
    /// back from the host's listing.
    /// </summary>
    public class Part026_dordeLinTests
    {
        /// <summary>
        /// Loads only the dordeLin assembly, unlike AcadTools.Run with its plugin set.
        /// </summary>
        internal static string Run(params string[] script) => AcadHost.Host.Run(new[] { typeof(dordeLin.Commands).Assembly }, script);

        /// <summary>The wall dialog answered: 6 wide, 96 high, right justified, no end caps, no breaks.</summary>
        internal static readonly string[] settings = { "psDrawWall", "dlg:cmbbxWidth=6", "dlg:cmbbxHeight=96", "dlg:rdBtnJustifyRight=1", "dlg:rdBtnEndCapNone=1", "dlg:chkbxBreak=0", "dlg:click btnApply" };

        /// <summary>A wall from 0,0 to 240,0: lines at y=0 and y=6.</summary>
        internal static readonly string[] wall = settings.Concat(new[] { "0,0", "240,0", "" }).ToArray();

        /// <summary>A 36 wide door with 1 wide jambs: the wall picked at 120,0, the opening from 100,0.</summary>
        static readonly string[] door = { "psDrawDoor", "dlg:optbtnDrawDoor=1", "dlg:cmbbxWidth=36", "dlg:cmbbxHeight=80", "dlg:chkbxDrawDoubleDoors=0", "dlg:chkbxDrawJambs=1", "dlg:cmbbxJambWidth=1", "dlg:click btnApply", "120,0", "100,0" };

        /// <summary>A 36 wide one-pane window with 1 wide jambs: the wall picked at 120,0, the opening from 150,0.</summary>
        static readonly string[] window = { "psDrawWindow", "dlg:cmbbxHeader=80", "dlg:cmbbxWidth=36", "dlg:cmbbxHeight=48", "dlg:chkbxOnePane=1", "dlg:chkbxDrawJambs=1", "dlg:cmbbxJambWidth=1", "dlg:click btnApply", "120,0", "150,0" };

        /// <summary>The older copy, Wall.WallMethod, 6 wide and centred, as a command of this assembly (no command of 026 runs it).</summary>
        public static class OldWall
        {
            /// <summary>
            /// Registers testOldWall as a command of the test assembly. Draw sets the static width
            /// and justification before calling WallMethod.
            /// </summary>
            [Autodesk.AutoCAD.Runtime.CommandMethod("testOldWall")]
            public static void Draw() { dordeLin.Wall.wallWidth = 6; dordeLin.Wall2.wallJustification = 1; dordeLin.Wall.WallMethod(); }
        }

        /// <summary>
        /// Loads both assemblies so testOldWall and the dordeLin commands run in one script.
        /// </summary>
        static string RunOldWall(params string[][] script) => AcadHost.Host.Run(new[] { typeof(dordeLin.Commands).Assembly, typeof(OldWall).Assembly }, AcadTools.Script(script));

        /// <summary>A column block (a circle of radius 3) inserted at 120,3, across the wall's line at y=6.</summary>
        static string[] Column()
        {
            // A GUID in the name gives each call its own DXF file.
            string dxf = Path.Combine(Path.GetTempPath(), "COLUMN-" + Guid.NewGuid().ToString("N") + ".dxf");
            // A minimal DXF with one ENTITIES section holding a single circle of radius 3 at the
            // origin on layer 0.
            File.WriteAllText(dxf, "0\nSECTION\n2\nENTITIES\n0\nCIRCLE\n8\n0\n10\n0\n20\n0\n30\n0\n40\n3\n0\nENDSEC\n0\nEOF\n");
            // name=file tells INSERT to define block COLUMN from the DXF, placed at 120,3 with
            // scales 1,1 and rotation 0. The circle thus spans y from 0 to 6.
            return new[] { "INSERT", "COLUMN=" + dxf, "120,3", "1", "1", "0" };
        }

        /// <summary>
        /// Entity listing lines start with two spaces. The wallSegment xdata tag excludes end caps
        /// and jambs.
        /// </summary>
        static string[] Segments(string output) => output.Split('\n').Where(l => l.StartsWith("  LINE") && l.Contains("(1000 wallSegment)")).ToArray();

        /// <summary>
        /// Appends ,0 to both points because the listing prints three coordinates; from and to must
        /// be given in drawn order.
        /// </summary>
        static void HasSegment(string output, string from, string to) => Assert.Contains(Segments(output), l => l.Contains("from=(" + from + ",0) to=(" + to + ",0)"));

        [Fact]
        public void WallIsDrawnThroughPickedPointsAsPairedLines()
        {
            // Three picked points then Enter draw two legs.
            string output = Run(AcadTools.Script(settings, new[] { "0,0", "240,0", "240,120", "" }));
            string[] segments = Segments(output);
            // Each leg is a pair of lines, so two legs give four.
            Assert.Equal(4, segments.Length);
            HasSegment(output, "0,0", "240,0");
            // Right justified with width 6, the picked points carry the outer lines and the inner
            // line is offset to y=6. It stops at x=234, where it meets the second leg's inner
            // line, 6 in from x=240.
            HasSegment(output, "0,6", "234,6");
            HasSegment(output, "234,6", "234,120");
            HasSegment(output, "240,0", "240,120");
            // Every line carries the dialog height 96 as 1040 xdata.
            Assert.All(segments, l => Assert.Contains("(1040 96)", l));
            // each line names its partner
            string handle = Regex.Match(segments[0], @"LINE #(\w+)").Groups[1].Value;
            // Exactly one other line refers to that handle with a 1005 entry, so the pairing goes
            // one to one.
            Assert.Single(segments, l => l.Contains("(1005 " + handle + ")"));
        }

        [Fact]
        public void RepeatedPointIsDroppedSoUndoStepsBackOverThePickedCorners()
        {
            // 240,0 picked twice; two undos leave only the start point 0,0
            string output = Run(AcadTools.Script(settings, new[] { "0,0", "240,0", "240,0", "240,120", "U", "U", "100,100", "" }));
            // After the undos only one leg, 0,0 to 100,100, remains: one pair of lines.
            Assert.Equal(2, Segments(output).Length);
            HasSegment(output, "0,0", "100,100");
        }

        [Fact]
        public void UndoAfterThePathReturnsToAnEarlierPointStepsBackFromTheLastPoint()
        {
            // 100,0 picked again; the undos drop it and 200,0, so the wall goes on from 200,100 (the older
            // copy draws centred walls, whose lines miss the picked points, so 100,0 does not end it)
            string[] path = { "0,0", "100,0", "100,100", "200,100", "200,0", "100,0", "U", "U", "300,100", "" };
            // The two undos drop the repeated 100,0 and then 200,0, leaving 200,100 as the last
            // point.
            HasSegment(Run(AcadTools.Script(settings, path)), "200,100", "300,100");
            // The older code centres a 6-wide wall, so its lines sit 3 either side of the path:
            // y=97 for the leg from 200,100.
            Assert.Contains("from=(200,97,0) to=(300,97,0)", RunOldWall(new[] { "testOldWall" }, path));
        }

        [Fact]
        public void RightEndCornerFollowsTheCursorPastTheWrapOfTheWallAngle()
        {
            // from the base 0,0 the right end 100,100 gives a wall angle of 225 degrees; the cursor
            // at 200,110 (about 6 degrees from the right end) lies below the diagonal
            string output = Run(AcadTools.Script(settings, new[] { "-50,0", "0,0", "RightEnd", "100,100", "200,110" }));
            // The corner lands at 100,0, below the diagonal from 0,0 to 100,100, on the side where
            // the cursor lies.
            HasSegment(output, "0,0", "100,0");
            HasSegment(output, "100,0", "100,100");
        }

        [Fact]
        public void DoorCutsTheWallAndIsDrawnInTheOpening()
        {
            // The door is picked on the wall at 120,0 with the opening starting at 100,0.
            string output = Run(AcadTools.Script(wall, door));
            // The bottom line stops at 100. The top line resumes at 138, which is 100 plus the 36
            // width plus two 1-wide jambs.
            HasSegment(output, "0,0", "100,0");
            HasSegment(output, "138,6", "240,6");
            string[] jambs = output.Split('\n').Where(l => l.Contains("(1000 wallOpeningJamb)")).ToArray();
            Assert.Equal(2, jambs.Length);
            // Jamb xdata holds the wall height 96, then the door height 80.
            Assert.All(jambs, l => Assert.Contains("(1040 96)(1040 80)", l));
            Assert.Equal(2, Regex.Matches(output, @"\(1000 DoorJamb\)").Count);
            // The leaf is tagged with one of four corner names, depending on how the door swings.
            Assert.Matches(@"\(1000 Door(LL|LR|UL|UR)\)", output);
        }

        [Theory]
        [InlineData("^C")]
        [InlineData("")]
        public void DoorDragCancelledOrEndedWithEnterDrawsNoDoorAndLeavesTheWall(string answer)
        {
            // Take(9) drops the final 100,0 answer, so the cancel or the empty Enter replaces the
            // opening's start point.
            string output = Run(AcadTools.Script(wall, door.Take(9).ToArray(), new[] { answer }));
            Assert.DoesNotContain("; error", output);
            // Only the two wall lines remain, neither cut nor joined by door parts.
            Assert.Equal(2, AcadTools.Entities(output).Length);
            HasSegment(output, "0,0", "240,0");
            HasSegment(output, "0,6", "240,6");
        }

        [Fact]
        public void WindowCutsTheWallAndDrawsGlassSillsAndJambs()
        {
            string output = Run(AcadTools.Script(wall, window));
            // The bottom line stops at the window start, 150.
            HasSegment(output, "0,0", "150,0");
            // The top line resumes at 186, which is 36 past 150.
            HasSegment(output, "186,6", "240,6");
            string[] jambs = output.Split('\n').Where(l => l.Contains("(1000 wallWindowJamb)")).ToArray();
            Assert.Equal(2, jambs.Length);
            // After the wall height 96 and header 80 comes 32, which equals the 80 header less the
            // 48 window height.
            Assert.All(jambs, l => Assert.Contains("(1040 96)(1040 80)(1040 32)", l));
            Assert.Single(Regex.Matches(output, @"\(1000 WindowGlass\)").Cast<Match>());
            // A one-pane window has one glass line and two sill lines.
            Assert.Equal(2, Regex.Matches(output, @"\(1000 WindowSill\)").Count);
        }

        [Fact]
        public void WallTrimsJoinTheirLines()
        {
            // A second wall runs from 120,100 down to 120,-2, crossing both lines of the first.
            // Heading south, its offset line lies east at x=126.
            string[] tee = AcadTools.Script(wall, settings, new[] { "120,100", "120,-2", "" });
            // Picks the first wall's top line, then both lines of the second wall.
            string openT = Run(AcadTools.Script(tee, new[] { "wallTrimOpenT", "50,6", "120,50", "126,50", "" }));
            // The open tee leaves a gap from 120 to 126 in the top line, and the second wall's
            // lines end on it.
            HasSegment(openT, "0,6", "120,6");
            HasSegment(openT, "126,6", "240,6");
            HasSegment(openT, "120,100", "120,6");

            string closedT = Run(AcadTools.Script(tee, new[] { "wallTrimCloseT", "50,6", "120,50", "126,50", "" }));
            // The closed tee keeps the top line whole and stops the second wall at y=6.
            HasSegment(closedT, "0,6", "240,6");
            HasSegment(closedT, "126,100", "126,6");

            string x = Run(AcadTools.Script(wall, settings, new[] { "120,100", "120,-40", "", "wallTrimX", "50,0", "50,6", "120,50", "126,50", "" }));
            // Each of the four lines is split at the crossing into two, giving eight.
            Assert.Equal(8, Segments(x).Length);
            HasSegment(x, "0,0", "120,0");
            HasSegment(x, "126,0", "126,-40");

            // Two walls make an L. The trailing 50,50 answers the inside point, the prompt that
            // ClosedCornerTrim cancels.
            string l = Run(AcadTools.Script(settings, new[] { "0,0", "100,0", "" }, settings, new[] { "95,-20", "95,100", "", "wallTrimL", "50,0", "50,6", "89,50", "95,50", "", "50,50" }));
            // Inner lines meet at 89,6; outer lines meet at 95,0.
            HasSegment(l, "0,6", "89,6");
            HasSegment(l, "89,6", "89,100");
            HasSegment(l, "0,0", "95,0");
            HasSegment(l, "95,0", "95,100");

            // a third wall at 45 degrees meets the outer corner of an L
            string y = Run(AcadTools.Script(settings, new[] { "0,0", "100,0", "" }, settings, new[] { "94,100", "94,0", "" }, settings, new[] { "100,0", "180,-80", "", "wallTrimY", "50,0", "50,6", "94,50", "100,50", "140,-40", "144.242641,-35.757359", "", "50,50" }));
            HasSegment(y, "0,6", "94,6");
            HasSegment(y, "100,100", "100,8.485281");
            // Offsetting the 45-degree wall by 6 moves it 6/√2 = 4.242641 along each axis. Its end
            // is 180+4.242641, -80+4.242641, and extended back it meets x=100 at y = 2×4.242641 =
            // 8.485281.
            HasSegment(y, "100,8.485281", "184.242641,-75.757359");

            // the wall below the corner is brought to the corner's outer line
            string closedL = Run(AcadTools.Script(settings, new[] { "0,0", "100,0", "" }, settings, new[] { "94,100", "94,-3", "" }, settings, new[] { "94,3", "94,-100", "", "wallTrimCloseL", "50,0", "50,6", "94,50", "100,50", "94,-50", "100,-50", "", "50,50" }));
            // The first wall's inner line stops at 94 like an L corner.
            HasSegment(closedL, "0,6", "94,6");
            HasSegment(closedL, "94,0", "94,-100");
            // The third wall's offset line now reaches the corner's outer line, from 100,0 rather
            // than 100,3.
            HasSegment(closedL, "100,0", "100,-100");
        }

        [Fact]
        public void OpenTeeTrimCutsEachLineAtItsOwnCrossingWhenTheLinesPointAway()
        {
            // the second wall is drawn from near the base outward, so its lines start next to the base
            string output = Run(AcadTools.Script(wall, settings, new[] { "120,20", "120,100", "", "wallTrimOpenT", "50,6", "120,50", "114,50", "" }));
            // Each line is cut at its own crossing with y=6 and keeps its far end at 100.
            HasSegment(output, "120,6", "120,100");
            HasSegment(output, "114,6", "114,100");
        }

        [Fact]
        public void ClosedCornerTrimCancelledAtTheInsidePointChangesNothing()
        {
            // Same script as the closed L trim, but ^C answers the inside point.
            string output = Run(AcadTools.Script(settings, new[] { "0,0", "100,0", "" }, settings, new[] { "94,100", "94,-3", "" }, settings, new[] { "94,3", "94,-100", "", "wallTrimCloseL", "50,0", "50,6", "94,50", "100,50", "94,-50", "100,-50", "", "^C" }));
            HasSegment(output, "0,0", "100,0");
            HasSegment(output, "94,100", "94,-3");
            // The third wall's offset line still starts at 100,3, so nothing was trimmed.
            HasSegment(output, "100,3", "100,-100");
        }

        [Fact]
        public void WallStartedWhereAWallAndABlockMeetSplitsTheWallAndCapsItsEnd()
        {
            // Rewrites the dialog answers to turn breaking on and choose end caps.
            string[] split = settings.Select(a => a == "dlg:chkbxBreak=0" ? "dlg:chkbxBreak=1" : a == "dlg:rdBtnEndCapNone=1" ? "dlg:rdBtnEndCapEnd=1" : a).ToArray();
            // The split wall starts on the top line at 120,6, where the column meets the wall.
            string output = Run(AcadTools.Script(wall, Column(), split, new[] { "120,6", "120,100", "" }));
            Assert.DoesNotContain("Debug - WallMethod", output);
            // Heading north, the offset lies west, so the end cap at the far end runs from 120,100
            // to 114,100.
            Assert.Contains("from=(120,100,0) to=(114,100,0) xdata=(1001 psDrawWalls)(1000 endCap)", output);

            // The same setup is run through the older code.
            output = RunOldWall(wall, Column(), new[] { "testOldWall", "120,6", "120,100", "" });
            Assert.DoesNotContain("; error", output);
            // The older, centred wall cuts the top line at 117, which is 120 less half of the 6
            // width.
            HasSegment(output, "0,6", "117,6");
        }

        [Fact]
        public void QueriesAnswerForWallLines()
        {
            // Every pick at 50,0 hits the first wall's bottom line.
            string output = Run(AcadTools.Script(wall, new[] { "isWall", "50,0", "isWallSegment", "50,0", "isWallEndCap", "50,0", "getWallHeight", "50,0", "getWallWidth", "50,0", "listWallHeights", "isWindow", "50,0" }));
            Assert.Contains("Yes, the line selected is a Wall line.", output);
            Assert.Contains("Yes, the line selected is a Wall Segment.", output);
            Assert.Contains("No, the line selected is not a Wall End Cap.", output);
            // The height prints with four decimals.
            Assert.Contains("\t96.0000", output);
            Assert.Contains("Wall width: 6.0000", output);
            Assert.Contains("Wall heights set in this drawing:\n\t96.0000", output);
            Assert.Contains("No, the line selected is not a part of a Window.", output);
        }

        [Fact]
        public void MatchWallLinesPairsTwoLinesWithAChosenHeight()
        {
            // The second wall gets height 120, so matching must carry a height other than the
            // first wall's 96.
            string[] higher = settings.Select(a => a == "dlg:cmbbxHeight=96" ? "dlg:cmbbxHeight=120" : a).ToArray();
            // Matches the first wall's top line with the second wall's line at y=100, with height
            // 120.
            string output = Run(AcadTools.Script(wall, higher, new[] { "0,100", "240,100", "", "matchWallLines", "50,6", "50,100", "dlg:cmbbxHeight=120", "dlg:click btnApply" }));
            string a = Segments(output).Single(l => l.Contains("from=(0,6,0)"));
            string b = Segments(output).Single(l => l.Contains("from=(0,100,0)"));
            // Each line refers to the other by handle, followed by the new height 120.
            Assert.Contains("(1005 " + Regex.Match(b, @"LINE #(\w+)").Groups[1].Value + ")(1040 120)", a);
            Assert.Contains("(1005 " + Regex.Match(a, @"LINE #(\w+)").Groups[1].Value + ")(1040 120)", b);
        }

        [Fact]
        public void LayerSettingsApplyToTheLayersAndTheWallsAndCanBeCleared()
        {
            // Sets colour 1 in the layer dialog and draws a wall, then lists ArWindowSill. It then
            // clears the saved layer settings and draws another wall at y=50.
            string output = Run(AcadTools.Script(new[] { "psSetLayers", "dlg:click btnColor", "color:1", "dlg:click btnApply" }, wall, new[] { "LAYER", "?", "ArWindowSill", "", "clearRegistryPsSetLayers" }, settings, new[] { "0,50", "240,50", "" }));
            // Applying the settings creates all five layers.
            Assert.Contains("LAYERS: 0 ArWall ArDoor ArWindow ArWindowGlass ArWindowSill", output);
            // the first row found by the script's "click btnColor" is the window sill row
            Assert.Matches(@"ArWindowSill\s+On\s+1\s", output);
            // Only the first wall, drawn before the clear, lands on ArWall.
            Assert.Equal(2, Segments(output).Count(l => l.Contains("layer=ArWall")));
            // After the clear, the second wall's lines at y=50 and y=56 go to layer 0.
            Assert.Equal(2, Segments(output).Count(l => l.Contains("layer=0 ") && (l.Contains("from=(0,50,0)") || l.Contains("from=(0,56,0)"))));
        }

        [Fact]
        public void FromAtTheStartPromptStartsTheWallThere()
        {
            // The start point comes from the From answers, 10 along x from 0,0.
            string output = Run(AcadTools.Script(settings, new[] { "From", "0,0", "0", "10", "240,0", "" }));
            // The wall thus runs from 10,0 rather than from the base point.
            HasSegment(output, "10,0", "240,0");
        }

        [Fact]
        public void WindowDialogCancelledAfterADoorDrawsNoWindow()
        {
            string output = Run(AcadTools.Script(wall, door, new[] { "psDrawWindow", "dlg:cancel", "200,0", "200,0" }));
            // No entity carries the window xdata application name, so nothing was drawn.
            Assert.DoesNotContain("psDrawWindows", output);
        }

        [Fact]
        public void DoorCornerQueryTakesThePickedDoorLeaf()
        {
            // the leaf swings from the hinge at 101,2.5 to 126.46,-22.96
            string output = Run(AcadTools.Script(wall, door, new[] { "isDoorLL", "113.7,-10.2" }));
            // The pick at 113.7,-10.2 lies on the door leaf.
            Assert.Contains("Yes, the line selected is a LowerLeft Door.", output);
        }

        [Fact]
        public void WindowJambQueryTakesThePickedJamb()
        {
            // The pick at 150.5,3 lies on the window's jamb.
            string output = Run(AcadTools.Script(wall, window, new[] { "isWindowJamb", "150.5,3" }));
            Assert.Contains("Yes, the line selected is a Window Jamb.", output);
        }

        [Fact]
        public void FirstWindowOfASessionBuiltWithoutLayersIsDrawnOnTheCurrentLayer()
        {
            // Makes layer Glazing and sets it current.
            Run("-LAYER", "Make", "Glazing", "");
            // as in a new session, no window has handed in layers yet
            foreach (string layer in new[] { "windowLayer", "windowJambLayer", "windowGlassLayer", "windowSillLayer", "wallLayer" })
                typeof(dordeLin.WindowClass).GetProperty(layer, BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, null);

            // Building a window with no layers handed in must fall back to the current layer.
            var window = new dordeLin.WindowClass();

            using (var tr = AcadTools.Db.TransactionManager.StartTransaction())
            {
                var bt = (BlockTable)tr.GetObject(AcadTools.Db.BlockTableId, OpenMode.ForRead);
                // Collects the layer of every entity in the window's 2D block definition.
                var layers = ((BlockTableRecord)tr.GetObject(bt[window.getBlockName2d()], OpenMode.ForRead)).Cast<ObjectId>().Select(id => ((Entity)tr.GetObject(id, OpenMode.ForRead)).Layer).ToArray();
                Assert.NotEmpty(layers);
                // Every entity sits on Glazing, the layer set current above.
                Assert.All(layers, l => Assert.Equal("Glazing", l));
            }
        }

        [Fact]
        public void LayerImportOnFirstUseSetsTheImportedColours()
        {
            // A GUID-named temp folder keeps the INI file apart from other runs.
            string folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "dordeLin-" + Guid.NewGuid().ToString("N"))).FullName;
            string ini = Path.Combine(folder, "dordeLinLayers.ini");
            // A Wall section naming ArWall with colour index 1.
            File.WriteAllText(ini, "[Wall]\nlayerName=ArWall\ncolorMethod=ByAci\ncolorIndex=1\ncolorR=255\ncolorG=0\ncolorB=0\nlinetypeName=Continuous\n");
            // btnImport is answered with the file path; the applied layer is then listed.
            string output = Run("psSetLayers", "dlg:click btnImport", "file:" + ini, "dlg:click btnApply", "LAYER", "?", "ArWall", "", "clearRegistryPsSetLayers");
            // The listing shows ArWall on with colour 1, taken from the imported file.
            Assert.Matches(@"ArWall\s+On\s+1\s", output);
        }

        [Fact]
        public void LayerSettingsOkWithAnotherLayerAndNothingSavedSavesEveryRow()
        {
            // no saved row names an existing layer, so every row takes layer 0 with colour 1; the colour
            // conflict asked for the rows after the first is answered once for all
            Run("clearRegistryPsSetLayers", "-LAYER", "Make", "Other", "", "psSetLayers", "dlg:chkBxApplyToAll=1", "dlg:click btnStandard", "dlg:click btnApply");
            // Builds the registry value name from the last row's subkey plus the linetype suffix.
            string lastRowLinetype = Common.Methods.readLast(dordeLin.LayersSetArchForm.regFolder, dordeLin.LayersSetArchForm.regSubKeys.Last() + "LinesLinetypeName");
            // Clears the saved settings before asserting, so a failing check does not leave them
            // for later tests.
            Run("clearRegistryPsSetLayers");
            Assert.Equal("Continuous", lastRowLinetype);
        }
    }
}
