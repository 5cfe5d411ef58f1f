/*
 * Shows the catalog palette and starts a block insertion when the palette raises
 * BeginBlockInserting. CreateCatalogPalette builds the palette set once, then reapplies its layout
 * and hooks the event on every call. The handler records the block name. It either inserts at once
 * or, when a command is active, cancels that command first and inserts from the CommandCancelled
 * handler. _doInsertion links those two steps.
 */
using System;
using System.Drawing;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Windows;
using AcAp = Autodesk.AutoCAD.ApplicationServices.Application;

namespace prideRa
{
    class CatalogPalette
    {
        /// <summary>
        /// Created on the first CreateCatalogPalette call and reused afterwards; later calls only
        /// show it and lay it out again.
        /// </summary>
        public static PaletteSet psPaletteSet = null;
        public static CatalogPaletteControl psPalette = null;

        public static string CurrentBlockName { get; private set; }

        #region Create Catalog Reader Palette
        public static void CreateCatalogPalette()
        {
            psCursorPartInfo.psCursorInfoOff();

            string palName = "CI Library | Catalog Reader";

            if (psPaletteSet == null)
            {
                psPaletteSet = new PaletteSet("CatalogPalette", new Guid("229E43DB-E76F-48F9-849A-CC8D726DF257"));
                psPaletteSet.Name = palName;
                psPalette = new CatalogPaletteControl();
                psPaletteSet.Add(palName, psPalette);

                Icon dockIcon = Icon.FromHandle(prideRa.Properties.Resources.CatalogReader.GetHicon());
                psPaletteSet.Icon = dockIcon;
            }

            psPaletteSet.Name = palName;
            psPaletteSet.DockEnabled = (DockSides.Left | DockSides.Top | DockSides.Right | DockSides.Bottom);
            psPaletteSet.MinimumSize = new Size(100, 100);
            psPaletteSet.Visible = true;

            if (Properties.Settings.Default.isFirstUse) //default settings - if the settings file has never been saved, dock the palette
            {
                psPaletteSet.Dock = DockSides.Left;
                psPaletteSet.Size = new Size(350, 100);
            }

            // Removing before adding keeps a single subscription however often
            // CreateCatalogPalette runs, so one palette event starts one insertion.
            CatalogPaletteControl.BeginBlockInserting -= BlkPalette_BeginBlockInserting;
            CatalogPaletteControl.BeginBlockInserting += BlkPalette_BeginBlockInserting;
            psCursorPartInfo.psCursorInfoOn();
        }
        #endregion

        #region T to Insert Blocks
        public static void BlkPalette_BeginBlockInserting(object sender, BeginBlockInsertingEventArgs e)
        {
            Document dwg = AcAp.DocumentManager.MdiActiveDocument;
            CurrentBlockName = e.BlockName;

            // CMDACTIVE above zero means a command is running, so it is cancelled before the
            // insert command is queued.
            if (Convert.ToInt32(Application.GetSystemVariable("CMDACTIVE")) > 0)
            {
                dwg.CommandCancelled += Dwg_CommandCancelled;
                _doInsertion = true;
                // The queued string cancels the running command, and the insertion waits for the
                // CommandCancelled event.
                dwg.SendStringToExecute("\x03\x03", false, true, false);
            }
            else
            {
                DoBlockInsert(dwg);
            }
        }

        public static bool _doInsertion;

        public static void Dwg_CommandCancelled(object sender, CommandEventArgs e)
        {
            Document dwg = AcAp.DocumentManager.MdiActiveDocument;

            // The flag means only the cancel requested above triggers an insertion, and the
            // handler unsubscribes itself so later cancels do nothing.
            if (_doInsertion == true)
            {
                dwg.CommandCancelled -= Dwg_CommandCancelled;
                _doInsertion = false;
                DoBlockInsert(dwg);
            }
        }

        public static void DoBlockInsert(Document dwg)
        {
            // The main window gets focus before the command text is sent; the trailing space in
            // the string acts as Enter.
            AcAp.MainWindow.Focus();
            dwg.SendStringToExecute("InsBlk ", true, false, false);
        }
        #endregion
    }

    // Event Definition
    public class BeginBlockInsertingEventArgs : EventArgs
    {
        /// <summary>
        /// Name of the block picked in the palette, copied into CurrentBlockName by the handler.
        /// </summary>
        public string BlockName { get; private set; }

        public BeginBlockInsertingEventArgs(string blkName)
        {
            this.BlockName = blkName;
        }
    }
}
