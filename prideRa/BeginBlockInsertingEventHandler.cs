/*
 * Declares the handler signature for an event that carries a sender and
 * BeginBlockInsertingEventArgs.
 */
using Autodesk.AutoCAD.BoundaryRepresentation;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.DatabaseServices;
using prideRa;

namespace prideRa
{
    public delegate void BeginBlockInsertingEventHandler(object sender, BeginBlockInsertingEventArgs e);
}
