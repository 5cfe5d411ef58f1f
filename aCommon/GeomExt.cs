using System;
using System.Collections.Generic;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;

namespace aCommon
{
    public static class GeomExt
    {

		private const double pi = Math.PI;

		#region Transformations between CoordSystem
		/// <summary>
		/// Coordinate system used in AutoCAD
		/// </summary>
		/// <remarks>PSDCS is the Display Coordinate System when you work on the paper space (TILEMODE = 0)</remarks>
		public enum CoordSystem { WCS, UCS, DCS, PSDCS };

		/// <summary>
		/// Transformation matrix form UCS to WCS.
		/// </summary>
		/// <param name="ed"></param>
		/// <returns></returns>
		public static Matrix3d UCS2WCS(this Editor ed)
		{
			// This matrix maps UCS coordinates to WCS.
			return ed.CurrentUserCoordinateSystem;
		}

		/// <summary>
		/// Transformation matrix form WCS to UCS.
		/// </summary>
		/// <param name="ed"></param>
		/// <returns></returns>
		public static Matrix3d WCS2UCS(this Editor ed)
		{
			return ed.CurrentUserCoordinateSystem.Inverse();
		}

		/// <summary>
		/// Transformation matrix form DCS to WCS.
		/// </summary>
		/// <remarks>The DCS origin is Target point.</remarks>       
		/// <param name="ed"></param>
		/// <returns></returns>
		public static Matrix3d DCS2WCS(this Editor ed)
		{
			using (var vtr = ed.GetCurrentView())
			{
				Matrix3d m = Matrix3d.PlaneToWorld(vtr.ViewDirection);
				// Origin of the DCS is Target, not ViewCenter.
				m = Matrix3d.Displacement(vtr.Target - Point3d.Origin) * m;
				// Applied last: rotation by the negative view twist about the view direction
				// through the target, after the plane mapping and the shift to the target.
				return Matrix3d.Rotation(-vtr.ViewTwist, vtr.ViewDirection, vtr.Target) * m;
			}
		}

		/// <summary>
		/// Transformation matrix form WCS to DCS.
		/// </summary>
		/// <remarks>The DCS origin is Target point.</remarks>       
		/// <param name="ed"></param>
		/// <returns></returns>
		public static Matrix3d WCS2DCS(this Editor ed)
		{
			return DCS2WCS(ed).Inverse();
		}

		/// <summary>
		/// Transformation matrix form DCS to PSDCS.
		/// </summary>
		/// <remarks>PSDCS is the Display Coordinate System when the TILEMODE = 0. 
		/// This function return an exception when TILEMODE =1 or if you don't pick a current viewport</remarks>
		/// <param name="ed"></param>
		/// <returns></returns>
		public static Matrix3d DCS2PSDCS(this Editor ed)
		{
			// TILEMODE comes back boxed as a short, so the cast must be to short; 1 means the
			// Model tab is active, where there is no paper-space DCS.
			if ((short)Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("TILEMODE") == 1)
				throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "Espace papier uniquement");
			Matrix3d m;
			using (var tr = ed.Document.Database.TransactionManager.StartTransaction())
			{
				Viewport vp = tr.GetObject(ed.CurrentViewportObjectId, OpenMode.ForRead) as Viewport;
				// Number 1 is the paper-space viewport itself. Switching to model space makes a
				// floating viewport current so its id can be read, then paper space is restored.
				// Any failure is reported as no active viewport.
				if (vp.Number == 1)
				{
					try
					{
						ed.SwitchToModelSpace();
						vp = tr.GetObject(ed.CurrentViewportObjectId, OpenMode.ForRead) as Viewport;
						ed.SwitchToPaperSpace();
					}

					catch
					{
						throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "Aucun fenêtre active");
					}
				}
				// ViewCenter is 2D in the viewport's DCS, so Z is set to zero.
				Point3d ctr = new Point3d(vp.ViewCenter.X, vp.ViewCenter.Y, 0);  // View center in DCS

