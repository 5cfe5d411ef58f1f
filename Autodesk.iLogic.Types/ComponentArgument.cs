using Inventor;

namespace Autodesk.iLogic.Types
{
    /// <summary>
    /// Names a component of an assembly, by its name or by the occurrence itself. A null argument (or an
    /// empty name) stands for the containing assembly or part.
    /// </summary>
    public class ComponentArgument
    {
        public ComponentArgument(string name)
        {
            Name = name;
        }

        public ComponentArgument(ComponentOccurrence occurrence)
        {
            Occurrence = occurrence;
        }

        public static implicit operator ComponentArgument(string name)
        {
            return new ComponentArgument(name);
        }

        public static implicit operator ComponentArgument(ComponentOccurrence occurrence)
        {
            return new ComponentArgument(occurrence);
        }

        public string Name { get; }

        public ComponentOccurrence Occurrence { get; }

        public static bool IsContainingAssembly(ComponentArgument component)
        {
            return (object)component == null || (component.Occurrence == null && string.IsNullOrEmpty(component.Name));
        }

        public static string GetDisplayName(ComponentArgument component)
        {
            return component.Occurrence != null ? component.Occurrence.Name : component.Name;
        }
    }
}
