namespace Autodesk.iLogic.Runtime
{
    using System;
    using Inventor;
    using Types;

    /// <summary>
    /// Utility methods for working with assembly documents.
    /// </summary>
    public static class AssemblyUtil
    {
        /// <summary>
        /// Hooks set elsewhere at runtime; they are null until assigned and calling them before
        /// that throws.
        /// </summary>
        public delegate ComponentOccurrence FindComponentDelegate(
            Document doc, ComponentArgument componentName,
            string callerName, string entityName);

        public delegate object FindComponentEntityDelegate(
            Document rootDoc,
            ComponentArgument component,
            string entityName,
            string visibleCallerName);

        public static FindComponentDelegate FindComponent;

        public static FindComponentEntityDelegate FindEntity;

        /// <summary>
        /// Find a component occurrence by searching all sub components of the document
        /// </summary>
        /// <param name="assemDoc">the document object to search(will include subcomponents)</param>
        /// <param name="name">name to search for - will use first one found if there is duplicates</param>
        /// <returns>component occurrence with the name provided or nothing if component was not found</returns>
        public static ComponentOccurrence FindOccurrence(AssemblyDocument assemDoc, string name)
        {
            // A null document is treated as not found rather than as an error.
            if (assemDoc == null) { return null; }
            AssemblyComponentDefinition compDef = assemDoc.ComponentDefinition;

            // first search in the immediate children
            foreach (ComponentOccurrence occurrence in compDef.Occurrences)
            {
                // Names compare case-insensitively, and immediate children are checked first so a
                // top-level match wins over a deeper one with the same name.
                if (string.Equals(
                    occurrence.Name, name, StringComparison.OrdinalIgnoreCase))
                {
                    return occurrence;
                }
            }

            // if not found search in each sub component
            foreach (ComponentOccurrence occ in compDef.Occurrences)
            {
                // Then a depth-first search of each child in order; the first match found is
                // returned.
                ComponentOccurrence foundOccurrence = FindComponentOccurrence(occ, name);
                if (foundOccurrence != null)
                {
                    return foundOccurrence;
                }
            }

            return null;
        }

        private static ComponentOccurrence FindComponentOccurrence(
            ComponentOccurrence compOcc, string compoName)
        {
            // The occurrence itself is tested before its suppression state so a suppressed
            // component can still be found by name.
            if (string.Equals(compOcc.Name, compoName, StringComparison.OrdinalIgnoreCase))
            {
                return compOcc;
            }

            ComponentOccurrence foundOccrncToFind = null;

            // Continue searching subcomponents.....
            try
            {
                // Suppressed components can throw an exception when it tries to evaluate
                // subcomponents - but unless its name is the one we are looking for then
                // we will not need to access the sucomponents in it.
                if (compOcc.Suppressed)
                {
                    return null;
                }

                // Search each sub-component and sub-sub-component...
                if (compOcc.SubOccurrences != null)
                {
                    // SubOccurrences being non-null is taken as meaning the definition is an
                    // assembly; otherwise asmDef is null and the catch below ends the branch.
                    AssemblyComponentDefinition asmDef =
                        compOcc.Definition as AssemblyComponentDefinition;
                    foreach (ComponentOccurrence occurrence in asmDef.Occurrences)
                    {
                        foundOccrncToFind = FindComponentOccurrence(occurrence, compoName);
                        if (foundOccrncToFind != null)
                        {
                            return foundOccrncToFind;
                        }
                    }
                }
            }
            catch { }
            // Any COM error while walking a branch counts as not found, and the search moves on to
            // the next sibling.
            return null;
        }

        internal static UserCoordinateSystem FindUCS(
            ComponentDefinition componentDefinition, string ucsName)
        {
            try
            {
                // Only assembly and part definitions carry user coordinate systems; any other kind
                // returns null.
                if (componentDefinition is AssemblyComponentDefinition)
                {
                    return (componentDefinition as AssemblyComponentDefinition)
                        .UserCoordinateSystems[ucsName];
                }
                else if (componentDefinition is PartComponentDefinition)
                {
                    return (componentDefinition as PartComponentDefinition)
                        .UserCoordinateSystems[ucsName];
                }
            }
            catch { }
            // An unknown name makes the indexer throw, which is turned into null.
            return null;
        }
    }
}
