using Autodesk.iLogic.Types;
using Inventor;
using Xunit;

namespace CSharpTests
{
    public class Part010_AutodeskTests
    {
        [Fact]
        public void StringOrAssetAndPatternIndexArgumentsTakeEitherForm()
        {
            StringOrAsset name = "Steel";
            StringOrAsset asset = new AssetWrapper(new Asset("Oak"));
            StringOrAsset blank = " ";
            Assert.Equal("Steel", name.Name);
            Assert.Equal("Oak", asset.Asset.Name);
            Assert.False(asset.IsNull);
            Assert.True(blank.IsNull);

            PatternFeatureIndexArgument one = 3;
            PatternFeatureIndexArgument many = new[] { 1, 3, 5 };
            Assert.Equal("3", one.ToString());
            Assert.Equal("{1, 3, 5}", many.ToString());
            Assert.Null(many.Index);
        }

        [Fact]
        public void ComponentArgumentNamesAComponentOrTheContainingDocument()
        {
            var server = new InventorServerStandIn(System.AppDomain.CurrentDomain.BaseDirectory, "en-US");
            var part = (PartDocument)server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            ComponentArgument byName = "Bolt:1";
            ComponentArgument byOccurrence = new ComponentOccurrence("Nut:2", part.ComponentDefinition, null);
            Assert.True(ComponentArgument.IsContainingAssembly(null));
            Assert.True(ComponentArgument.IsContainingAssembly(""));
            Assert.False(ComponentArgument.IsContainingAssembly(byName));
            Assert.Equal("Bolt:1", ComponentArgument.GetDisplayName(byName));
            Assert.Equal("Nut:2", ComponentArgument.GetDisplayName(byOccurrence));
        }
    }
}
