/*
 * Tolerance-based equality for numbers and exact equality for 3D points, as static overloads that
 * share one public tolerance.
 */
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

namespace aCommon
{
	public static class Comparer
	{
		/// <summary>
		/// Used by the double, array and float overloads, so changing it affects every caller of
		/// those.
		/// </summary>
		public static double fuzz = 1e-8;
		public static bool Equals(int x, int y)
		{
			return x == y;
		}
		public static bool Equals(double x, double y)
		{
			return System.Math.Abs(x - y) < fuzz;
		}
		/// <summary>
		/// True when x is within fuzz of any element. An empty array gives false.
		/// </summary>
		public static bool Equals(double x, double[] y)
		{
			bool result = false;
			for (int i = 0; i < y.Length; i++)
			{
				if (!result && System.Math.Abs(x - y[i]) < fuzz)
				{
					result = true;
				}
			}
			return result;
		}
		public static bool Equals(float x, float y)
		{
			return System.Math.Abs(x - y) < fuzz;
		}
		/// <summary>
		/// Exact comparison; fuzz is not applied here.
		/// </summary>
		public static bool Equals(Point3d p1, Point3d p2)
		{
			return p1.X == p2.X && p1.Y == p2.Y && p1.Z == p2.Z;
		}
	}
}
