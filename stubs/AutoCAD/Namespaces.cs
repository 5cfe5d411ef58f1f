// Stand-in for AutoCAD's .NET API: namespaces that the plug-ins import but take nothing from.
// A namespace exists for a caller only if it holds a type, so each gets one empty marker.
namespace Autodesk.AutoCAD.ApplicationServices.Globalization { public static class NamespaceMarker { } }
namespace Autodesk.AutoCAD.GraphicsSystem { public static class NamespaceMarker { } }
namespace Autodesk.AutoCAD.DynamicBlockReferenceProperty { public static class NamespaceMarker { } }
namespace Autodesk.AutoCAD.DatabaseServices.Filters { public static class NamespaceMarker { } }
namespace Autodesk.AutoCAD.PlottingServices { public static class NamespaceMarker { } }
namespace Autodesk.AutoCAD.LayerManager { public static class NamespaceMarker { } }
namespace Autodesk.AutoCAD.Ribbon { public static class NamespaceMarker { } }
namespace Autodesk.AutoCAD.Interop.Common { public static class NamespaceMarker { } }
namespace Autodesk.Windows { public static class NamespaceMarker { } }
