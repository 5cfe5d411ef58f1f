/*
 * A provider returns a parameter set for an Inventor component occurrence, and values are then
 * read from that set by parameter name.
 */
using Inventor;

namespace Autodesk.iLogic.Types
{
    public interface IManagedComponentParameterProvider
    {
        IManagedComponentParameters GetParameters(ComponentOccurrence componentOccurrence);
    }

    public interface IManagedComponentParameters
    {
        object GetParameterValue(string parameterName);
    }
}
