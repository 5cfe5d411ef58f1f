/*
 * Provides a drop target for the AutoCAD window whose OnDrop ignores every dropped item.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Windows;
using System.Windows.Forms;


public class DragDropTarget : Autodesk.AutoCAD.Windows.DropTarget
{
    public override void OnDrop(DragEventArgs e)
    {
    }
}
