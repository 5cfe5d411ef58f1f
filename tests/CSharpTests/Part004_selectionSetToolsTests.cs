/*
 * Runs the selection commands in the host and checks the entities they leave and the counts they
 * print, and then calls selectAllWithFilter directly on the drawing left by a run. The marker test
 * parses the square's vertices out of the listing to check its centre and that its sides are
 * equal.
 */
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 004 selectionSetTools: ssGetAtPoint, ssGetAtPoint2 and the selection helpers.
    /// </summary>
    public class Part004_selectionSetToolsTests
    {
        [Fact]
        public void SsGetAtPoint2LeavesTheTestedSquareAndCountsWhatCrossesIt()
        {
            // A single entity is expected to cross the tested point.
            string output = AcadTools.Run(AcadTools.Marker);

            Assert.Contains("Entitys at point selected: 1", output);
            string marker = Assert.Single(AcadTools.Entities(output), l => l.StartsWith("LWPOLYLINE"));
            // a square (its size follows the view) centred on the point
            var xy = Regex.Matches(marker, @"\(([-0-9.]+),([-0-9.]+),0\)").Cast<Match>()
                .Select(m => new[] { double.Parse(m.Groups[1].Value, CultureInfo.InvariantCulture), double.Parse(m.Groups[2].Value, CultureInfo.InvariantCulture) }).ToArray();
            Assert.Contains("closed", marker);
            Assert.Equal(4, xy.Length);
            Assert.Equal(20, xy.Average(p => p[0]), 6);
            Assert.Equal(20, xy.Average(p => p[1]), 6);
            Assert.Equal(xy.Max(p => p[0]) - xy.Min(p => p[0]), xy.Max(p => p[1]) - xy.Min(p => p[1]), 6);
        }

        [Fact]
        public void SsGetAtPointTestsTheOriginAndChangesNothing()
        {
            // With no inputs the command must print no error and leave no entities.
            string output = AcadTools.Run("ssGetAtPoint");

            Assert.DoesNotContain("error", output);
            Assert.Empty(AcadTools.Entities(output));
        }

        [Fact]
        public void SelectAllWithFilterTakesWildcards()
        {
            AcadTools.Run(AcadTools.Script(AcadTools.Callout, AcadTools.Marker));

            // The filter takes wildcards, with a comma separating alternatives and ? matching one
            // character, so INS?RT stands for INSERT.
            Assert.Equal(1, selectionSetTools.Methods.selectAllWithFilter("*line").Count);
            Assert.Equal(2, selectionSetTools.Methods.selectAllWithFilter("LWPOLYLINE,INS?RT").Count);
        }
    }
}
