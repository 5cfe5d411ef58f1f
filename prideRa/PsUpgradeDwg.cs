/*
 * Upgrades project-symbol block inserts in the active drawing by reinserting each chosen symbol
 * through the catalog and erasing the original once a replacement exists. The method fills the
 * static fields of insertPn from each symbol's stored data, has the catalog reader control look up
 * the part, and then calls insertPnForPsUpgrade. All reinserts run inside one transaction while
 * the conversion layer is current. The original current layer is restored before the commit. The
 * catalog palette must exist before the loop, because its reader control does the part lookup.
 */
using System;
using System.Data.SQLite;
using System.Threading;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Runtime;
using EnterpriseManagerControl.v8;
using Microsoft.Win32;
using psAcCommon;
using Autodesk.AutoCAD.Windows;
using psCommon;
using Common;

namespace prideRa
{
    class PsUpgradeDwg
    {
        /// <summary>
        /// Read once, when the class is first used. When true, the first selection prompts the user
        /// instead of collecting every project-symbol insert silently.
        /// </summary>
        public static bool dev = registry.pmDebugMessagesValueGet();
        public static int activeManufIndex = -1;
        /// <summary>
        /// Set to true at the start of each run and cleared at the end of it.
        /// </summary>
        public static bool runPsUpgradeDWG = false;

