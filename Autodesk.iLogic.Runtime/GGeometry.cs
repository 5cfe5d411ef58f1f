/*
 * Declares small 2D geometry contracts (closest point on a curve with its squared distance,
 * translation by a vector) and enums for justification, edit scope and rounding.
 */
using Microsoft.VisualBasic.CompilerServices;


namespace Autodesk.iLogic.Runtime
{
	internal interface IGCurve2d
	{
		GPoint2d GetClosePoint(GPoint2d otherPoint, out double distanceSquared);
	}

	internal interface IMovable
	{
		void TranslateBy(GVector2d vector, Inventor.InventorServerObject app);
	}

	internal enum Justifications
	{
		None = 0,
		OnRight,
		OnTop
	}

	public enum ObjectTypeEditScopeEnum
	{
		All = 0,
		Component = 1,
		Constraint = 2,
		Joint = 3,
		Feature = 4,
		Parameter = 5,
		iProperties = 6
	}

	public enum RoundingMethod
	{
		Round = 0,
		RoundUp,
		RoundDown
	}
}
