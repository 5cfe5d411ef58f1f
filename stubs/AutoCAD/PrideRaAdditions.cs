// Stand-in for AutoCAD's .NET API: members that 012_prideRa calls and the rest of the stand-in lacks
// (PlanarEntity, WorldGeometry, ObjectIdCollection.Add of an array, RXObject.CopyFrom on a
// transaction, ShowModelessDialog with a window handle, SubDMesh from a solid).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace Autodesk.AutoCAD.Geometry
{
    /// <summary>The plane-like surfaces; here a plane seen through its base type.</summary>
    public class PlanarEntity
    {
        internal Plane Plane;
        public static explicit operator PlanarEntity(Plane plane) => new PlanarEntity { Plane = plane };
    }

    public static class PlanarEntityExtensions
    {
        public static Point2d Convert2d(this Point3d point, PlanarEntity planarEntity) => point.Convert2d(planarEntity.Plane);
        public static double AngleOnPlane(this Vector3d vector, PlanarEntity planarEntity) => vector.AngleOnPlane(planarEntity.Plane);
    }
}

namespace Autodesk.AutoCAD.GraphicsInterface
{
    /// <summary>The geometry of a world draw, as the draw hands it out.</summary>
    public class WorldGeometry
    {
        readonly Geometry geometry;
        WorldGeometry(Geometry geometry) { this.geometry = geometry; }
        public static implicit operator WorldGeometry(Geometry geometry) => geometry == null ? null : new WorldGeometry(geometry);
        public bool Draw(Drawable d) => geometry.Draw(d);
    }
}

namespace Autodesk.AutoCAD.DatabaseServices
{
    public static class IdCollectionAndTransactionExtensions
    {
        public static void Add(this ObjectIdCollection ids, ObjectId[] values) { foreach (var id in values) ids.Add(id); }
        /// <summary>RXObject.CopyFrom as a transaction has it: a transaction takes nothing from an entity.</summary>
        public static void CopyFrom(this Transaction tr, DBObject source) { }
    }
}

namespace Autodesk.AutoCAD.ApplicationServices
{
    public static class ModelessDialogExtensions
    {
        extension(Application)
        {
            public static void ShowModelessDialog(IntPtr owner, Form form, bool persist) => Application.ShowModelessDialog(null, form, persist);
        }
    }
}

namespace Autodesk.AutoCAD.DatabaseServices
{
    public class Int32Collection : System.Collections.ObjectModel.Collection<int> { }

    public class MeshFaceterData
    {
        public int FaceterMeshType { get; set; }
        public double FaceterMaxEdgeLength { get; set; }
        public int FaceterGridRatio { get; set; }
        public double FaceterDevSurface { get; set; }
        public double FaceterDevNormal { get; set; }
        public short FaceterMaxGrid { get; set; }
        public double FaceterMinUGrid { get; set; }
        public double FaceterMinVGrid { get; set; }
    }

    /// <summary>The vertices of a mesh, and its faces as counts followed by vertex indices.</summary>
    public class MeshDataCollection
    {
        public Point3dCollection VertexArray { get; } = new Point3dCollection();
        public Int32Collection FaceArray { get; } = new Int32Collection();
        public Int32Collection SmoothLevel { get; } = new Int32Collection();
    }

    /// <summary>A subdivision mesh: the faces of a solid, made from its base polygon and its height.</summary>
    public class SubDMesh : Entity
    {
        internal List<Point3d> Vertices = new List<Point3d>();
        internal List<int> Faces = new List<int>();
        public static MeshDataCollection GetObjectMesh(Solid3d solid, MeshFaceterData faceterData)
        {
            var data = new MeshDataCollection();
            int n = solid.Base.Count;
            foreach (var p in solid.Base) data.VertexArray.Add(p);
            foreach (var p in solid.Base) data.VertexArray.Add(p + solid.Height);
            data.FaceArray.Add(n); for (int i = n - 1; i >= 0; i--) data.FaceArray.Add(i);
            data.FaceArray.Add(n); for (int i = 0; i < n; i++) data.FaceArray.Add(n + i);
            for (int i = 0; i < n; i++) { data.FaceArray.Add(4); data.FaceArray.Add(i); data.FaceArray.Add((i + 1) % n); data.FaceArray.Add(n + (i + 1) % n); data.FaceArray.Add(n + i); }
            return data;
        }
        public void SetSubDMesh(Point3dCollection vertexArray, Int32Collection indexArray, int smoothLevel)
        {
            Vertices = vertexArray.Cast<Point3d>().ToList(); Faces = indexArray.ToList(); SmoothLevel = smoothLevel;
        }
        public int SmoothLevel { get; private set; }
        public int NumberOfVertices => Vertices.Count;
        public int NumberOfFaces { get { int count = 0; for (int i = 0; i < Faces.Count; i += Faces[i] + 1) count++; return count; } }
        internal override IEnumerable<Point3d> Points() => Vertices;
        public override void TransformBy(Matrix3d m) { Vertices = Vertices.Select(p => p.TransformBy(m)).ToList(); }
    }
}
