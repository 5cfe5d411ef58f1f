/*
 * Static helpers for an AutoCAD .NET add-in: geometric tests on Line entities, area and centroid
 * math for polyline arc segments and triangles, view and pick-box extents from system variables,
 * user messages, handle and ObjectId conversion, and command invocation. The database helpers each
 * start a transaction on the active document's TransactionManager, open lines by ObjectId for
 * reading, and commit. The multi-line areParallel and arePerpendicular overloads call isParallel
 * and isPerpendicular, which start transactions nested inside the caller's. Messages flow from pln
 * to streamMessage, then to commandLineMessage or infoMessageBox, and any exception on that path
 * is shown by message. No state is kept between calls beyond two string constants.
 */
using System;
using System.Collections.Generic;
using aCommon.Visual_Props;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Common;

namespace aCommon {
	/// <summary>
	/// All members are static and the class holds no fields, so calls can be made in any order; the
	/// database helpers need an active document, because they read MdiActiveDocument without
	/// checking it for null.
	/// </summary>
	public class Methods {
		/// <summary>
		/// Compared with the lower-cased result of SysVarsGet.getProgram in isAutoCAD.
		/// </summary>
		private const String ACAD = "acad";
		/// <summary>
		/// Compared with the lower-cased result of SysVarsGet.getProgram in isWorkSpace.
		/// </summary>
		private const String WORKSPACE = "prjwrksp";

		/// <summary>
		/// Native entry point from accore.dll, called with the Cdecl convention; it takes the
		/// unmanaged pointer of a ResultBuffer whose items are the command name and its arguments,
		/// as built in runBlockIconCommand.
		/// </summary>
		[System.Runtime.InteropServices.DllImport("accore.dll", CallingConvention
			= System.Runtime.InteropServices.CallingConvention.Cdecl,
			EntryPoint = "acedCmd")]
		public static extern Int32 acedCmd(IntPtr resbuf);

		/// <summary>
		/// Places the centroid of a circular segment at distance d³/(12·area) from the arc centre,
		/// where d is the chord length, along the chord's angle minus 90 degrees. For a semicircle
		/// of radius 1, d = 2 and area = π/2, so the distance is 8/(6π), about 0.424. A negative
		/// area from ArcAlgebricArea reverses the offset, which puts the centroid on the other side
		/// for arcs drawn the other way.
		/// </summary>
		public static Autodesk.AutoCAD.Geometry.Point2d ArcCentroid(
			Autodesk.AutoCAD.Geometry.Point2d start,
			Autodesk.AutoCAD.Geometry.Point2d end,
			Autodesk.AutoCAD.Geometry.Point2d cen,
			double area) {
			double d = start.GetDistanceTo(end);
			// Despite its name, this is the direction of the chord vector from start to end; it is
			// not the arc's sweep angle.
			double central_angle = (end - start).Angle;
			return GeomExt.Polar(cen
				, central_angle - (Math.PI / 2), ((d * d * d) / (12 * area)));
		}
		/// <summary>
		/// Signed area of the segment between an arc and its chord, r²(θ − sin θ)/2, with θ in
		/// radians. With rad = 1 and ang = π this gives π/2; a negative ang gives a negative area,
		/// which ArcCentroid relies on to choose the side.
		/// </summary>
		public static double ArcAlgebricArea(double rad, double ang) {
			return (rad * rad * (ang - Math.Sin(ang)) / 2);
		}

		/// <summary>
		/// Major part of the running application's version number, as an integer.
		/// </summary>
		public static int acadVersion() {
			return Autodesk.AutoCAD.ApplicationServices.Core.Application.Version.Major;
		}

		public static String acadVersionStr() {
			return Autodesk.AutoCAD.ApplicationServices.Core.Application.Version.Major.ToString();
		}

		/// <summary>
		/// Shows a modal dialog through the application, so the call blocks until the user closes
		/// it.
		/// </summary>
		public static void alert(String alertMessage) {
			Autodesk.AutoCAD.ApplicationServices.Core.Application.ShowAlertDialog(alertMessage);
		}

		/// <summary>
		/// Returns −1 unless both ids open as lines whose Angle values pass isParallel(double,
		/// double). In that case it drops a perpendicular from line1's start onto line0's infinite
		/// line and returns the angle, from 0 to π, between the position vectors of line0's start
		/// point and that foot point, both measured from the origin.
		/// </summary>
		public static double angleBetweenLines(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1) {
			double angle = -1.0;
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id0, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id1, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				if ((line0 != null) && (line1 != null)) {
					if (isParallel(line0.Angle, line1.Angle)) {
						// The second line of the intersection runs from line1's start to a point
						// one unit away at line0's angle plus the converted 90. Passing false
						// intersects unbounded lines, so the foot point is found even when it lies
						// beyond line0's ends.
						Point3d[] point3D_Intersection = inters(line0.StartPoint, line0.EndPoint
						   , line1.StartPoint
						   , GeomExt.Polar(line1.StartPoint, line0.Angle
							   + Angles.Degrees_Radians_Conversion(90, false)
							   , 1.0), false);
						if ((point3D_Intersection != null) && (point3D_Intersection.Length > 0)) {
							Plane plane3 = new Plane(new Autodesk.AutoCAD.Geometry.Point3d(0, 0, 0)
								, Vector3d.ZAxis);
							angle = line0.StartPoint.GetAsVector().GetAngleTo(
								point3D_Intersection[0].GetAsVector());
						}
					}
				}
				t.Commit();
			}
			return angle;
		}

