// Stand-in for the Inventor API: members that the rule engine parts (010, 019, 020) call beyond the
// rest of stubs/Inventor.
namespace Inventor
{
    public partial class ComponentDefinition
    {
        /// <summary>The document that holds the model states; documents of the stand-in are their own factories.</summary>
        public object FactoryDocument => IsModelStateFactory ? Document : null;
    }
}
