namespace Autodesk.iLogic.Types
{
    /// <summary>
    /// Carries a material or appearance asset to where a StringOrAsset is expected.
    /// </summary>
    public class AssetWrapper
    {
        public AssetWrapper(Inventor.Asset asset)
        {
            Asset = asset;
        }

        public Inventor.Asset Asset { get; }
    }
}
