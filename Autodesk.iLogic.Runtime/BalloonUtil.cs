namespace Autodesk.iLogic.Runtime
{
    using System.Collections.Generic;
    using Inventor;

    /// <summary>
    /// Utility methods for working with balloons.
    /// </summary>
    internal class BalloonUtil
    {
        private BalloonUtil() { }

        /// <summary>
        /// Returns the occurrence that contains the curve's model geometry, or null when the curve
        /// has none or the geometry lacks that property.
        /// </summary>
        public static ComponentOccurrence GetCurveComponent(DrawingCurve curve)
        {
            if (curve.ModelGeometry == null)
            {
                return null;
            }
            // Read by name through reflection because the model geometry can be of several COM
            // types.
            return (global::iLogic.CadObjectUtil.GetPropertyValue(curve.ModelGeometry, "ContainingOccurrence")
                as ComponentOccurrence);
        }

        /// <summary>
        /// Null means the balloon is unattached or could not be read; an empty list means it has
        /// only custom rows.
        /// </summary>
        public static List<ComponentDefinition> GetComponentDefinitions(Balloon balloon)
        {
            if (!balloon.Attached) { return null; } // even when a balloon is off, it can still be attached
            List<ComponentDefinition> result = new List<ComponentDefinition>();

            try
            {
                foreach (BalloonValueSet balloonValueSet in balloon.BalloonValueSets)
                {
                    DrawingBOMRow bomRow = balloonValueSet.ReferencedRow;

                    // do not check kDrawingPartsListRowCustomType, because custom rows
                    // cannot be associated with any document
                    if (!bomRow.Custom)
                    {
                        foreach (ComponentDefinition compDef in bomRow.BOMRow.ComponentDefinitions)
                        {
                            result.Add(compDef);
                        }
                    }
                }
            }
            catch
            {
                // A failure partway through drops all definitions already collected instead of
                // returning a partial list.
                return null;
            }
            return result;
        }
    }
}
