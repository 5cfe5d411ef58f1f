/*
 * Exposes a location either as a point or as a matrix, both in document units.
 */
namespace Autodesk.iLogic.Types
{
    public interface PointOrMatrix
    {
        DocumentUnitsPoint Point { get; }

        DocumentUnitsMatrix Matrix { get; }
    }
}
