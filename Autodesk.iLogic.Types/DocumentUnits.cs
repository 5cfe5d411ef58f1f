/*
 * Keeps coordinates in the document's length units and converts them to Inventor transient
 * geometry in database units only when InDatabaseUnits is read, through the UnitsOfMeasure given
 * at construction. Points, 2D points and vectors store plain X, Y, Z values, while the matrix
 * keeps an Inventor Matrix already in database units and converts only its translation. Direction
 * vectors passed to matrix operations go through Direction and are not converted.
 */
using System;
using Inventor;

namespace Autodesk.iLogic.Types
{
    /// <summary>
    /// Lengths in the document's length units; InDatabaseUnits converts to and from the Inventor object in database units.
    /// </summary>
    public abstract class DocumentUnitsObject
    {
        protected readonly InventorServerObject m_app;
        protected readonly UnitsOfMeasure m_uom;

        protected DocumentUnitsObject(InventorServerObject app, UnitsOfMeasure uom)
        {
            m_app = app;
            m_uom = uom;
        }

        /// <summary>
        /// Converts from the document's current LengthUnits to database length units; FromDatabase
        /// is the exact reverse. Both read LengthUnits on every call, so a later change of document
        /// units affects the values these methods return.
        /// </summary>
        protected double ToDatabase(double length)
        {
            return m_uom.ConvertUnits(length, m_uom.LengthUnits, UnitsTypeEnum.kDatabaseLengthUnits);
        }

        protected double FromDatabase(double length)
        {
            return m_uom.ConvertUnits(length, UnitsTypeEnum.kDatabaseLengthUnits, m_uom.LengthUnits);
        }
    }

    public class DocumentUnitsPoint : DocumentUnitsObject
    {
        public DocumentUnitsPoint(InventorServerObject app, UnitsOfMeasure uom, double x, double y, double z) : base(app, uom)
        {
            X = x; Y = y; Z = z;
        }

        public double X { get; set; }
        public double Y { get; set; }
        public double Z { get; set; }

        public Point InDatabaseUnits
        {
            // Each read builds a new transient point, so changing the returned object never writes
            // back into X, Y or Z.
            get { return m_app.TransientGeometry.CreatePoint(ToDatabase(X), ToDatabase(Y), ToDatabase(Z)); }
            // Replaces all three coordinates from the given point.
            set { X = FromDatabase(value.X); Y = FromDatabase(value.Y); Z = FromDatabase(value.Z); }
        }
    }

    public class DocumentUnitsPoint2d : DocumentUnitsObject
    {
        public DocumentUnitsPoint2d(InventorServerObject app, UnitsOfMeasure uom, double x, double y) : base(app, uom)
        {
            X = x; Y = y;
        }

        public double X { get; set; }
        public double Y { get; set; }

        public Point2d InDatabaseUnits
        {
            get { return m_app.TransientGeometry.CreatePoint2d(ToDatabase(X), ToDatabase(Y)); }
            set { X = FromDatabase(value.X); Y = FromDatabase(value.Y); }
        }
    }

    public class DocumentUnitsVector : DocumentUnitsObject
    {
        public DocumentUnitsVector(InventorServerObject app, UnitsOfMeasure uom, double x, double y, double z) : base(app, uom)
        {
            X = x; Y = y; Z = z;
        }

        public double X { get; set; }
        public double Y { get; set; }
        public double Z { get; set; }

        public Vector InDatabaseUnits
        {
            get { return m_app.TransientGeometry.CreateVector(ToDatabase(X), ToDatabase(Y), ToDatabase(Z)); }
            set { X = FromDatabase(value.X); Y = FromDatabase(value.Y); Z = FromDatabase(value.Z); }
        }

        public DocumentUnitsVector Copy()
        {
            return new DocumentUnitsVector(m_app, m_uom, X, Y, Z);
        }

        public void Normalize()
        {
            // Example: (3, 4, 0) has length 5 and becomes (0.6, 0.8, 0). A zero-length vector
            // divides 0 by 0 and leaves every component NaN.
            double length = Math.Sqrt(X * X + Y * Y + Z * Z);
            X /= length; Y /= length; Z /= length;
        }

