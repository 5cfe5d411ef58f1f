/*
 * Creates iLogic point, vector and matrix values tied to one document's units of measure, each
 * built with the stored application object and the document's UnitsOfMeasure. Point can resolve a
 * named work point or vertex, optionally inside a component, and Matrix can resolve a named UCS
 * and wrap its transformation. The overloads without a component pass null to the component-aware
 * ones. Two further Matrix overloads build a perpendicular, normalized frame from an origin and
 * two direction vectors.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using Inventor;

namespace Autodesk.iLogic.Runtime
{
    /// <summary>
    /// Holds the document and application given at construction. Each factory method reads
    /// UnitsOfMeasure from the document when it is called.
    /// </summary>
    public class Geometry : Autodesk.iLogic.Interfaces.IGeometry
    {
        private Inventor.Document m_doc;
        private Inventor.InventorServerObject m_app;

        public Geometry(Inventor.Document doc, Inventor.InventorServerObject app)
        {
            this.m_doc = doc;
            this.m_app = app;
        }

        #region IGeometry methods

        public Autodesk.iLogic.Types.DocumentUnitsPoint Point(double x, double y, double z)
        {
            return new Autodesk.iLogic.Types.DocumentUnitsPoint(this.m_app, this.m_doc.UnitsOfMeasure, x, y, z);
        }

        public Autodesk.iLogic.Types.DocumentUnitsPoint Point(string entityName)
        {
            return Point(null, entityName);
        }

        /// <summary>
        /// Looks up entityName through AssemblyUtil.FindEntity and accepts work points and
        /// vertices, either directly or as proxies. Any other entity type throws ArgumentException
        /// naming the entity together with the component, or the document when component is null.
        /// </summary>
        public Autodesk.iLogic.Types.DocumentUnitsPoint Point(Autodesk.iLogic.Types.ComponentArgument component, string entityName)
        {
            Inventor.Point pointFromEntity = null;
            object entity = AssemblyUtil.FindEntity(m_doc, component, entityName, "Geometry.Point");

            Inventor.ObjectTypeEnum type = global::iLogic.CadObjectUtil.GetObjectType(entity);
            if (type == Inventor.ObjectTypeEnum.kWorkPointObject)
            {
                pointFromEntity = (entity as Inventor.WorkPoint).Point;
            }
            else if (type == ObjectTypeEnum.kWorkPointProxyObject)
            {
                pointFromEntity = (entity as Inventor.WorkPointProxy).Point;
            }
            else if (type == Inventor.ObjectTypeEnum.kVertexObject)
            {
                pointFromEntity = (entity as Inventor.Vertex).Point;
            }
            else if (type == ObjectTypeEnum.kVertexProxyObject)
            {
                pointFromEntity = (entity as Inventor.VertexProxy).Point;
            }
            else
            {
                // The cast to object makes this a reference comparison, so any == or != overloads
                // on ComponentArgument are not used.
                string componentName = (object)component != null
                    ? Autodesk.iLogic.Types.ComponentArgument.GetDisplayName(component)
                    : m_doc.DisplayName;

                throw new ArgumentException(
                    string.Format(
                        CultureInfo.CurrentCulture,
                        Resources.ExceptionMsgs.WorkPointOrNamedEntityNotFound,
                        "Geometry.Point",
                        entityName,
                        componentName));
            }

            // Creates the point at 0,0,0 in document units, then overwrites it through
            // InDatabaseUnits. The entity's coordinates are therefore taken as database values,
            // not document units.
            return new Autodesk.iLogic.Types.DocumentUnitsPoint(this.m_app, this.m_doc.UnitsOfMeasure, 0, 0, 0) { InDatabaseUnits = pointFromEntity };
        }

        public Autodesk.iLogic.Types.DocumentUnitsVector Vector(double x, double y, double z)
        {
            return new Autodesk.iLogic.Types.DocumentUnitsVector(this.m_app, this.m_doc.UnitsOfMeasure, x, y, z);
        }

        public Autodesk.iLogic.Types.DocumentUnitsMatrix Matrix()
        {
            return new Autodesk.iLogic.Types.DocumentUnitsMatrix(m_app, m_doc.UnitsOfMeasure);
        }

        public Autodesk.iLogic.Types.DocumentUnitsMatrix Matrix(params double[] cells)
        {
            return new Autodesk.iLogic.Types.DocumentUnitsMatrix(this.m_app, this.m_doc.UnitsOfMeasure, cells);
        }

        // Geometry and Matrix named ucs in part
        public Autodesk.iLogic.Types.DocumentUnitsMatrix Matrix(string ucsName)
        {
            return Matrix(null, ucsName);
        }

        public Autodesk.iLogic.Types.DocumentUnitsMatrix Matrix(Autodesk.iLogic.Types.ComponentArgument component, string ucsName)
        {
            var ucsInComponent = InventorEntities.UcsFinder.GetUcs(m_doc, component, ucsName, "Geometry.Matrix");

            return Matrix(ucsInComponent);
        }

        // Geometry and Matrix computed from inventor points
        public Autodesk.iLogic.Types.DocumentUnitsMatrix Matrix(Autodesk.iLogic.Types.DocumentUnitsPoint originPt, Autodesk.iLogic.Types.DocumentUnitsVector xDirection, Autodesk.iLogic.Types.DocumentUnitsVector yDirection)
        {
            // x is normalized, z = x × y is perpendicular to both inputs, and y is recomputed as z
            // × x, so it is perpendicular to x while staying in the plane of the given x and y.
            // Example: x (1,0,0) and y (1,1,0) give z (0,0,1) and y (0,1,0).
            var xDir = xDirection.Copy();
            var yDir = yDirection.Copy();
            xDir.Normalize();
            var zDir = xDir.CrossProduct(yDir);
            yDir = zDir.CrossProduct(xDir);
            yDir.Normalize();
            zDir.Normalize();
            var matrix = new Autodesk.iLogic.Types.DocumentUnitsMatrix(this.m_app, this.m_doc.UnitsOfMeasure);
            matrix.SetCoordinateSystem(originPt, xDir, yDir, zDir);

            return matrix;
        }

        public Autodesk.iLogic.Types.DocumentUnitsMatrix Matrix(Autodesk.iLogic.Types.DocumentUnitsPoint originPt, Autodesk.iLogic.Types.DocumentUnitsVector xDirection, Autodesk.iLogic.Types.DocumentUnitsVector zDirection, double rotationAngle)
        {
            // Here z is the given direction. y = z × x, and then z is rebuilt as x × y, so all
            // three axes are mutually perpendicular even when the given x and z were not.
            var xDir = xDirection.Copy();
            var zDir = zDirection.Copy();
            xDir.Normalize();
            var yDir = zDir.CrossProduct(xDir);
            zDir = xDir.CrossProduct(yDir);
            yDir.Normalize();
            zDir.Normalize();
            // The frame is first built at the origin, so the rotation about zDir through that
            // origin turns the axes without moving them. originPt is applied afterwards as the
            // translation.
            var origPt = new Autodesk.iLogic.Types.DocumentUnitsPoint(this.m_app, this.m_doc.UnitsOfMeasure, 0, 0, 0);
            var matrix = new Autodesk.iLogic.Types.DocumentUnitsMatrix(m_app, m_doc.UnitsOfMeasure);
            matrix.SetCoordinateSystem(origPt, xDir, yDir, zDir);
            var rotationMatrix = new Autodesk.iLogic.Types.DocumentUnitsMatrix(this.m_app, this.m_doc.UnitsOfMeasure);
            rotationMatrix.SetToRotation(rotationAngle, zDir, origPt);
            // Pre-multiplying by the rotation turns the frame's axes about zDir by rotationAngle.
            matrix.PreMultiplyBy(rotationMatrix);
            var translateTo = new Autodesk.iLogic.Types.DocumentUnitsVector(this.m_app, this.m_doc.UnitsOfMeasure, originPt.X, originPt.Y, originPt.Z);
            // Setting the translation last places the rotated frame at originPt. The vector is
            // built from originPt's X, Y and Z.
            matrix.SetTranslation(translateTo, false);

            return matrix;
        }

        // Until we introduce a Matrix that can copy its contents we must just 
        // create a small wrapper here. 
        private Autodesk.iLogic.Types.DocumentUnitsMatrix Matrix(InventorEntities.UcsInComponent ucsInComponent)
        {
            var matrix = new Autodesk.iLogic.Types.DocumentUnitsMatrix(this.m_app, this.m_doc.UnitsOfMeasure);

            var transform = ucsInComponent.Transformation;
            // If the UCS has no transformation, the newly constructed matrix is returned
            // unchanged.
            if (transform != null)
            {
                matrix.InDatabaseUnits = transform;
            }
            return matrix;
        }

        public Autodesk.iLogic.Types.DocumentUnitsPoint2d Point2d(double x, double y)
        {
            return new Autodesk.iLogic.Types.DocumentUnitsPoint2d(this.m_app, this.m_doc.UnitsOfMeasure, x, y);
        }

        /// <summary>
        /// Each row of points becomes one 2D point. A null array gives an empty list, and a second
        /// dimension of any length other than 2 throws ArgumentException.
        /// </summary>
        public IList<Autodesk.iLogic.Types.DocumentUnitsPoint2d> Point2dList(double[,] points)
        {
            var pointList2d = new List<Autodesk.iLogic.Types.DocumentUnitsPoint2d>();

            if (points != null)
            {
                if (points.GetLength(1) != 2)
                {
                    throw new System.ArgumentException(Resources.ExceptionMsgs.LeastSignificantDimensionMustBeTwo);
                }

                double[] point = new double[2];
                // Walks each dimension from its lower to its upper bound instead of from 0, so
                // arrays with non-zero lower bounds are read fully. The point buffer is reused,
                // and each row overwrites both entries before they are used.
                for (int ii = points.GetLowerBound(0); ii <= points.GetUpperBound(0); ii++)
                {
                    int idx = 0;
                    for (int jj = points.GetLowerBound(1); jj <= points.GetUpperBound(1); jj++)
                    {
                        point[idx++] = points[ii, jj];
                    }
                    pointList2d.Add(new Autodesk.iLogic.Types.DocumentUnitsPoint2d(this.m_app, this.m_doc.UnitsOfMeasure, point[0], point[1]));
                }
            }
            return pointList2d;
        }

        public Autodesk.iLogic.Types.DocumentUnitsVector2d Vector2d(double x, double y)
        {
            return new Autodesk.iLogic.Types.DocumentUnitsVector2d(this.m_app, this.m_doc.UnitsOfMeasure, x, y);
        }

        #endregion
    }
}