        public static void psUpgradeDwgMethod()
        {
            string[] activeManufacturesCode = psCommon.Methods.getActiveManufactureCode();
            int activeManufacturesIndex = oemPnForm.indexActiveManuf;
            
            bool psUpgradeDWG = Common.Windows.Is64BitOperatingSystem;
             
            runPsUpgradeDWG = true;
            // The palette is created but kept hidden, so that catalogReaderControl1 exists for the
            // SearchForParts calls in the loop without showing the palette.
            if (prideRa.CatalogPaletteControl.catalogReaderControl1 == null)
            {
                prideRa.CatalogPalette.CreateCatalogPalette();
                prideRa.CatalogPalette.psPaletteSet.Visible = false;
            }
             
            ObjectIdCollection ssAllSymbols;
            // This first set only decides whether the upgrade continues. The symbols actually
            // processed come from the second prompt below.
            if (dev)
                ssAllSymbols = psAcCommon.Selection.ssGetPsInsertsOrAll("Select ProjectSymbols to upgrade: ");
            else
                ssAllSymbols = psAcCommon.Selection.ssGetAllPsInserts();
            if (ssAllSymbols != null)
            {
                if (ssAllSymbols.Count > 0)
                {
                    ObjectIdCollection ssSymbols = psAcCommon.Selection.ssGetPsInserts("Select ProjectSymbols to upgrade: ");
                    if (ssSymbols.Count > 0)
                    {
                        var docCollection = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager;
                        var curDoc = docCollection.MdiActiveDocument;
                        var acCurDb = curDoc.Database;
                        var progress = new ProgressMeter();

                        // The meter limit equals the selection count, so each loop pass advances
                        // it by one step.
                        int ssSymbolsLenght = ssSymbols.Count;
                        progress.Start("Updating blocks");
                        progress.SetLimit(ssSymbolsLenght);

                        using (var myT = curDoc.TransactionManager.StartTransaction())
                        {
                            // Open the LayerTable
                            var lt = myT.GetObject(acCurDb.LayerTableId, OpenMode.ForRead) as LayerTable;

                            // Get currente cad Layer
                            var currentLayThis = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("clayer").ToString();

                            // THIS IS THE LAYER WHERE THE PLC WILL MOVE THE BLOCKS
                            string thisLayer = "PM_CONVERTED";

                            // The layer table was opened for read, so it is upgraded to write only
                            // when the layer has to be added.
                            if (!lt.Has(thisLayer))
                            {
                                using (var ltr = new LayerTableRecord())
                                {
                                    ltr.Name = thisLayer;
                                    lt.UpgradeOpen();
                                    lt.Add(ltr);

                                    myT.AddNewlyCreatedDBObject(ltr, true);
                                }
                            }

                            // This runs for an existing layer or one just added. The layer is
                            // thawed first because AutoCAD does not accept a frozen layer as the
                            // current layer.
                            if (lt.Has(thisLayer))
                            {
                                var ltr = myT.GetObject(lt[thisLayer], OpenMode.ForWrite) as LayerTableRecord;
                                ltr.IsFrozen = false;
                                // The conversion layer stays current for the whole loop. The layer
                                // name read from clayer earlier is used to switch back afterwards.
                                acCurDb.Clayer = lt[thisLayer];
                            }

                            // Step through the Symbol collection
                            foreach (ObjectId acBlkRefId in ssSymbols)
                            {
                                // The short sleep and DoEvents let the progress meter repaint and
                                // window messages get handled during a long selection.
                                Thread.Sleep(1);
                                progress.MeterProgress();
                                System.Windows.Forms.Application.DoEvents();

                                // This default instance is replaced only when the entity is
                                // recognised as a project symbol.
                                psAcCommon.psSymbol currentSSymbol = new psAcCommon.psSymbol();
                                // Any exception for one symbol is swallowed by the empty catch,
                                // and the loop moves on to the next one. The transaction is still
                                // committed with whatever the other symbols changed.
                                try
                                {
                                    Entity currentSSymbolEnt = myT.GetObject(acBlkRefId, OpenMode.ForWrite) as Entity;
                                    if (currentSSymbolEnt != null && psAcCommon.Methods.isThisAProjectSymbol(currentSSymbolEnt.Id))
                                    {
                                        currentSSymbol = psAcCommon.getPsSymbolMethods.getPsSymbol(currentSSymbolEnt.Id, null, false);
                                    }

                                    if (currentSSymbol != null)
                                    {
                                        if (!currentSSymbolEnt.ObjectId.IsNull)
                                        {
                                            // insertPn holds its input in static fields, so every
                                            // field is overwritten for each symbol.
                                            // Cross-reference values are cleared so that none
                                            // carry over from the previous symbol, and a missing
                                            // tag becomes ".".
                                            insertPn.crossRefValues = null;
                                            insertPn.fPartNum = currentSSymbol.partNumber;
                                            insertPn.fCatalogCode = currentSSymbol.catalogCode;
                                            insertPn.fOptions = currentSSymbol.options;
                                            insertPn.rotationBasePoint = currentSSymbol.position;
                                            insertPn.rotationAngle = currentSSymbol.rotation;
                                            insertPn.t1 = currentSSymbol.tag1 != null ? currentSSymbol.tag1 : ".";
                                            insertPn.t2 = currentSSymbol.tag2 != null ? currentSSymbol.tag2 : ".";
                                            insertPn.t3 = currentSSymbol.tag3 != null ? currentSSymbol.tag3 : ".";
                                            insertPn.t4 = currentSSymbol.tag4 != null ? currentSSymbol.tag4 : ".";
                                            insertPn.t5 = currentSSymbol.tag5 != null ? currentSSymbol.tag5 : ".";
                                      
                                            // Only symbols whose part number and catalog code both
                                            // pass valid.str are reinserted. Any other symbol is
                                            // left as it is.
                                            if (valid.str(insertPn.fPartNum) && valid.str(insertPn.fCatalogCode))
                                            {
                                                // Removed before it is added, so one pick inserts once.
                                                prideRa.CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged -= prideRa.CatalogPaletteControl.MfcInformationDataChanged;
                                                prideRa.CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += new EventHandler<CatalogReaderControl.MfcInformationDataChangedEventArgs>(prideRa.CatalogPaletteControl.MfcInformationDataChanged);

                                                // The lookup key is the symbol's enterprise code,
                                                // catalog code and part number. Name, version,
                                                // description and ID are set to blank or zero.
                                                ManufactureInformation manufacture = new ManufactureInformation();
                                                manufacture.Code = currentSSymbol.enterpriseCode;
                                                manufacture.CatalogInfo.Code = currentSSymbol.catalogCode;
                                                manufacture.CatalogInfo.Name = "";
                                                manufacture.CatalogInfo.Version = "";

                                                manufacture.PartInformation.ID = 0;
                                                manufacture.PartInformation.Name = currentSSymbol.partNumber;
                                                manufacture.PartInformation.Description = "";
                                              
                                                // When the part is not found, the symbol is skipped
                                                // and its original insert stays in the drawing.
                                                if (!prideRa.CatalogPaletteControl.catalogReaderControl1.SearchForParts(manufacture, false))
                                                    continue;

                                                // The block data is reloaded from the XML file after
                                                // the search and converted with XMLFileToCrossRef
                                                // before the reinsert uses it.
                                                prideRa.CatalogPaletteControl.ReadXMLFile();
                                                prideRa.CatalogPaletteControl.blockData = prideRa.CatalogPaletteControl.XMLFileToCrossRef(prideRa.CatalogPaletteControl.blockData);

                                                insertPn.repeat = false;
                                                insertPn.skipInserting = true;
                                                insertPn.skipRotating = true;
                                                // The original insert's id and the whole selection
                                                // are passed in, together with the flags set just
                                                // above.
                                                insertPn.insertPnForPsUpgrade(acBlkRefId, ssSymbols, true);
                                                // A non-null brPnId is the only signal that a
                                                // replacement was made. Only then is the original
                                                // erased.
                                                if (!insertPn.brPnId.IsNull)
                                                {
                                                    currentSSymbolEnt.UpgradeOpen();
                                                    currentSSymbolEnt.Erase();
                                                }
                                            }
                                        }
                                    }
                                }
                                catch
                                {
                                }
                            }

                            // The earlier current layer is restored only if it is still in the
                            // table. Otherwise the conversion layer stays current.
                            if (lt.Has(currentLayThis))
                            {
                                acCurDb.Clayer = lt[currentLayThis];
                            }

                            // A single commit covers the new layer, the layer switch and every
                            // erasure.
                            myT.Commit();
                        }
                        progress.Stop();
                    }
                    // The flag and the tags handed to the reinserts are cleared only when at least
                    // one insert exists; an early return from the first selection leaves them set,
                    // and an exception escaping the transaction also leaves them set.
                    runPsUpgradeDWG = false;
                    insertPn.t1 = insertPn.t2 = insertPn.t3 = insertPn.t4 = insertPn.t5 = null;
                }
            }
        }
    }
}