        public DocumentUnitsVector CrossProduct(DocumentUnitsVector vector)
        {
            // Returns a new vector with this vector's app and units, and neither input is changed.
            // Example: (1, 0, 0) × (0, 1, 0) gives (0, 0, 1).
            return new DocumentUnitsVector(m_app, m_uom, Y * vector.Z - Z * vector.Y, Z * vector.X - X * vector.Z, X * vector.Y - Y * vector.X);
        }

        /// <summary>
        /// The direction alone, not converted: axes of a coordinate system and rotations take it so.
        /// </summary>
        internal Vector Direction
        {
            // A scaled direction points the same way, so no unit conversion is applied here.
            get { return m_app.TransientGeometry.CreateVector(X, Y, Z); }
        }
    }

    public class DocumentUnitsVector2d : DocumentUnitsObject
    {
        public DocumentUnitsVector2d(InventorServerObject app, UnitsOfMeasure uom, double x, double y) : base(app, uom)
        {
            X = x; Y = y;
        }

        public double X { get; set; }
        public double Y { get; set; }

        public Vector2d InDatabaseUnits
        {
            get { return m_app.TransientGeometry.CreateVector2d(ToDatabase(X), ToDatabase(Y)); }
            set { X = FromDatabase(value.X); Y = FromDatabase(value.Y); }
        }
    }

    /// <summary>
    /// A transformation whose translation is in document units.
    /// </summary>
    public class DocumentUnitsMatrix : DocumentUnitsObject
    {
        /// <summary>
        /// Always held in database units, so PreMultiplyBy can combine two matrices directly.
        /// </summary>
        private Matrix m_matrix;

        public DocumentUnitsMatrix(InventorServerObject app, UnitsOfMeasure uom) : base(app, uom)
        {
            m_matrix = app.TransientGeometry.CreateMatrix();
        }

        /// <summary>
        /// The 16 cells row by row; the translation (the fourth column) in document units.
        /// </summary>
        public DocumentUnitsMatrix(InventorServerObject app, UnitsOfMeasure uom, params double[] cells) : this(app, uom)
        {
            // Cells are filled row by row into the 1-based Cell(row, column). Cells past 16 are
            // ignored, and missing ones keep the values CreateMatrix gave. Only i = 3, 7 and 11
            // (column 4 of rows 1 to 3, the translation) are converted. For example, i = 7 goes to
            // row 2, column 4, while i = 15 (row 4, column 4) is stored as given.
            for (int i = 0; i < cells.Length && i < 16; i++)
                m_matrix.set_Cell(i / 4 + 1, i % 4 + 1, (i % 4 == 3 && i < 12) ? ToDatabase(cells[i]) : cells[i]);
        }

        public Matrix InDatabaseUnits
        {
            // Both directions copy, so no caller shares the held matrix.
            get { return m_matrix.Copy(); }
            set { m_matrix = value.Copy(); }
        }

        public void SetCoordinateSystem(DocumentUnitsPoint origin, DocumentUnitsVector xAxis, DocumentUnitsVector yAxis, DocumentUnitsVector zAxis)
        {
            // The origin is converted to database units; the axes pass through unconverted.
            m_matrix.SetCoordinateSystem(origin.InDatabaseUnits, xAxis.Direction, yAxis.Direction, zAxis.Direction);
        }

        public void SetToRotation(double angle, DocumentUnitsVector axis, DocumentUnitsPoint center)
        {
            // The axis is taken as an unconverted direction, and the centre is converted to
            // database units.
            m_matrix.SetToRotation(angle, axis.Direction, center.InDatabaseUnits);
        }

        public void PreMultiplyBy(DocumentUnitsMatrix matrix)
        {
            m_matrix.PreMultiplyBy(matrix.m_matrix);
        }

        public void SetTranslation(DocumentUnitsVector translation, bool addTranslation)
        {
            // The translation is converted to database units; addTranslation is passed through to
            // the Inventor matrix.
            m_matrix.SetTranslation(translation.InDatabaseUnits, addTranslation);
        }
    }
}
