/*
 * Wraps either a single pattern index or an array of indices, so one parameter can accept both
 * through the implicit conversions.
 */
namespace Autodesk.iLogic.Types
{
    public class PatternFeatureIndexArgument
    {
        public PatternFeatureIndexArgument(int index)
        {
            Index = index;
        }

        public PatternFeatureIndexArgument(int[] indices)
        {
            Indices = indices;
        }

        public static implicit operator PatternFeatureIndexArgument(int index)
        {
            return new PatternFeatureIndexArgument(index);
        }

        public static implicit operator PatternFeatureIndexArgument(int[] indices)
        {
            return new PatternFeatureIndexArgument(indices);
        }

        /// <summary>
        /// Each constructor sets only one of Index and Indices and leaves the other null.
        /// </summary>
        public int? Index { get; }

        public int[] Indices { get; }

        /// <summary>
        /// Index takes priority; an array {1, 2, 3} gives "{1, 2, 3}", an empty array gives "{}",
        /// and with both null the base type name is returned.
        /// </summary>
        public override string ToString()
        {
            if (Index != null)
            {
                return Index.Value.ToString();
            }

            if (Indices != null)
            {
                return "{" + string.Join(", ", Indices) + "}";
            }

            return base.ToString();
        }
    }
}
