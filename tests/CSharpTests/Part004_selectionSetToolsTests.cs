using System.Linq;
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
            string output = AcadTools.Run(AcadTools.Marker);

            Assert.Contains("Entitys at point selected: 1", output);
            string marker = Assert.Single(AcadTools.Entities(output), l => l.StartsWith("LWPOLYLINE"));
            Assert.Contains("closed pts=(19.944067,20.055933,0) (20.055933,20.055933,0) (20.055933,19.944067,0) (19.944067,19.944067,0)", marker);
        }

        [Fact]
        public void SsGetAtPointTestsTheOriginAndChangesNothing()
        {
            string output = AcadTools.Run("ssGetAtPoint");

            Assert.DoesNotContain("error", output);
            Assert.Empty(AcadTools.Entities(output));
        }

        [Fact]
        public void SelectAllWithFilterTakesWildcards()
        {
            AcadTools.Run(AcadTools.Script(AcadTools.Callout, AcadTools.Marker));

            Assert.Equal(1, selectionSetTools.Methods.selectAllWithFilter("*line").Count);
            Assert.Equal(2, selectionSetTools.Methods.selectAllWithFilter("LWPOLYLINE,INS?RT").Count);
        }
    }
}
