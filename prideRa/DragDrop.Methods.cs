/*
 * Opens the single palette that hosts DragDropControl, creating it on first use and keeping it in
 * static fields so later calls reuse the same window. Each call resets size and position, shows
 * the palette and puts the caret at the end of the part-number box. The cursor part info is
 * switched off while this happens and back on afterwards.
 */
using System;
using Autodesk.AutoCAD.Windows;
using System.Drawing;

namespace prideRa
{
    internal class DragDrop
    {
        public static PaletteSet psPaletteSet;
        public static DragDropControl psPalette;

        public static void DragDropMethod()
        {
            psCursorPartInfo.psCursorInfoOff();
            if (psPaletteSet == null)
            {
                // A fixed Guid lets AutoCAD keep this palette's saved state between sessions.
                psPaletteSet = new("Drag and Drop", new Guid("BB630092-E1A3-49D8-A0C0-410750E797F6"));

                string name = string.Format("{0} | Part #", psCommon.Methods.psName);
                psPaletteSet.Name = name;

                psPalette = new DragDropControl();
                psPaletteSet.Add(name, psPalette);
                psPaletteSet.Size = new Size(400, 400);

                psPaletteSet.Visible = true;

                psPaletteSet.StateChanged += psPaletteSet_StateChanged;
            }

            psPaletteSet.Size = new Size(400, 400);
            psPaletteSet.SetLocation(new Point(500,100));
            psPaletteSet.Visible = true;
            psPalette.txtPartNumber.Focus();
            psPalette.txtPartNumber.Select(psPalette.txtPartNumber.Text.Length, 0);
            // Added on every call; the handler removes itself after the first move and then allows
            // docking on all four sides.
            psPaletteSet.PaletteSetMoved += new PaletteSetMoveEventHandler(psPaletteSet_Moved);
            
            psCursorPartInfo.psCursorInfoOn();

            if (psPaletteSet != null)
            {
                psPaletteSet.Name = string.Format("{0} | Part #", psCommon.Methods.psName);
            }
        }

        private static void psPaletteSet_StateChanged(object sender, PaletteSetStateEventArgs e)
        {
            // Each time the palette is shown again, the box and the list are reloaded from the
            // stored part numbers.
            if (e.NewState == StateEventIndex.Show)
            {
                psPalette.UpdatePartNumberTextBox();
                psPalette.UpdatePartNumbersListBox();
            }
        }
        public static void psPaletteSet_Moved(object sender, PaletteSetMoveEventArgs e)
        {
            PaletteSet palSet = sender as PaletteSet;               // get plaette
            (sender as PaletteSet).PaletteSetMoved -= psPaletteSet_Moved;  // remove the event handler, avoid the infinite loop
            palSet.DockEnabled = DockSides.Left | DockSides.Right | DockSides.Top | DockSides.Bottom;
        }
    }
}
