/*
 * Asks for a symbol name and places that symbol through insertPn.insertPnGuts, then optionally
 * explodes the placed reference. The block definition must exist under the entered name or under
 * its "-3" variant, and the attribute values are read from the definition with the entered name.
 * The block name passed for placement comes from the stored placement option: the plain name for
 * 2D, the "-3" name for 3D, and a "pb_" prefix otherwise. Settings are handed to insertPn through
 * its static fields, so they are reset or set before insertPnGuts is called.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Runtime;
using System;
using System.Collections.Concurrent;
using System.ComponentModel;
using System.Linq;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Windows;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Interop;
using Autodesk.AutoCAD.Interop.Common;
using Autodesk.AutoCAD.Geometry;
using System.Windows.Forms;
using Autodesk.AutoCAD.BoundaryRepresentation;
using System.Windows;
using acadApp = Autodesk.AutoCAD.ApplicationServices.Application;

using System.Security.Cryptography;
using Microsoft.Win32;
using blockTools;
using layerTools;
using aCommon;
using psAcCommon;

using static Common.StringLib;
using Common;

using acBReptr = Autodesk.AutoCAD.BoundaryRepresentation.Brep;
using acBRS = Autodesk.AutoCAD.BoundaryRepresentation.BrepBRepServices;
using selectionSetTools;
using acRib = Autodesk.AutoCAD.Ribbon;
using dordeLin;
using Common.Numbers;

using datetime = System.DateTime;
using psCommon;
using scaleTools;
using Autodesk.AutoCAD.ApplicationServices.Globalization;

namespace prideRa
{
    public class Ppn
    {
       
        
        public static void ppnMethod() {

        // Keeps the current ORTHOMODE value in a static field of CatalogPaletteControl before any
        // prompt runs.
        CatalogPaletteControl.UserOrtho = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("ORTHOMODE");

        // Clears the part number and catalog code held statically on insertPn, so that values from
        // an earlier run are not present during this one.
        insertPn.fPartNum = null;
        insertPn.fCatalogCode = null;
        PromptStringOptions buildString = new PromptStringOptions("Enter Symbol name: ");
        // With spaces disallowed, a space ends the input the way Enter does, so a symbol name
        // cannot contain one.
        buildString.AllowSpaces = false;
        PromptResult buildKey = acadApp.DocumentManager.MdiActiveDocument.Editor.GetString(buildString);

        if (buildKey.Status== PromptStatus.OK) {
            string partNum = buildKey.StringResult;
            // For example, the entered name "ABC" gives "ABC-3".
            string partNum3 = string.Format("{0}-3", partNum);
            // Stays empty when the definition is not found or cannot be read, and the Count check
            // further down then skips placement.
            string[] atts = new string[] { };

            // Either name is enough to pass this check, but the record id below is looked up by
            // partNum alone.
            if (blockTools.Methods.existBlock(partNum) || blockTools.Methods.existBlock(partNum3)) {
                Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;



                ObjectId btrId= blockTools.Methods.getBlockTableRecordId(partNum, doc.Database);

                



                if (btrId != ObjectId.Null)
                {
                    using (Transaction acTrans = doc.TransactionManager.StartTransaction())
                    {
                        BlockTableRecord btr = (BlockTableRecord)acTrans.GetObject(btrId, OpenMode.ForRead);
                        if (btr != null)
                        {
                            // The values come from the block definition, not from a reference;
                            // this transaction only reads, and it is committed before any
                            // placement starts.
                            atts = psAcCommon.Methods.getAllPsAttributeValues(acTrans, btr);

                        }

                       
                        acTrans.Commit();
                    }

                    bool explodeIt = false;

                    #region determine explode it
                    // part or 3d block, decide if you want to explode it
                    PromptKeywordOptions osPo = new PromptKeywordOptions("Explode [Y/N]: ");
                    osPo.Keywords.Add("Yes");
                    osPo.Keywords.Add("No");
                    osPo.AllowNone = true;

                    // A cancelled prompt returns neither None nor "Yes", so it takes the No branch
                    // and placement still goes ahead.
                    PromptResult osPr = acadApp.DocumentManager.MdiActiveDocument.Editor.GetKeywords(osPo);

                    // If nothing entered, explode by default
                    if (osPr.Status == PromptStatus.None || osPr.StringResult == "Yes")
                    {
                        explodeIt = true;
                    }

                    else
                    {
                        explodeIt = false;

                    }
                    #endregion

                    #region insert block


                    if (atts.Count() > 0)
                    {
                        // The array must hold at least four values here, because slots 2 and 3 are
                        // overwritten by index.
                        atts[2] = partNum;// insert the block name because the symbol name is not the blockname
                        atts[3] = partNum3;
                        // Sets the static flags insertPnGuts reads, so it repeats placement (a
                        // symbol to explode is placed once: the explode needs its reference back)
                        // and runs both the insert and rotate steps.
                        insertPn.repeat = !explodeIt;
                        insertPn.skipInserting = false;
                        insertPn.skipRotating = false;

                        // The placement option is read from the registry through psCommon, and it
                        // chooses which block name is passed below.
                        var placementOption = psCommon.registry.psPlacementOptionGet();

                        ObjectId bId = ObjectId.Null;
                        if (psCommon.registry.isPsPlacementOption2D(placementOption)) {
                            // For the 2D option the entered name is placed as is; for "ABC" that
                            // is block "ABC".
                            bId = prideRa.insertPn.insertPnGuts(placementOption,partNum, null, atts);
                        }

                        else if (psCommon.registry.isPsPlacementOption3D(placementOption))
                        {
                            bId = prideRa.insertPn.insertPnGuts(placementOption, partNum3, null, atts);
                        }
                        else {
                            // When the option is neither 2D nor 3D, the prefixed name is used; for
                            // "ABC" that is "pb_ABC". In every branch atts still carries the plain
                            // and "-3" names in slots 2 and 3.
                            bId = prideRa.insertPn.insertPnGuts(placementOption, string.Format("pb_{0}",partNum), null, atts);
                        }
                        


                        if (explodeIt)
                        {
                            using (Transaction acTrans = doc.TransactionManager.StartTransaction())
                            {
                                try
                                {
                                    // If bId does not open as a BlockReference, the cast throws
                                    // and the empty catch swallows the exception, so the
                                    // transaction commits with nothing changed.
                                    BlockReference bref = (BlockReference)acTrans.GetObject(bId, OpenMode.ForWrite);
                                    if (bref != null)
                                    {
                                        // ExplodeToOwnerSpace adds the pieces to the space that
                                        // owns the reference, and the reference is then erased.
                                        bref.ExplodeToOwnerSpace();
                                        bref.Erase();
                                    }

                                }
                                catch
                                {
                                }

                                acTrans.Commit();
                            }
                        }
                        #endregion
                    }
                }


            }
        }
    }
    }
}
