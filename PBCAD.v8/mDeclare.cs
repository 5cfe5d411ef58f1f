/*
 * Lifts an AutoCAD 2D point into 3D by keeping X and Y and setting Z to 0, so (3, 4) becomes (3,
 * 4, 0).
 */
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using PBCAD.v8;
using PBCAD.v8.PBCAD.v8;

namespace PBCAD.v8
{
	[StandardModule]
	internal sealed class mDeclare
	{
		public static Autodesk.AutoCAD.Geometry.Point3d Convert3d(Autodesk.AutoCAD.Geometry.Point2d pt)
		{
			return new Autodesk.AutoCAD.Geometry.Point3d(pt.X, pt.Y, 0.0);
		}
	}
}
