namespace Autodesk.iLogic.Runtime
{
    using Inventor;

    /// <summary>
    /// Model states of parts and assemblies: drawings, virtual components and other documents have none (null).
    /// </summary>
    public static class ModelStateUtils
    {
        /// <summary>
        /// The document that holds the model states: the factory of a member document, else the document itself.
        /// </summary>
        public static Document GetFactoryDocument(Document doc)
        {
            ComponentDefinition def = GetComponentDefinition(doc);
            if (def == null)
            {
                return null;
            }
            return def.IsModelStateMember ? def.FactoryDocument as Document : doc;
        }

        public static ModelStates GetModelStates(Document doc)
        {
            ComponentDefinition def = GetComponentDefinition(doc);
            return def == null ? null : def.ModelStates;
        }

        public static ModelStates GetModelStates(ComponentDefinition def)
        {
            return (def is PartComponentDefinition || def is AssemblyComponentDefinition) ? def.ModelStates : null;
        }

        /// <summary>
        /// Whether the occurrence's document is a model state member (or, with includeFactory, the factory itself).
        /// </summary>
        public static bool IsModelStateMember(ComponentOccurrence occurrence, bool includeFactory)
        {
            ComponentDefinition def = occurrence.Definition;
            return GetModelStates(def) != null && (def.IsModelStateMember || (includeFactory && def.IsModelStateFactory));
        }

        private static ComponentDefinition GetComponentDefinition(Document doc)
        {
            if (doc is PartDocument)
            {
                return ((PartDocument)doc).ComponentDefinition;
            }
            if (doc is AssemblyDocument)
            {
                return ((AssemblyDocument)doc).ComponentDefinition;
            }
            return null;
        }
    }
}