		/// <summary>
		/// Finds the first parallel pair among three lines, testing (0,1), then (0,2), then (1,2),
		/// and returns the pair's ids in a two-slot array. If no pair is parallel, or any id does
		/// not open as a line, both slots stay ObjectId.Null, so callers test IsNull rather than
		/// the length.
		/// </summary>
		public static Autodesk.AutoCAD.DatabaseServices.ObjectId[] areParallel(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id2) {
			Autodesk.AutoCAD.DatabaseServices.ObjectId[] objectIds
				= new Autodesk.AutoCAD.DatabaseServices.ObjectId[2];

			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id0, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id1, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line2
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id2, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				if ((line0 != null) && (line1 != null) && (line2 != null)) {
					// isParallel(ObjectId, ObjectId) reopens both lines in its own transaction,
					// nested in this one, and also counts opposite directions as parallel.
					if (isParallel(line0.ObjectId, line1.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id1;
					} else if (isParallel(line0.ObjectId, line2.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id2;
					} else if (isParallel(line1.ObjectId, line2.ObjectId)) {
						objectIds[0] = id1;
						objectIds[1] = id2;
					}
				}
				t.Commit();
			}
			return objectIds;
		}

		/// <summary>
		/// Same as the five-argument overload with colorLines set to false, so the drawing is not
		/// modified.
		/// </summary>
		public static Autodesk.AutoCAD.DatabaseServices.ObjectId[] areParallel(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id2
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id3) {
			return areParallel(id0, id1, id2, id3, false);
		}
		/// <summary>
		/// Tries to split four lines into two parallel pairs and returns the ids reordered so that
		/// slots 0–1 hold one pair and slots 2–3 the other. For example, if line0 is parallel to
		/// line2 and line1 to line3, the result is {id0, id2, id1, id3}. If no split works, all
		/// four slots stay ObjectId.Null.
		/// </summary>
		public static Autodesk.AutoCAD.DatabaseServices.ObjectId[] areParallel(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id2
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id3, bool colorLines) {
			Autodesk.AutoCAD.DatabaseServices.ObjectId[] objectIds
				= new Autodesk.AutoCAD.DatabaseServices.ObjectId[4];

			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id0, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id1, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line2
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id2, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line3
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id3, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				if ((line0 != null) && (line1 != null) && (line2 != null) && (line3 != null)) {
					if (isParallel(line0.ObjectId, line1.ObjectId)
						&& isParallel(line2.ObjectId, line3.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id1;
						objectIds[2] = id2;
						objectIds[3] = id3;
					} else if (isParallel(line0.ObjectId, line2.ObjectId)
						&& isParallel(line1.ObjectId, line3.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id2;
						objectIds[2] = id1;
						objectIds[3] = id3;
					} else if (isParallel(line0.ObjectId, line3.ObjectId)
						&& isParallel(line1.ObjectId, line2.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id3;
						objectIds[2] = id1;
						objectIds[3] = id2;
					}

					// Colouring happens whether or not a pair split was found, so the user can see
					// which input got which index: 100 to 103 in argument order.
					if (colorLines) {
						// The lines were opened ForRead; UpgradeOpen switches them to write mode
						// inside the same transaction, and the Commit below keeps the new colours.
						line0.UpgradeOpen();
						line1.UpgradeOpen();
						line2.UpgradeOpen();
						line3.UpgradeOpen();

						line0.ColorIndex = 100;
						line1.ColorIndex = 101;
						line2.ColorIndex = 102;
						line3.ColorIndex = 103;
					}
				}
				t.Commit();
			}
			return objectIds;
		}

		public static Autodesk.AutoCAD.DatabaseServices.ObjectId[] areParallel(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id2
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id3
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id4
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id5) {
			return areParallel(id0, id1, id2, id3, id4, id5, false);
		}

		/// <summary>
		/// Pairs six lines into three parallel pairs. It first finds line0's partner by scanning
		/// the others in order, then passes the four remaining ids to the four-line areParallel.
		/// Slots 0–1 get line0 and its partner; slots 2–5 are filled only when the remaining four
		/// also split into two pairs. Slots 0–1 can be set while slots 2–5 stay Null.
		/// </summary>
		public static Autodesk.AutoCAD.DatabaseServices.ObjectId[] areParallel(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id2
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id3
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id4
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id5, bool colorLines) {
			Autodesk.AutoCAD.DatabaseServices.ObjectId[] objectIds
				= new Autodesk.AutoCAD.DatabaseServices.ObjectId[6];
			// Starts with four Null ids so the check below fails when line0 has no parallel
			// partner and the four-line overload is never called.
			Autodesk.AutoCAD.DatabaseServices.ObjectId[] ids
				= new Autodesk.AutoCAD.DatabaseServices.ObjectId[4];
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id0, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id1, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line2
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id2, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line3
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id3, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line4
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id4, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line5
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id5, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				if ((line0 != null) && (line1 != null) && (line2 != null) && (line3 != null) && (line4 != null) && (line5 != null)) {
					if (isParallel(line0.ObjectId, line1.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id1;
						// The nested call opens its own transaction and never colours lines,
						// because the four-argument overload passes false.
						ids = areParallel(id2, id3, id4, id5);
					} else if (isParallel(line0.ObjectId, line2.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id2;
						ids = areParallel(id1, id3, id4, id5);
					} else if (isParallel(line0.ObjectId, line3.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id3;
						ids = areParallel(id1, id2, id4, id5);
					} else if (isParallel(line0.ObjectId, line4.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id4;
						ids = areParallel(id1, id2, id3, id5);
					} else if (isParallel(line0.ObjectId, line5.ObjectId)) {
						objectIds[0] = id0;
						objectIds[1] = id5;
						ids = areParallel(id1, id2, id3, id4);
					}

					if (!ids[0].IsNull && !ids[1].IsNull && !ids[2].IsNull && !ids[3].IsNull) {
						objectIds[2] = ids[0];
						objectIds[3] = ids[1];
						objectIds[4] = ids[2];
						objectIds[5] = ids[3];
					}

					// Colours 100 to 105 follow argument order, not the pairing found above.
					if (colorLines) {
						line0.UpgradeOpen();
						line1.UpgradeOpen();
						line2.UpgradeOpen();
						line3.UpgradeOpen();
						line4.UpgradeOpen();
						line5.UpgradeOpen();

						line0.ColorIndex = 100;
						line1.ColorIndex = 101;
						line2.ColorIndex = 102;
						line3.ColorIndex = 103;
						line4.ColorIndex = 104;
						line5.ColorIndex = 105;
					}
				}
				t.Commit();
			}
			return objectIds;
		}

		/// <summary>
		/// Same as the five-argument overload without colouring.
		/// </summary>
		public static bool arePerpendicular(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id2
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id3) {
			return arePerpendicular(id0, id1, id2, id3, false);
		}

		/// <summary>
		/// True only for the argument order that describes a rectangle-like frame: line0 parallel
		/// to line1, line2 parallel to line3, line0 perpendicular to line2 and line1 perpendicular
		/// to line3. The same four lines passed in another order can give false. With colorLines,
		/// the lines are recoloured 100 to 103 whatever the result.
		/// </summary>
		public static bool arePerpendicular(
			Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id2
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id3, bool colorLines) {
			bool result = false;
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id0, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id1, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line2
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id2, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line3
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id3, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				if ((line0 != null) && (line1 != null) && (line2 != null) && (line3 != null)) {
					if (isParallel(line0.ObjectId, line1.ObjectId)) {
						if (isParallel(line2.ObjectId, line3.ObjectId)) {
							if (isPerpendicular(line0.ObjectId, line2.ObjectId)) {
								if (isPerpendicular(line1.ObjectId, line3.ObjectId)) {
									result = true;
								}
							}
						}
					}

					if (colorLines) {
						line0.UpgradeOpen();
						line1.UpgradeOpen();
						line2.UpgradeOpen();
						line3.UpgradeOpen();

						line0.ColorIndex = 100;
						line1.ColorIndex = 101;
						line2.ColorIndex = 102;
						line3.ColorIndex = 103;
					}
				}
				t.Commit();
			}
			return result;
		}

		/// <summary>
		/// Delegates to Comparer.Equals, so the meaning of equal points is that method's.
		/// </summary>
		public static bool arePointsEqual(Point3d p0, Point3d p1) {
			return Comparer.Equals(p0, p1);
		}

		/// <summary>
		/// Treats two angles as the same direction or as opposite directions. When angle0 exceeds
		/// Common.Angles.radians360, its opposite is taken by subtracting radians180; otherwise by
		/// adding it. For example, angle0 = 0.5 and angle1 = 0.5 + π gives true through the second
		/// comparison. Only angle0 is shifted, so swapping the arguments can change the result.
		/// </summary>
		public static bool areSameAngle(double angle0, double angle1) {
			if (Comparer.Equals(angle0, angle1)
				|| Comparer.Equals(angle1, angle0 > Common.Angles.radians360
				? angle0 - Common.Angles.radians180 : angle0 + Common.Angles.radians180)) {
				return true;
			}
			return false;
		}

		/// <summary>
		/// True when the two lines have equal or opposite angles and the XY direction from each
		/// endpoint of line0 to each endpoint of line1 matches, or opposes, the start-to-start
		/// direction. Together these tests ask whether the lines lie along one common line in the
		/// XY view. The transaction reopens the lines by ObjectId to read their Angle; the endpoint
		/// directions come from the objects that were passed in.
		/// </summary>
		public static bool areSamePlane(Autodesk.AutoCAD.DatabaseServices.Line line0
			, Autodesk.AutoCAD.DatabaseServices.Line line1) {
			bool result = false;
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0b
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(line0.ObjectId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1b
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(line1.ObjectId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				double angle00 = getAngleBetween(line0.StartPoint, line1.StartPoint);
				double angle01 = getAngleBetween(line0.StartPoint, line1.EndPoint);
				double angle10 = getAngleBetween(line0.EndPoint, line1.StartPoint);
				double angle11 = getAngleBetween(line0.EndPoint, line1.EndPoint);
				if ((line0b != null) && (line1b != null)) {
					// This is the same equal-or-opposite rule as areSameAngle, but applied with
					// line1's angle as the one that is shifted.
					if (Comparer.Equals(line0b.Angle, line1b.Angle)
						|| Comparer.Equals(line0b.Angle, line1b.Angle > Common.Angles.radians360 ? line1b.Angle - Common.Angles.radians180 : line1b.Angle + Common.Angles.radians180)) {
						if (areSameAngle(angle00, angle01)) {
							if (areSameAngle(angle00, angle10)) {
								if (areSameAngle(angle00, angle11)) {
									result = true;
								}
							}
						}
					}
				}
				t.Commit();
			}
			return result;
		}

		/// <summary>
		/// Keeps each angle for which areSameAngle(angle, other) is false for every other entry.
		/// Matching entries remove each other rather than leaving one copy: {1, 1, 2} returns {2}.
		/// Because areSameAngle only shifts its first argument, an angle can be dropped while its
		/// opposite survives. The result grows by one slot per kept angle, through
		/// Common.Methods.ResizeArray.
		/// </summary>
		public static double[] baseAngles(double[] angles) {
			double[] angles2 = new double[0];

			for (int i = 0; i < angles.Length; i++) {
				bool same = false;
				for (int j = 0; j < angles.Length; j++) {
					if (j != i) {
						// Once a match is found, the later comparisons for this i are skipped; the
						// inner loop still runs to the end.
						if (!same) {
							if (Methods.areSameAngle(angles[i], angles[j])) {
								same = true;
							}
						}
					}
				}
				if (!same) {
					angles2 = (double[])Common.Methods.ResizeArray(angles2, angles2.Length + 1);
					angles2[angles2.Length - 1] = angles[i];
				}
			}
			return angles2;
		}

		/// <summary>
		/// Writes three newlines to the active document's editor, so earlier prompt text scrolls
		/// out of the visible command-line rows.
		/// </summary>
		public static void clearCommandLine() {
			for (int i = 0; i < 3; i++) {
				Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n");
			}
		}
		/// <summary>
		/// Writes a message to the command line if it is accessible.
		/// </summary>
		/// <param name="str">The string to write to the command line.</param>
		public static void commandLineMessage(String str) {

			try {
				// Each guard stops at the first unavailable piece, for example when no drawing is
				// open. Any exception that is thrown anyway is shown in a dialog through message
				// instead of reaching the caller.
				if (Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument != null) {
					if (Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.Count > 0) {
						if (Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor != null) {
							Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(str);
						}
					}
				}
			}
			catch (System.Exception ex) {
				message(ex);
			}
		}

		/// <summary>
		/// Returns two opposite corners of a square centred on the view centre, with half-side
		/// equal to the pick-box size scaled by view size over screen height. Dividing the view
		/// size by the screen's Y gives drawing units per pixel. For example, a pickbox of 3, a
		/// view size of 100 and a screen height of 600 give a half-side of 0.5. A null editor falls
		/// back to the active document's editor.
		/// </summary>
		public static Autodesk.AutoCAD.Geometry.Point3dCollection CursorPts(
			Autodesk.AutoCAD.EditorInput.Editor ed) {
			Autodesk.AutoCAD.EditorInput.Editor fed = null;
			if (ed == null) {
				fed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
			} else {
				fed = ed;
			}
			double pickBoxHeight = SysVarsGet.getPickBox()
				* (SysVarsGet.getViewSize() / SysVarsGet.getScreenSize().Y);
			Matrix3d ucs = fed.CurrentUserCoordinateSystem;
			Point3d currentViewCenter
				= SysVarsGet.getViewCtr().TransformBy(ucs.Inverse());
			Point3d pt0
				= new Point3d(currentViewCenter.X - pickBoxHeight
					, currentViewCenter.Y - pickBoxHeight, currentViewCenter.Z)
					.TransformBy(ucs);
			Point3d pt1
				= new Point3d(currentViewCenter.X + pickBoxHeight
					, currentViewCenter.Y + pickBoxHeight
					, currentViewCenter.Z).TransformBy(ucs);
			Point3dCollection pt3c = new Point3dCollection();
			pt3c.Add(pt0);
			pt3c.Add(pt1);
			return pt3c;
		}

		/// <summary>
		/// Parses text in any distance format the converter accepts into a double; text that cannot
		/// be parsed is left to the converter to handle.
		/// </summary>
		public static double DistanceStringTo(String value) {
			return Autodesk.AutoCAD.Runtime.Converter.StringToDistance(value);
		}

		/// <summary>
		/// Collects the Angle of each line, with a value equal to radians360 folded to 0 by is360.
		/// A new angle is appended only when Comparer.Equals(angle, angles) reports no match
		/// against the angles already gathered. The Line objects passed in serve only for their
		/// ObjectId; each is reopened ForRead in one transaction on the active document.
		/// </summary>
		public static double[] getAngles(Autodesk.AutoCAD.DatabaseServices.Line[] lines) {
			Autodesk.AutoCAD.ApplicationServices.Document doc
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
			double[] angles = new double[0];
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = doc.TransactionManager.StartTransaction()) {
				for (int i = 0; i < lines.Length; i++) {
					Autodesk.AutoCAD.DatabaseServices.Line line0
						= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(lines[i].ObjectId
							, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
					if (line0 != null) {
						double angle = line0.Angle;
						angle = is360(angle);
						if (angles.Length == 0 || !Comparer.Equals(angle, angles)) {
							angles = (double[])Common.Methods.ResizeArray(angles, angles.Length + 1);
							angles[angles.Length - 1] = angle;
						}
					}
				}
				t.Commit();
			}
			return angles;
		}

		/// <summary>
		/// Angle values in whole degrees from 0 up to 345 in steps of 15, ending before 360 so each
		/// direction appears once; the next three methods do the same for steps of 30, 45 and 90.
		/// </summary>
		public static int[] getAnglesAt15IncrementsInts() {
			return new int[]{0, 15, 30, 45, 60, 75, 90, 105, 120, 135
				, 150, 165, 180, 195, 210, 225, 240, 255, 270, 285, 300, 315
				, 330, 345};
		}

		public static int[] getAnglesAt30IncrementsInts() {
			return new int[] {
				0,	  30,  60,  90, 120, 150, 180, 210, 240, 270, 300, 330
			};
		}

		public static int[] getAnglesAt45IncrementsInts() {
			return new int[]{0, 45, 90, 135, 180, 225, 270, 315};
		}

		public static int[] getAnglesAt90IncrementsInts() {
			return new int[]{0, 90, 180, 270};
		}

		public static double getAngleBetween(Autodesk.AutoCAD.DatabaseServices.Line line0
			, Autodesk.AutoCAD.DatabaseServices.Line line1) {
			double angle = double.MaxValue;
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0b
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(line0.ObjectId
						, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1b
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(line1.ObjectId
						, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				if ((line0b != null) && (line1b != null)) {

				}
			}
			return angle;
		}

		/// <summary>
		/// Direction of the vector from point0 to point1, measured in the WCS XY plane about the Z
		/// axis, from 0 up to 2π counterclockwise from +X. For example, (0,0,0) to (0,1,0) gives
		/// π/2.
		/// </summary>
		public static double getAngleBetween(Point3d point0, Point3d point1) {
			Plane plane3 = new Plane(new Autodesk.AutoCAD.Geometry.Point3d(0, 0, 0)
				, Vector3d.ZAxis);
			return (point0.GetVectorTo(point1)).AngleOnPlane(plane3);
		}

		/// <summary>
		/// Returns {area, centroidX, centroidY} for the arc segment of pl that starts at vertex
		/// index1 and ends at vertex index2. The central angle is recovered from the bulge as
		/// 4·atan(bulge): a bulge of 1 gives π, a half circle. A negative bulge gives a negative
		/// angle and a negative area. Radius and centre come from pl itself, so the bulge passed in
		/// should be the one stored at index1.
		/// </summary>
		public static double[] GetArcGeom(
			Autodesk.AutoCAD.DatabaseServices.Polyline pl
			, double bulge, int index1, int index2) {
			Autodesk.AutoCAD.Geometry.CircularArc2d ca = pl.GetArcSegment2dAt(index1);
			double rad = ca.Radius;
			Autodesk.AutoCAD.Geometry.Point2d arc_cen = ca.Center;
			double c_angle = 4 * Math.Atan(bulge);
			double area = ArcAlgebricArea(rad, c_angle);
			Autodesk.AutoCAD.Geometry.Point2d p = ArcCentroid(pl.GetPoint2dAt(index1)
				, pl.GetPoint2dAt(index2), arc_cen, area);
			return new double[]{area, p.X, p.Y};
		}


		/// <summary>
		/// Reads the AUPREC system variable through Convert.ToInt16 and widens it to int.
		/// </summary>
		public static int getAUPrec() {
			return Convert.ToInt16(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("auprec"));
		}

		/// <summary>
		/// Returns the view record of the given editor, or of the active document's editor when ed
		/// is null.
		/// </summary>
		public static Autodesk.AutoCAD.DatabaseServices.ViewTableRecord getCurrentView(
			Autodesk.AutoCAD.EditorInput.Editor ed) {
			Autodesk.AutoCAD.EditorInput.Editor fed = null;
			if (ed == null) {
				fed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
			} else {
				fed = ed;
			}
			return fed.GetCurrentView();
		}

		/// <summary>
		/// Returns line0's start point if it coincides with either end of line1; otherwise returns
		/// line0's end point without checking that it touches line1. If either object does not
		/// open, the default Point3d, the origin, is returned.
		/// </summary>
		public static Point3d getSharedPoint(Autodesk.AutoCAD.DatabaseServices.Line line0
			, Autodesk.AutoCAD.DatabaseServices.Line line1) {
			Point3d sp = new Point3d();
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0b
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(line0.ObjectId
						, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1b
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(line1.ObjectId
						, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				if ((line0b != null) && (line1b != null)) {
					if (arePointsEqual(line0b.StartPoint, line1b.StartPoint)
						|| arePointsEqual(line0b.StartPoint, line1b.EndPoint)) {
						sp = line0b.StartPoint;
					} else {
						sp = line0b.EndPoint;
					}
				}
			}
			return sp;
		}

		/// <summary>
		/// Reads the LASTPOINT system variable and unboxes it as a Point3d; the cast throws if the
		/// variable holds another type.
		/// </summary>
		public static Point3d getLastPoint() {
			return (Point3d)Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("lastpoint");
		}

		/// <summary>
		/// Upper-right corner of the visible area: the view height comes from
		/// SysVarsGet.getViewSize and the width is that height times the screen's X/Y ratio. With a
		/// height of 10, a 1600×800 screen and a centre at (5,5), the width is 20 and the corner is
		/// (15,10). Only X and Y are used; the result is built by GeomExt.Convert3d.
		/// </summary>
		public static Point3d getCurrentViewMax(Autodesk.AutoCAD.EditorInput.Editor ed) {
			Autodesk.AutoCAD.EditorInput.Editor fed = null;
			if (ed == null) {
				fed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
			} else {
				fed = ed;
			}
			Matrix3d ucs = fed.CurrentUserCoordinateSystem;
			Point3d currentViewCenter = SysVarsGet.getViewCtr().TransformBy(ucs.Inverse());
			Point2d screenSize = SysVarsGet.getScreenSize();
			double currentViewHeight = SysVarsGet.getViewSize();
			double currentViewWidth = currentViewHeight * (screenSize.X / screenSize.Y);
			return GeomExt.Convert3d(new Point2d(currentViewCenter.X
				+ (currentViewWidth / 2), currentViewCenter.Y
				+ (currentViewHeight / 2)));
		}

		/// <summary>
		/// Lower-left counterpart of getCurrentViewMax; with the same numbers it gives (−5,0).
		/// </summary>
		public static Point3d getCurrentViewMin(Autodesk.AutoCAD.EditorInput.Editor ed) {
			Autodesk.AutoCAD.EditorInput.Editor fed = null;
			if (ed == null) {
				fed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
			} else {
				fed = ed;
			}
			Matrix3d ucs = fed.CurrentUserCoordinateSystem;
			Point3d currentViewCenter = SysVarsGet.getViewCtr().TransformBy(ucs.Inverse());
			Point2d screenSize = SysVarsGet.getScreenSize();
			double currentViewHeight = SysVarsGet.getViewSize();
			double currentViewWidth = currentViewHeight * (screenSize.X / screenSize.Y);
			return GeomExt.Convert3d(new Point2d(currentViewCenter.X
				- (currentViewWidth / 2), currentViewCenter.Y
				- (currentViewHeight / 2)));
		}

		/// <summary>
		/// Folds an angle equal to Common.Angles.radians360 to 0, so a full turn matches a zero
		/// angle; every other value is returned unchanged.
		/// </summary>
		public static double is360(double angle) {
			if (Comparer.Equals(angle, Common.Angles.radians360)) {
				return 0;
			}
			return angle;
		}

		/// <summary>
		/// True only when the program name reported by SysVarsGet.getProgram matches ACAD, ignoring
		/// case; a null name gives false.
		/// </summary>
		public static bool isAutoCAD() {
			String program = SysVarsGet.getProgram();
			if (program != null && program.ToLower() == ACAD) {
				return true;
			}
			return false;
		}

		/// <summary>
		/// Counts only equal directions: angles that differ by π give false here, unlike
		/// isParallel(ObjectId, ObjectId).
		/// </summary>
		public static bool isParallel(double angle0, double angle1) {
			if (angle0 == angle1 || Comparer.Equals(angle0, angle1)) {
				return true;
			}
			return false;
		}

		/// <summary>
		/// Opens both lines, folds a full-turn angle to 0 through is360, and returns true when the
		/// angles are equal or when a0 equals a1 shifted by radians180 (subtracted above
		/// radians360, added otherwise). For example, a0 = 0.5 + π and a1 = 0.5 gives d = 0.5 + π,
		/// so the result is true. The result stays false unless both objects opened.
		/// </summary>
		public static bool isParallel(Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1) {
			bool isPara = false;
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id0
						, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id1
						, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				double a0 = line0.Angle;
				double a1 = line1.Angle;

				Common.Angles.Degrees_Radians_Conversion(a0, true);
				Common.Angles.Degrees_Radians_Conversion(a1, true);

				a0 = is360(a0);
				a1 = is360(a1);

				bool parallel_0 = Comparer.Equals(a0, a1);
				double d = (a1 > Common.Angles.radians360) ? a1 - Common.Angles.radians180 : a1 + Common.Angles.radians180;

				Common.Angles.Degrees_Radians_Conversion(d, true);

				bool parallel_1 = Comparer.Equals(a0, d);

				if (line0 != null && line1 != null) {
					if (parallel_0 || parallel_1) {
						isPara = true;
					}
				}
				t.Commit();
			}
			return isPara;
		}

		/// <summary>
		/// Returns true when the absolute difference between the two line angles equals radians090
		/// or radians270. The 270 case covers pairs on either side of the zero direction, for
		/// example 0.2 and 0.2 + 3π/2.
		/// </summary>
		public static bool isPerpendicular(Autodesk.AutoCAD.DatabaseServices.ObjectId id0
			, Autodesk.AutoCAD.DatabaseServices.ObjectId id1) {
			bool isPerp = false;
			Autodesk.AutoCAD.DatabaseServices.TransactionManager tm
				= Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.TransactionManager;
			using (Autodesk.AutoCAD.DatabaseServices.Transaction t = tm.StartTransaction()) {
				Autodesk.AutoCAD.DatabaseServices.Line line0
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id0, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);
				Autodesk.AutoCAD.DatabaseServices.Line line1
					= (Autodesk.AutoCAD.DatabaseServices.Line)t.GetObject(id1, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead);

				if (line0 != null && line1 != null) {
					double d = line0.Angle - line1.Angle;
					if (d < 0) {
						d *= -1;
					}
					if (Comparer.Equals(d, Common.Angles.radians090) || Comparer.Equals(d, Common.Angles.radians270)) {
						isPerp = true;
					}
				}
				t.Commit();
			}
			return isPerp;
		}

		/// <summary>
		/// Tests only the X and Y parts of VIEWDIR against 0, since z is (0,0,1). Any view looking
		/// straight along Z, from above or below, counts as a plan view.
		/// </summary>
		public static bool isPlanView() {
			Point3d viewdir = (Point3d)Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("VIEWDIR");
			Point3d z = new Point3d(0, 0, 1);
			if (Comparer.Equals(viewdir.X, z.X) && Comparer.Equals(viewdir.Y, z.Y)) {
				return true;
			}
			return false;
		}

		/// <summary>
		/// True only when the program name matches WORKSPACE, ignoring case; a null name gives
		/// false.
		/// </summary>
		public static bool isWorkSpace() {
			String program = SysVarsGet.getProgram();
			if (program != null && program.ToLower() == WORKSPACE) {
				return true;
			}

			return false;
		}

		/// <summary>
		/// Opens the entity inside a transaction on the given database and formats its handle value
		/// as uppercase hexadecimal, the form that objectIDFromHandle parses back. For example, a
		/// handle value of 42 gives "2A".
		/// </summary>
		public static string HandleFromObjectID(Autodesk.AutoCAD.DatabaseServices.Database acCurDb, Autodesk.AutoCAD.DatabaseServices.ObjectId EntID) {
			String strObjectId = null;
			using (Transaction tr = acCurDb.TransactionManager.StartTransaction()) {
				strObjectId = EntID.GetObject(Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead).Handle.Value.ToString("X");
				tr.Dispose();
			}
			return strObjectId;
		}

		/// <summary>
		/// Writes a message into a messageBox.
		/// </summary>
		/// <param name="str">he string to use as the message in the messageBox.</param>
		public static void infoMessageBox(String str) {
			// Shows an OK box with an information icon; if the box cannot be shown, the exception
			// is passed to message.
			try {
				System.Windows.Forms.MessageBox.Show(str, "Events Watcher", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk);
			}
			catch (System.Exception ex) {
				message(ex);
			}

		}

		/// <summary>
		/// Intersects two linear entities defined by point pairs. When onSeg is true the pairs are
		/// bounded segments, so only crossings within both count; when false they are unbounded
		/// lines. The callers in this class check the result for both null and an empty array.
		/// </summary>
		public static Point3d[] inters(Point3d p1, Point3d p2, Point3d p3, Point3d p4
			, bool onSeg) {
			LinearEntity3d linearEntity = null;
			LinearEntity3d linearEntity2 = null;
			if (onSeg) {
				linearEntity = new LineSegment3d(p1, p2);
				linearEntity2 = new LineSegment3d(p3, p4);
			} else {
				linearEntity = new Line3d(p1, p2);
				linearEntity2 = new Line3d(p3, p4);
			}

			return linearEntity.IntersectWith(linearEntity2);
		}

		/// <summary>
		/// Finds the foot of the perpendicular from point onto line's unbounded extension. It
		/// builds a second line from point toward the line's direction turned by the converted 90
		/// and intersects the two as unbounded lines.
		/// </summary>
		public static Point3d[] inters(Autodesk.AutoCAD.DatabaseServices.Line line
			, Point3d point) {
			Point3d p0 = line.StartPoint;
			Point3d p1 = line.EndPoint;
			double angle = GeomExt.getAngle(p0, p1)
				+ Angles.Degrees_Radians_Conversion(90);
			Point3d point2 = GeomExt.Polar(point, angle, 1);
			return inters(p0, p1, point, point2, false);
		}

		/// <summary>
		/// Shows the full exception text, including the stack trace, in an error box. A failure
		/// while showing it is swallowed, so reporting an error never throws.
		/// </summary>
		public static void message(System.Exception ex) {
			try {
				System.Windows.Forms.MessageBox.Show(ex.ToString(), "Error",
					System.Windows.Forms.MessageBoxButtons.OK,
					System.Windows.Forms.MessageBoxIcon.Hand);
			}
			catch {
			}
		}
		/// <summary>
		/// Formats with the current distance unit format and passes −1 as the precision.
		/// </summary>
		public static String ToDistance(double value) {
			return Autodesk.AutoCAD.Runtime.Converter.DistanceToString(value
				, Autodesk.AutoCAD.Runtime.DistanceUnitFormat.Current, -1);
		}

		public static String ToDistance(double value
			, Autodesk.AutoCAD.Runtime.DistanceUnitFormat format, int precision) {
			return Autodesk.AutoCAD.Runtime.Converter.DistanceToString(value, format, precision);
		}

		/// <summary>
		/// Sends obj's text through streamMessage; a null obj throws inside the try, and that
		/// exception is shown by message.
		/// </summary>
		public static void pln(object obj) {
			try {
				streamMessage(obj.ToString());
			}
			catch (System.Exception ex) {
				message(ex);
			}
		}

		/// <summary>
		/// Turns a hexadecimal handle string, as made by HandleFromObjectID, into an ObjectId in
		/// dbIn without creating one that does not exist. The string is wrapped in a TypedValue
		/// with the Handle DXF code and read back before parsing. An empty string or a failed
		/// lookup gives ObjectId.Null. Text that is not valid hex makes Convert.ToInt64 throw
		/// outside the try, so that exception reaches the caller.
		/// </summary>
		public static Autodesk.AutoCAD.DatabaseServices.ObjectId objectIDFromHandle(
			Autodesk.AutoCAD.DatabaseServices.Database dbIn
			, String HandleIn) {
			Autodesk.AutoCAD.DatabaseServices.TypedValue[] args
				= ( new ResultBuffer(
				new Autodesk.AutoCAD.DatabaseServices.TypedValue(
				System.Convert.ToInt16(DxfCode.Handle)
				, HandleIn))).AsArray();
			if (args[0].Value.ToString().Length > 0) {
				Int64 iHexVal = System.Convert.ToInt64(args[0].Value.ToString(), 16);
				try {
					return dbIn.GetObjectId(false, new Autodesk.AutoCAD.DatabaseServices.Handle(iHexVal), 0);
				}
				catch {

				}
			}
			return Autodesk.AutoCAD.DatabaseServices.ObjectId.Null;
		}

		public static void runBlockIconCommand(String blockName) {
			// The buffer holds the command name, then the block name; its unmanaged pointer is
			// used synchronously by acedCmd, so disposing it when the using ends is safe only
			// because the call has returned by then.
			using (Autodesk.AutoCAD.DatabaseServices.ResultBuffer args
				= new Autodesk.AutoCAD.DatabaseServices.ResultBuffer()) {
				// The "._" prefix asks for the built-in command by its English name, in case it
				// has been redefined or the user interface uses another language.
				args.Add(new Autodesk.AutoCAD.DatabaseServices.TypedValue((int)Autodesk.AutoCAD.Runtime.LispDataType.Text, "._BLOCKICON"));
				args.Add(new Autodesk.AutoCAD.DatabaseServices.TypedValue((int)Autodesk.AutoCAD.Runtime.LispDataType.Text, blockName));
				Methods.acedCmd(args.UnmanagedObject);
			}
		}

		/// <summary>
		/// Passes the arguments straight to Editor.Command, which runs them as one command sequence
		/// in the editor's document.
		/// </summary>
		public static void RunCmd2015(Autodesk.AutoCAD.EditorInput.Editor acActiveDocEd,
			params object[] args) {
			acActiveDocEd.Command(args);
		}

		/// <summary>
		/// This and the next eight methods scale screenAspectRatio() by a fixed factor from 10 down
		/// to 2; screenAspectRatio01 returns the base value.
		/// </summary>
		public static double screenAspectRatio10() {
			return screenAspectRatio() * 10;
		}
		public static double screenAspectRatio09() {
			return screenAspectRatio() * 9;
		}
		public static double screenAspectRatio08() {
			return screenAspectRatio() * 8;
		}
		public static double screenAspectRatio07() {
			return screenAspectRatio() * 7;
		}
		public static double screenAspectRatio06() {
			return screenAspectRatio() * 6;
		}
		public static double screenAspectRatio05() {
			return screenAspectRatio() * 5;
		}
		public static double screenAspectRatio04() {
			return screenAspectRatio() * 4;
		}
		public static double screenAspectRatio03() {
			return screenAspectRatio() * 3;
		}
		public static double screenAspectRatio02() {
			return screenAspectRatio() * 2;
		}
		public static double screenAspectRatio01() {
			return screenAspectRatio();
		}
		/// <summary>
		/// Scales the base value by 1 to 99; a value of 0 or 100 and above returns the unscaled
		/// base rather than a product.
		/// </summary>
		public static double screenAspectRatio(byte value) {
			if (value > 0 && value < 100) {
				return screenAspectRatio() * value;
			} else {
				return screenAspectRatio();
			}
		}
		/// <summary>
		/// Despite the name, the value returned is view size divided by screen height, the drawing
		/// units per pixel; for a view size of 100 on a 600-pixel-high screen that is about 0.167.
		/// </summary>
		public static double screenAspectRatio() {
			Point2d screenSize = SysVarsGet.getScreenSize();
			double screenAspectRatio = screenSize.X / screenSize.Y;

			double currentViewHeight = SysVarsGet.getViewSize();
			double pickBoxHeight = SysVarsGet.getPickBox();
			return currentViewHeight / screenSize.Y;
		}

		/// <summary>
		/// Calls commandLineMessage when a document is open, otherwise calls infoMessageBox.
		/// </summary>
		/// <param name="str">The string to show.</param>
		public static void streamMessage(String str) {
			// The same open-document test as commandLineMessage decides the route; with no drawing
			// open, the text goes to a message box instead of being dropped.
			try {
				if (Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument != null
					&& Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.Count > 0) {
					commandLineMessage(str);
				} else {
					infoMessageBox(str);
				}
			}
			catch (System.Exception ex) {
				message(ex);
			}
		}

		/// <summary>
		/// Average of the three vertices, built by adding two of them as vectors to the first and
		/// dividing by 3. For example, (0,0), (3,0) and (0,3) give (1,1).
		/// </summary>
		public static Autodesk.AutoCAD.Geometry.Point2d TriangleCentroid(Autodesk.AutoCAD.Geometry.Point2d p0
			, Autodesk.AutoCAD.Geometry.Point2d p1, Autodesk.AutoCAD.Geometry.Point2d p2) {
			return (p0 + p1.GetAsVector() + p2.GetAsVector()) / 3;
		}

		/// <summary>
		/// Half the cross product of the edges p0→p1 and p0→p2: positive when the vertices run
		/// counterclockwise, negative when clockwise. For example, (0,0), (1,0), (0,1) gives 0.5;
		/// swapping the last two gives −0.5.
		/// </summary>
		public static double TriangleAlgebricArea(Autodesk.AutoCAD.Geometry.Point2d p0
			, Autodesk.AutoCAD.Geometry.Point2d p1, Autodesk.AutoCAD.Geometry.Point2d p2) {
			return ((p1.X - p0.X) * (p2.Y - p0.Y) - ((p2.X - p0.X) * (p1.Y - p0.Y))) / 2;

		}

	}

}