				// Matrix3d -> translation + rotation + scaling
				m = Matrix3d.Displacement(ctr.GetAsVector().Negate());
				m = Matrix3d.Displacement(vp.CenterPoint.GetAsVector()) * m;
				m = Matrix3d.Scaling(vp.CustomScale, vp.CenterPoint) * m;
				tr.Commit();
			}
			return m;
		}

		/// <summary>
		/// Transformation matrix form PSDCS to DCS.
		/// </summary>
		/// <param name="ed"></param>
		/// <returns></returns>
		public static Matrix3d PSDCS2DCS(this Editor ed)
		{
			return DCS2PSDCS(ed).Inverse();
		}
		#endregion

		#region Conversion between Point2d and Point3d

		/// <summary>
		/// Convert Point2d to Point3d.
		/// </summary>
		/// <param name="pt"></param>
		/// <returns></returns>
		public static Point3d Convert3d(this Point2d pt)
		{
			return new Point3d(pt.X, pt.Y, 0);
		}
		/// <summary>
		/// Convert Point2d into ref Plane to Point3d.
		/// </summary>
		/// <param name="pt"></param>
		/// <param name="plane"></param>
		/// <returns></returns>
		public static Point3d Convert3d(this Point2d pt, Plane plane)
		{
			return new Point3d(pt.X, pt.Y, 0).TransformBy(Matrix3d.PlaneToWorld(plane));
		}
		/// <summary>
		/// Convert Point2d into ref normal and elevation to Point3d.
		/// </summary>
		/// <param name="pt"></param>
		/// <param name="normal"></param>
		/// <param name="elevation"></param>
		/// <returns></returns>
		public static Point3d Convert3d(this Point2d pt, Vector3d normal, double elevation)
		{
			// The elevation is the offset along the normal: the point is placed at that Z in the
			// plane's own axes, then mapped to WCS.
			return new Point3d(pt.X, pt.Y, elevation).TransformBy(Matrix3d.PlaneToWorld(normal));
		}
		#endregion

		#region point between two points
		/// <summary>
		/// Return true if pt is between p1 and p2.
		/// </summary>
		/// <remarks>Warning : p1 p2 pt must be collinears</remarks>
		/// <param name="pt"></param>
		/// <param name="p1"></param>
		/// <param name="p2"></param>
		/// <returns></returns>
		public static bool isBetween(this Point2d pt, Point2d p1, Point2d p2)
		{
			// True when p1→pt and pt→p2 point the same way, which on a shared line means pt lies
			// between them.
			Vector2d v1=p1.GetVectorTo(pt);
			v1 = v1.GetNormal();
			return v1.Equals(pt.GetVectorTo(p2).GetNormal());
		}
		#endregion
		#region GET ANGLE USING AcGe.Angle

		/// <summary>
		/// Get the angle between p1 and p2.
		/// </summary>
		/// <param name="p1"></param>
		/// <param name="p2"></param>
		/// <returns></returns>
		public static double getAngle(Point3d p1, Point3d p2)
		{
			// Angle of p1→p2 in the world XY plane, measured from the X axis; the Z difference is
			// projected away.
			Plane plane = new Plane(new Point3d(0.0, 0.0, 0.0), Vector3d.ZAxis);
			return p1.GetVectorTo(p2).AngleOnPlane(plane);
		}

		/// <summary>
		/// Return the MidPoint between p1 and p2.
		/// </summary>
		/// <param name="p1"></param>
		/// <param name="p2"></param>
		/// <returns></returns>
		public static Point3d midPoint(Point3d p1, Point3d p2)
        {
			return new Point3d((p1.X + p2.X) / 2.0, (p1.Y + p2.Y) / 2.0, (p1.Z + p2.Z) / 2.0);
        }

		public static Point2d Polar(this Point2d org, double angle, double distance)
		{
			return new Point2d(org.X + distance * System.Math.Cos(angle), org.Y + distance * System.Math.Sin(angle));
		}


		/// <summary>
		/// Convert Point3d to Point2d.
		/// </summary>
		/// <param name="pt"></param>
		/// <returns></returns>
		public static Point2d Convert2d(this Point3d pt)
		{
			return new Point2d(pt.X, pt.Y);
		}

		/// <summary>
		/// Return true if pt is between p1 and p2.
		/// </summary>
		/// <remarks>Warning : p1 p2 pt must be collinears</remarks>
		/// <param name="pt"></param>
		/// <param name="p1"></param>
		/// <param name="p2"></param>
		public static bool isBetween(this Point3d pt, Point3d p1, Point3d p2)
		{
			Vector3d v1 = p1.GetVectorTo(pt);
			v1 = v1.GetNormal();
			return v1.Equals(pt.GetVectorTo(p2).GetNormal());
		}
		/// <summary>
		/// Return true if pt is between p1 and p2.
		/// </summary>
		/// <remarks>Warning : p1 p2 pt must be collinears</remarks>
		/// <param name="pt"></param>
		/// <param name="p1"></param>
		/// <param name="p2"></param>
		/// <param name="tol"></param>
		public static bool isBetween(this Point3d pt, Point3d p1, Point3d p2, Tolerance tol)
		{
			Vector3d v1 = p1.GetVectorTo(pt);
			v1 = v1.GetNormal(tol);
			return v1.Equals(pt.GetVectorTo(p2).GetNormal(tol));
		}

		/// <summary>
		/// Get a Point3d polar from a given angle (in radians), together with a given distance.
		/// </summary>
		/// <param name="org"></param>
		/// <param name="angle"></param>
		/// <param name="distance"></param>
		/// <returns></returns>
		public static Point3d Polar(this Point3d org, double angle, double distance)
		{
			// The angle is in radians in the XY plane; Z is kept from org.
			return new Point3d(org.X + distance * System.Math.Cos(angle), org.Y + distance * System.Math.Sin(angle), org.Z);
		}

		#endregion

		#region Transformation from a coordinate system to another
		/// <summary>
		/// Convert a point from a coordinate system to another.
		/// </summary>
		/// <remarks>This function doesn't claim to calculate the exact value of the coordinates with inter systems.
		/// For example, when the UCS is on an rotated plane, the coordinate systems DCS or PSDCS return false coordinate 
		/// because the respecting plane is the XoY plane.
		/// Also, PSDCS is used only with DCS.</remarks>
		/// <param name="pt"></param>
		/// <param name="from"></param>
		/// <param name="to"></param>
		/// <returns></returns>
		public static Point3d Trans(this Point3d pt, CoordSystem from, CoordSystem to)
		{
			// Uses the active document's editor.
			Editor ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
			return Trans(pt, ed, from, to);
		}

		/// <summary>
		/// Convert a point from a coordinate system to another.
		/// </summary>
		/// <remarks>This function doesn't claim to calculate the exact value of the coordinates with inter systems.
		/// For example, when the UCS is on an rotated plane, the coordinate systems DCS or PSDCS return false coordinate 
		/// because the respecting plane is the XoY plane.
		/// Also, PSDCS is used only with DCS.</remarks>
		/// <param name="pt"></param>
		/// <param name="ed"></param>
		/// <param name="from"></param>
		/// <param name="to"></param>
		/// <returns></returns>
		public static Point3d Trans(this Point3d pt, Editor ed, CoordSystem from, CoordSystem to)
		{
			Matrix3d m;
			// When both sides are the same system, a default branch returns the identity. PSDCS
			// pairs only with DCS; every other pairing with it throws.
			switch (from)
			{
				case CoordSystem.WCS:
					switch (to)
					{
						case CoordSystem.UCS:
							m = ed.WCS2UCS();
							break;
						case CoordSystem.DCS:
							m = ed.WCS2DCS();
							break;
						case CoordSystem.PSDCS:
							throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "To be used only with DCS");
						default:
							m = Matrix3d.Identity;
							break;
					}
					break;
				case CoordSystem.UCS:
					switch (to)
					{
						case CoordSystem.WCS:
							m = ed.UCS2WCS();
							break;
						case CoordSystem.DCS:
							m = ed.WCS2DCS() * ed.UCS2WCS();
							break;
						case CoordSystem.PSDCS:
							throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "To be used only with DCS");
						default:
							m = Matrix3d.Identity;
							break;
					}
					break;
				case CoordSystem.DCS:
					switch (to)
					{
						case CoordSystem.WCS:
							m = ed.DCS2WCS();
							break;
						case CoordSystem.UCS:
							m = ed.WCS2UCS() * ed.DCS2WCS();
							break;
						case CoordSystem.PSDCS:
							m = ed.DCS2PSDCS();
							break;
						default:
							m = Matrix3d.Identity;
							break;
					}
					break;
				case CoordSystem.PSDCS:
					switch (to)
					{
						case CoordSystem.WCS:
							throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "To be used only with DCS");
						case CoordSystem.UCS:
							throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "To be used only with DCS");
						case CoordSystem.DCS:
							m = ed.PSDCS2DCS();
							break;
						default:
							m = Matrix3d.Identity;
							break;
					}
					break;
				default:
					m = Matrix3d.Identity;
					break;
			}
			return pt.TransformBy(m);
		}
		#endregion

		#region Lib of Centroid functions

		/// <summary>
		/// Return the algebraic area of a CircularArc2d .
		/// </summary>
		/// <param name="arc"></param>
		/// <returns></returns>
		/// <remarks>The algebraic area is defined from a CCW arc.</remarks>
		public static double AlgebricArea(this CircularArc2d arc)
		{
			// Area between the arc and its chord: r²(α − sin α)/2 for sweep α. Example: r = 1 and
			// α = π give π/2, a half disc.
			double radius = arc.Radius;
			// Arc
			double alpha = (arc.IsClockWise ? arc.StartAngle - arc.EndAngle : arc.EndAngle - arc.StartAngle);
			return radius * radius * (alpha - Math.Sin(alpha)) / 2;
		}

		/// <summary>
		/// Return the centroid (2D on the arc plane) of a CircularArc2d.
		/// </summary>
		/// <param name="arc"></param>
		/// <returns></returns>            
		public static Point2d Centroid(this CircularArc2d arc)
		{
			Point2d startPoint = arc.StartPoint;
			Point2d endPoint = arc.EndPoint;
			double area = arc.AlgebricArea();
			double length = startPoint.GetDistanceTo(endPoint);
			double angle = (endPoint - startPoint).Angle;
			// The segment centroid lies c³/(12A) from the center, where c is the chord length, on
			// the direction turned −90° from the chord. Example: r = 1, CCW from (1,0) to (-1,0):
			// c = 2, A = π/2, distance 4/(3π) ≈ 0.424 at angle π/2, so (0, 0.424) from the center.
			return arc.Center.Polar(angle - pi / 2, length * length * length / (12.0 * area));
		}

		/// <summary>
		/// Return the centroid (2D on the Polyline plane) of a Polyline, defined by the normal and elevation.        
		/// </summary>
		/// <param name="pl"></param>
		/// <returns></returns>
		public static Point2d Centroid2d(this Polyline pl)
		{

			// Fan decomposition from vertex 0: each triangle (v0, vi, vi+1) and each bulged
			// segment adds its centroid weighted by its signed area, and the sum is divided by the
			// total. Signed areas let the pieces of concave shapes cancel. Points are in the
			// polyline's OCS. The total must be nonzero; collinear vertices, or fewer than three
			// without bulges, give zero.
			Point2d centro = new Point2d();
			Triangle2d tr = new Triangle2d();
			CircularArc2d ar = new CircularArc2d();
			double surface;
			double area = 0;
			// Index of the last vertex. The straight closing edge back to vertex 0 is implied by
			// the fan whether or not the polyline is closed.
			int vertCount = pl.NumberOfVertices - 1;
			Point2d vertex0 = pl.GetPoint2dAt(0);
			// Segment 0 is an edge of the first triangle, so its bulge is added here, before the
			// loop that starts at 1.
			if (pl.GetBulgeAt(0) != 0)
			{
				ar = pl.GetArcSegment2dAt(0);
				area = ar.AlgebricArea();
				centro = ar.Centroid() * area;
			}
			for (int i = 1; i < vertCount; i++)
			{
				tr.Set(vertex0, pl.GetPoint2dAt(i), pl.GetPoint2dAt(i + 1));
				surface = tr.AlgebricArea;
				centro += ((tr.Centroid * surface).GetAsVector());
				area += surface;
				if (pl.GetBulgeAt(i) != 0)
				{
					ar = pl.GetArcSegment2dAt(i);
					surface = ar.AlgebricArea();
					area += surface;
					centro += ((ar.Centroid() * surface).GetAsVector());
				}
			}
			// The arc from the last vertex back to vertex 0 exists only on a closed polyline.
			if (pl.GetBulgeAt(vertCount) != 0 && pl.Closed)
			{
				ar = pl.GetArcSegment2dAt(vertCount);
				surface = ar.AlgebricArea();
				area += surface;
				centro += ((ar.Centroid() * surface).GetAsVector());
			}
			return centro.DivideBy(area);
		}


		/// <summary>
		/// Return the centroid of a Polyline
		/// </summary>
		/// <param name="pl"></param>
		/// <returns></returns>
		public static Point3d Centroid(this Polyline pl)
		{
			// Centroid2d works in the OCS; the normal and elevation map the result back to WCS.
			return Centroid2d(pl).Convert3d(pl.Normal, pl.Elevation);
		}


		/// <summary>
		/// Extract the vertices of a Polyline2d and returns them in a List<Vertex2d>, except the spline control vertices.
		/// </summary>
		/// <param name="pl"></param>
		/// <returns></returns>
		public static List<Vertex2d> GetVertices(this Polyline2d pl)
		{
			var vertices = new List<Vertex2d>();

			using (Transaction transaction = pl.Database.TransactionManager.StartTransaction())
			{
				foreach (ObjectId vtxId in pl)
				{
					Vertex2d vtxObj = (Vertex2d)transaction.GetObject(vtxId, OpenMode.ForRead);
					// Spline control vertices are frame points, not on the curve, so they are left
					// out of the shape.
					if (vtxObj.VertexType != Vertex2dType.SplineControlVertex)
					{
						vertices.Add(vtxObj);
					}
				}
				// Committed, not aborted, so the vertices stay open in the caller's transaction.
				transaction.Commit();
			}


			return vertices;
		}
		/// <summary>
		/// Return the LineSegment3d defined by the ith vertices.
		/// </summary>
		/// <param name="pl"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public static LineSegment3d GetLineSegmentAt(this Polyline2d pl, int index)
		{
			try
			{
				// The parameter at vertex i is taken as i. Any failure, whether from range or not,
				// is rethrown as ArgumentOutOfRangeException.
				return new LineSegment3d(pl.GetPointAtParameter(index), pl.GetPointAtParameter(index + 1));
			}
			catch
			{
				throw new System.ArgumentOutOfRangeException("Out of range index");
			}
		}

		/// <summary>
		/// Return the LineSegment2d defined by the ith vertices in the 2d ECS.
		/// </summary>
		/// <param name="pl"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public static LineSegment2d GetLineSegment2dAt(this Polyline2d pl, int index)
		{
			try
			{
				// The inverse ECS takes WCS points into the polyline's own plane, where dropping Z
				// gives 2D coordinates.
				Matrix3d m = pl.Ecs.Inverse();
				return new LineSegment2d(Convert2d(pl.GetPointAtParameter(index).TransformBy(m)),
					Convert2d(pl.GetPointAtParameter(index + 1.0).TransformBy(m)));
			}
			catch
			{
				throw new System.ArgumentOutOfRangeException("Out of range index");
			}
		}

		/// <summary>
		/// Return an arc segment defined by the ith vertices in WCS.
		/// </summary>
		/// <param name="pl"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public static CircularArc3d GetArcSegmentAt(this Polyline2d pl, int index)
		{
			try
			{
				// The start, the point at parameter index + 0.5 and the end fix the arc. A
				// straight segment gives three collinear points, so use this only on bulged
				// segments.
				return new CircularArc3d(pl.GetPointAtParameter(index),
					pl.GetPointAtParameter(index + 0.5),
					pl.GetPointAtParameter(index + 1));
			}
			catch
			{
				throw new System.ArgumentOutOfRangeException("index");
			}
		}

		/// <summary>
		/// Return an arc segment defined by the ith vertices in the 2d ECS.
		/// </summary>
		/// <param name="pl"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public static CircularArc2d GetArcSegment2dAt(this Polyline2d pl, int index)
		{
			try
			{
				Matrix3d m = pl.Ecs.Inverse();
				return new CircularArc2d(Convert2d(pl.GetPointAtParameter(index).TransformBy(m)),
					Convert2d(pl.GetPointAtParameter(index + 0.5).TransformBy(m)),
					Convert2d(pl.GetPointAtParameter(index + 1.0).TransformBy(m)));
			}
			catch
			{
				throw new System.ArgumentOutOfRangeException("index");
			}
		}

		/// <summary>
		/// Return the centroid of a Polyline2d in WCS.
		/// </summary>
		/// <param name="pl"></param>
		/// <returns></returns>
		public static Point3d Centroid(this Polyline2d pl)
		{
			List<Vertex2d> vertices = pl.GetVertices();
			// An empty vertex list throws at index 0. This uses the same fan scheme as the
			// Polyline centroid, with positions from the filtered vertex list.
			int vertCount = vertices.Count - 1;
			Vertex2d vertex0 = vertices[0];
			Point2d p0 = vertex0.Position.Convert2d();
			double h = pl.Elevation;
			Point2d centro = new Point2d(0.0, 0.0);
			double signedArea = 0;
			if (vertex0.Bulge != 0)
			{
				CircularArc2d arc = pl.GetArcSegment2dAt(0);
				double surface = arc.AlgebricArea();
				Point2d cen = arc.Centroid();
				signedArea += surface;
				centro += (new Point2d(cen.X, cen.Y) * surface).GetAsVector();
			}
			Triangle2d tr = new Triangle2d();
			CircularArc2d ar = new CircularArc2d();
			for (int i = 1; i < vertCount; i++)
			{
				Point2d p1 = vertices[i].Position.Convert2d();
				Point2d p2 = vertices[i + 1].Position.Convert2d();
				tr.Set(p0, p1, p2);
				double area = tr.AlgebricArea;
				signedArea += area;
				centro += (tr.Centroid * area).GetAsVector();
				if (vertices[i].Bulge != 0)
				{
					ar = pl.GetArcSegment2dAt(i);
					double surface = ar.AlgebricArea();
					Point2d cen = ar.Centroid();
					signedArea += surface;
					centro += (new Point2d(cen.X, cen.Y) * surface).GetAsVector();
				}
			}
			if (vertices[vertCount].Bulge != 0 && pl.Closed)
			{
				ar = pl.GetArcSegment2dAt(vertCount);
				double surface = ar.AlgebricArea();
				Point2d cen = ar.Centroid();
				signedArea += surface;
				centro += (new Point2d(cen.X, cen.Y) * surface).GetAsVector();
			}
			centro = centro.DivideBy(signedArea);
			// The elevation becomes Z before the point is mapped from the plane of the normal to
			// WCS.
			return new Point3d(centro.X, centro.Y, h).TransformBy(Matrix3d.PlaneToWorld(pl.Normal));
		}


		/// <summary>
		/// Return the centroid (WCS) of a planar Region.
		/// </summary>
		/// <param name="reg"></param>
		/// <returns></returns>
		public static Point3d Centroid(this Region reg)
		{
			using (Solid3d sol = new Solid3d())
			{
				// Extruding by 2 with no taper puts the solid's centroid 1 unit along the
				// extrusion, so subtracting the unit normal brings it back onto the region's
				// plane. Example: a region at z = 0 with normal (0,0,1) gives z = 1, then 0. The
				// temporary solid is never added to the database.
				sol.Extrude(reg, 2, 0);
				Solid3dMassProperties mp = sol.MassProperties;
				return mp.Centroid - reg.Normal;
			}
		}


		/// <summary>
		/// Returns the centroid (WCS) of a closed planar Spline.
		/// </summary>
		/// <param name="spl"></param>
		/// <returns></returns>
		public static Point3d Centroid(this Spline spl)
		{
			// Region.CreateFromCurves needs a closed planar loop, so both conditions are checked
			// first.
			if (!spl.IsPlanar)
				throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "Is not planar spline");
			if (!spl.Closed)
				throw new Autodesk.AutoCAD.Runtime.Exception(Autodesk.AutoCAD.Runtime.ErrorStatus.InvalidInput, "Is not closed spline");
			using (DBObjectCollection col = new DBObjectCollection())
			{
				col.Add(spl);
                using (DBObjectCollection region=Region.CreateFromCurves(col))
                {
					// A single closed spline yields one region; only the first is used.
					return Centroid((Region)region[0]);
				}
			}

		}
		#endregion
}
}
