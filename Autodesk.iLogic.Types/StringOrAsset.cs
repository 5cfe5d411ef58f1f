/*
 * Lets one parameter accept either a name or a wrapped asset through the implicit conversions;
 * each constructor fills only Name or only Asset.
 */
namespace Autodesk.iLogic.Types
{
    public class StringOrAsset
    {
        public StringOrAsset(string name)
        {
            Name = name;
        }

        public StringOrAsset(AssetWrapper asset)
        {
            Asset = asset.Asset;
        }

        public static implicit operator StringOrAsset(string name)
        {
            return new StringOrAsset(name);
        }

        public static implicit operator StringOrAsset(AssetWrapper asset)
        {
            return new StringOrAsset(asset);
        }

        public string Name { get; }

        public Inventor.Asset Asset { get; }

        /// <summary>
        /// True when Name is null, empty or whitespace and no asset is held, as with "  " passed to
        /// the string constructor.
        /// </summary>
        public bool IsNull => string.IsNullOrWhiteSpace(this.Name) && this.Asset == null;
    }
}
