/*
 * Gathers every model-space reference of one project symbol into the static pss, then shows
 * psAttributeModifierForm as a modal dialog. The symbol comes from the pickfirst selection when
 * there is one, and otherwise from a prompt. An undo mark is placed before the dialog opens, and
 * Undo is called when the dialog returns Cancel.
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
using Autodesk.AutoCAD.Geometry;
using System.Windows.Forms;
using Autodesk.AutoCAD.BoundaryRepresentation;
using System.Windows;
using acadApp = Autodesk.AutoCAD.ApplicationServices.Application;
using System.Security.Cryptography;
using Microsoft.Win32;
using layerTools;
using blockTools;
using aCommon;
using dictionaryTools;

using Common;
using psCommon;

using psAcCommon;
using selectionSetTools;

using acWin = Autodesk.AutoCAD.Windows;
using datetime = System.DateTime;
using Common.Numbers;

using System.Drawing.Imaging;

using Newtonsoft.Json;
using System.Drawing.Drawing2D;

namespace prideRa {
    public class PsAttributeModifier
    {
        /// <summary>
        /// Static, so the collection from the last run stays in place. Each run clears it before
        /// selecting, so the check below only sees symbols from the current run.
        /// </summary>
        public static psSymbolHITCollection pss;
        public static void psAttributeModifierMethod()
        {
            Document doc = acadApp.DocumentManager.MdiActiveDocument;

            Autodesk.AutoCAD.DatabaseServices.Database db = doc.Database;


            pss = null;
            // SelectImplied returns OK only when objects were already selected before the command
            // started.
            PromptSelectionResult selRes = doc.Editor.SelectImplied();
            if (selRes.Status == PromptStatus.OK)
            {

                ObjectId[] findObjects = selRes.Value.GetObjectIds();

                using (Autodesk.AutoCAD.DatabaseServices.Transaction acTrans = doc.TransactionManager.StartTransaction())
                {
                    // An object that is not a block reference makes the cast throw, and the empty
                    // catch skips it. When several project symbols are selected, each one
                    // overwrites pss, so the last symbol in the selection decides which references
                    // are collected.
                    for (int i = 0; i < findObjects.Count(); i++)
                    {
                        try
                        {
                            Autodesk.AutoCAD.DatabaseServices.BlockReference bref = (Autodesk.AutoCAD.DatabaseServices.BlockReference)acTrans.GetObject(findObjects[i], OpenMode.ForRead);
                            if (bref != null)
                            {
                                if (psAcCommon.Methods.isThisAProjectSymbol(bref.Id))
                                {
                                    // The part number of the picked reference is used to collect
                                    // every reference of that symbol in model space, not just the
                                    // picked one.
                                    pss = psAcCommon.getpsSymbolHITMethods.getAllSpecificPsBlockReferencesInModelSpaceCollection(getPsSymbolMethods.getPsSymbol(bref.Id).partNumber);
                                }

                            }
                        }
                        catch
                        {
                        }
                    }
                    acTrans.Commit();
                }
            }
            else
            {
                // With no pickfirst selection, the user is asked to pick one symbol, and its part
                // number drives the same model-space search.
                pss = psAcCommon.getpsSymbolHITMethods.getAllSpecificPsBlockReferencesInModelSpaceCollection(psAcCommon.getPsSymbolMethods.selectPsSymbol("Select ProjectSymbol to modify").partNumber);
            }


            // The dialog opens only when at least one reference was found.
            if (pss != null && pss.Count > 0)
            {
                aCommon.CommandLine.UndoMark();

                psAttributeModifierForm mForm = new psAttributeModifierForm();
                mForm.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;

                // The AutoCAD main window is the owner, and false means the dialog's size and
                // position are not persisted.
                Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog
                    (Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, mForm, false);
                if (mForm.DialogResult == DialogResult.Cancel)
                {
                    aCommon.CommandLine.Undo();

                }
            }
        }
    }
}
