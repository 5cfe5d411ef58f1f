// Stand-in for the Inventor API's transient geometry (points, vectors, matrices, boxes) and its
// object collections, as 010, 019 and 020 call them. Lengths are in database units (cm).
using System;
using System.Collections;
using System.Collections.Generic;

namespace Inventor
{
    /// <summary>Base of the stand-in's collections: 1-based index, enumerable; Add fills it.</summary>
    public abstract class InventorCollection<T> : IEnumerable
    {
        protected readonly List<T> m_items = new List<T>();

        public int Count => m_items.Count;

        public virtual void Add(T item) => m_items.Add(item);

        public IEnumerator GetEnumerator() => m_items.GetEnumerator();

        /// <summary>An index from 1 to Count, or a name that <see cref="NameOf"/> gives; else ArgumentException.</summary>
        protected T Find(object index)
        {
            if (index is int i && i >= 1 && i <= m_items.Count) return m_items[i - 1];
            if (index is string name)
                foreach (T item in m_items)
                    if (NameOf(item) == name) return item;
            throw new ArgumentException("The parameter is incorrect: " + index);
        }

        protected virtual string NameOf(T item) => null;

        internal List<T> Items => m_items;
    }

    public partial class ObjectCollection : InventorCollection<object>
    {
        public object this[int index] => Find(index);
    }

    public partial class NameValueMap
    {
        private readonly List<KeyValuePair<string, object>> m_pairs = new List<KeyValuePair<string, object>>();

        public int Count => m_pairs.Count;

        public void Add(string name, object value) => m_pairs.Add(new KeyValuePair<string, object>(name, value));

        public string get_Name(int index) => m_pairs[index - 1].Key;

        /// <summary>
        /// A name that is not in the map gives null in this stub, unlike Inventor, which raises an
        /// error. Inventor's Value also takes a 1-based index, which this method does not.
        /// </summary>
        public object get_Value(string name) => m_pairs.Find(p => p.Key == name).Value;
    }

    public partial class TransientGeometry
    {
        public Point CreatePoint(double x = 0, double y = 0, double z = 0) => new Point(x, y, z);

        public Point2d CreatePoint2d(double x = 0, double y = 0) => new Point2d(x, y);

        public Vector CreateVector(double x = 0, double y = 0, double z = 0) => new Vector(x, y, z);

        public Vector2d CreateVector2d(double x = 0, double y = 0) => new Vector2d(x, y);

        public Matrix CreateMatrix() => new Matrix();
    }

    public partial class Point
    {
        public Point(double x, double y, double z) { X = x; Y = y; Z = z; }
        public double X { get; set; }
        public double Y { get; set; }
        public double Z { get; set; }
    }

    public partial class Vector
    {
        public Vector(double x, double y, double z) { X = x; Y = y; Z = z; }
        public double X { get; set; }
        public double Y { get; set; }
        public double Z { get; set; }
    }

    public partial class Point2d
    {
        public Point2d(double x, double y) { X = x; Y = y; }
        public double X { get; set; }
        public double Y { get; set; }

        public Vector2d VectorTo(Point2d point) => new Vector2d(point.X - X, point.Y - Y);
    }

    public partial class Vector2d
    {
        public Vector2d(double x, double y) { X = x; Y = y; }
        public double X { get; set; }
        public double Y { get; set; }

        public void Normalize()
        {
            double length = Math.Sqrt(X * X + Y * Y);
            if (length == 0) throw new InvalidOperationException("A zero vector has no direction.");
            X /= length;
            Y /= length;
        }
    }

    public partial class Box2d
    {
        public Box2d(Point2d minPoint, Point2d maxPoint) { MinPoint = minPoint; MaxPoint = maxPoint; }
        public Point2d MinPoint { get; set; }
        public Point2d MaxPoint { get; set; }
    }

    /// <summary>A 4x4 transformation; a point p maps to M * p (column vectors), translation in column 4.</summary>
    public partial class Matrix
    {
        private double[,] m_cells = new double[4, 4];

        public Matrix() { SetToIdentity(); }

        public double get_Cell(int row, int column) => m_cells[row - 1, column - 1];

        public void set_Cell(int row, int column, double value) => m_cells[row - 1, column - 1] = value;

        public void SetToIdentity()
        {
            m_cells = new double[4, 4];
            for (int i = 0; i < 4; i++) m_cells[i, i] = 1;
        }

        public Matrix Copy() => new Matrix { m_cells = (double[,])m_cells.Clone() };

        /// <summary>This becomes matrix * this: the other transformation is applied after this one.</summary>
        public void PreMultiplyBy(Matrix matrix)
        {
            var result = new double[4, 4];
            for (int r = 0; r < 4; r++)
                for (int c = 0; c < 4; c++)
                    for (int k = 0; k < 4; k++)
                        result[r, c] += matrix.m_cells[r, k] * m_cells[k, c];
            m_cells = result;
        }

        /// <summary>Axes in the first three columns, origin in the fourth.</summary>
        public void SetCoordinateSystem(Point origin, Vector xAxis, Vector yAxis, Vector zAxis)
        {
            SetToIdentity();
            double[][] columns = { new[] { xAxis.X, xAxis.Y, xAxis.Z }, new[] { yAxis.X, yAxis.Y, yAxis.Z },
                                   new[] { zAxis.X, zAxis.Y, zAxis.Z }, new[] { origin.X, origin.Y, origin.Z } };
            for (int c = 0; c < 4; c++)
                for (int r = 0; r < 3; r++)
                    m_cells[r, c] = columns[c][r];
        }

        /// <summary>A rotation by angle (radians) about an axis through center.</summary>
        public void SetToRotation(double angle, Vector axis, Point center)
        {
            double length = Math.Sqrt(axis.X * axis.X + axis.Y * axis.Y + axis.Z * axis.Z);
            double x = axis.X / length, y = axis.Y / length, z = axis.Z / length;
            double cos = Math.Cos(angle), sin = Math.Sin(angle), t = 1 - cos;
            double[,] r =
            {
                { t * x * x + cos, t * x * y - sin * z, t * x * z + sin * y },
                { t * x * y + sin * z, t * y * y + cos, t * y * z - sin * x },
                { t * x * z - sin * y, t * y * z + sin * x, t * z * z + cos },
            };
            SetToIdentity();
            double[] c = { center.X, center.Y, center.Z };
            for (int i = 0; i < 3; i++)
            {
                double moved = 0;
                for (int j = 0; j < 3; j++)
                {
                    m_cells[i, j] = r[i, j];
                    moved += r[i, j] * c[j];
                }
                m_cells[i, 3] = c[i] - moved;
            }
        }

        /// <summary>Sets the translation, or adds to it when addTranslation is true.</summary>
        public void SetTranslation(Vector translation, bool addTranslation = false)
        {
            double[] v = { translation.X, translation.Y, translation.Z };
            for (int i = 0; i < 3; i++) m_cells[i, 3] = (addTranslation ? m_cells[i, 3] : 0) + v[i];
        }
    }
}
