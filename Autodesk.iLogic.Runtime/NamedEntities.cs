namespace Autodesk.iLogic.Runtime
{
    /// <summary>
    /// The named entities of a part or assembly, as the host's CadDoc.CreateNamedEntities hook makes them.
    /// </summary>
    public interface NamedEntities
    {
    }
}
