using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// 027 scaleTools: scaleBlocks sets an absolute scale, or applies a keyword factor.
    /// </summary>
    public class Part027_scaleToolsTests
    {
        [Fact]
        public void ScaleBlocksSetsTheTypedScaleOrAppliesTheKeyword()
        {
            string output = AcadTools.Run(AcadTools.Script(AcadTools.Callout, new[] { "scaleBlocks", "5,5", "", "3", "LIST", "scaleBlocks", "5,5", "", "Half" }));

            Assert.Contains("block=callout at=(5,5,0) rot=0 scale=3,3,3", output);
            Assert.Contains("block=callout at=(5,5,0) rot=0 scale=1.5,1.5,1.5", AcadTools.Entities(output)[0]);
        }
    }
}
