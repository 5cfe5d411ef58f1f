/*
 * Copies values from other attributes of selected symbol block references into their three user
 * text attributes. uTextMethod first checks that the drawing holds any such inserts. It then shows
 * uTextForm modally and reads the three static indexes uTextAttTag1 to uTextAttTag3. When all
 * three are set, it asks the user to select symbols and rewrites each symbol's user text
 * attributes inside a single transaction. Each index picks a source by its position in attTags, so
 * attTags and the three switches must keep the same order.
 */
using System;
using System.Windows.Forms;

using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

using Common;

using psCommon;
using psAcCommon;

namespace prideRa
{
    public class UText
    {
        /// <summary>
        /// Set once, when the class's static fields are initialized, from
        /// registry.pmDebugMessagesValueGet.
        /// </summary>
        public static bool dev = registry.pmDebugMessagesValueGet();
        public static string title = "LanleVel Ps User Text";
        public static string version = "Version 1.90";
        /// <summary>
        /// Source choices in switch order: indexes 0 to 8 map to cases 0 to 8 below, and index 9,
        /// "&lt; Blank &gt;", falls to the default case, which writes an empty string. Reordering
        /// or inserting entries shifts which attribute each index copies.
        /// </summary>
        public static string[] attTags = new string[] { "Part Number", "Enterprise Code", "Catalog Code", "Option String", "Tag 1", "Tag 2", "Tag 3", "Tag 4", "Tag 5", "< Blank >" };
        /// <summary>
        /// Selected attTags index for user text attribute 1, 2 and 3 respectively, where -1 means
        /// not chosen. They are read after the dialog closes, and nothing in uTextMethod resets
        /// them to -1, so values left from an earlier call still pass the check below.
        /// </summary>
        public static int uTextAttTag1 = -1;
        public static int uTextAttTag2 = -1;
        public static int uTextAttTag3 = -1;

        /// <summary>
        /// Runs the whole command in order: check, dialog, selection, update. If the drawing has no
        /// symbol inserts, it shows the exit message and returns without opening the dialog.
        /// </summary>
        public static void uTextMethod()
        {
            // Gathers all symbol inserts only to learn whether any exist; the ids that get updated
            // come from the later user selection.
            ObjectIdCollection ids = psAcCommon.Selection.ssGetAllPsInserts();

            if ((ids != null) && (ids.Count > 0))
            {
                uTextForm uTextFrm = new uTextForm();
                uTextFrm.StartPosition = FormStartPosition.CenterParent;
                // Blocks until the dialog closes; the user text indexes are read only afterwards.
                Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, uTextFrm, false);

                // All three indexes must be 0 or more; if any is still -1, nothing is selected or
                // changed.
                if ((uTextAttTag1 > -1) && (uTextAttTag2 > -1) && (uTextAttTag3 > -1))
                {
                    // A null or empty selection ends the command before any transaction is
                    // started.
                    ObjectIdCollection insids = psAcCommon.Selection.ssGetPsInserts("Select Symbols to apply the new User Text values to: ");
                    if ((insids != null) && (insids.Count > 0))
                    {
                        Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
                        Editor ed = doc.Editor;
                        Database db = doc.Database;
                        // One transaction covers every selected insert, so all edits are committed
                        // together at the end. If an exception leaves the using block before
                        // Commit, disposing the transaction discards every change made in it.
                        using (Transaction tr = doc.TransactionManager.StartTransaction())
                        {
                            BlockTable bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);
                            // do the updates
                            foreach (ObjectId atrefid in insids)
                            {
                                // Opened for read first; the insert is upgraded to write only
                                // after it passes the checks, so skipped inserts are never opened
                                // for write.
                                BlockReference bref = (BlockReference)tr.GetObject(atrefid, OpenMode.ForRead);
                                // Inserts with no attributes, or without a user text attribute,
                                // are skipped without any message.
                                if ((bref != null) && (bref.AttributeCollection.Count > 0) && (psAcCommon.Methods.hasUserTextAttribute(tr, bref) == true))
                                {
                                    bref.UpgradeOpen();
                                    // Each of the three user text attributes is handled on its
                                    // own: a null result leaves that slot unchanged while the
                                    // other two are still written.
                                    AttributeReference userText1 = psAcCommon.Methods.getUserTextAttribute1(tr, bref);
                                    if (userText1 != null)
                                    {
                                        // The attribute must be opened for write before TextString
                                        // can be assigned.
                                        userText1.UpgradeOpen();
                                        // Example: an index of 2 copies the catalog code
                                        // attribute's text into user text 1, while 9 (< Blank >)
                                        // or any other value outside 0 to 8 clears it to an empty
                                        // string. The source attribute is always read from the
                                        // same insert.
                                        switch (uTextAttTag1)
                                        {
                                            case 0:
                                                userText1.TextString = psAcCommon.Methods.getPartNumAttribute(tr, bref).TextString;
                                                break;
                                            case 1:
                                                userText1.TextString = psAcCommon.Methods.getEnterpriseCodeAttribute(tr, bref).TextString;
                                                break;
                                            case 2:
                                                userText1.TextString = psAcCommon.Methods.getCatalogCodeAttribute(tr, bref).TextString;
                                                break;
                                            case 3:
                                                userText1.TextString = psAcCommon.Methods.getOptionsAttribute(tr, bref).TextString;
                                                break;
                                            case 4:
                                                userText1.TextString = psAcCommon.Methods.getTag1Attribute(tr, bref).TextString;
                                                break;
                                            case 5:
                                                userText1.TextString = psAcCommon.Methods.getTag2Attribute(tr, bref).TextString;
                                                break;
                                            case 6:
                                                userText1.TextString = psAcCommon.Methods.getTag3Attribute(tr, bref).TextString;
                                                break;
                                            case 7:
                                                userText1.TextString = psAcCommon.Methods.getTag4Attribute(tr, bref).TextString;
                                                break;
                                            case 8:
                                                userText1.TextString = psAcCommon.Methods.getTag5Attribute(tr, bref).TextString;
                                                break;
                                            default:
                                                userText1.TextString = "";
                                                break;
                                        }
                                    }

                                    // Same mapping as for user text 1, driven by uTextAttTag2.
                                    AttributeReference userText2 = psAcCommon.Methods.getUserTextAttribute2(tr, bref);
                                    if (userText2 != null)
                                    {
                                        userText2.UpgradeOpen();
                                        switch (uTextAttTag2)
                                        {
                                            case 0:
                                                userText2.TextString = psAcCommon.Methods.getPartNumAttribute(tr, bref).TextString;
                                                break;
                                            case 1:
                                                userText2.TextString = psAcCommon.Methods.getEnterpriseCodeAttribute(tr, bref).TextString;
                                                break;
                                            case 2:
                                                userText2.TextString = psAcCommon.Methods.getCatalogCodeAttribute(tr, bref).TextString;
                                                break;
                                            case 3:
                                                userText2.TextString = psAcCommon.Methods.getOptionsAttribute(tr, bref).TextString;
                                                break;
                                            case 4:
                                                userText2.TextString = psAcCommon.Methods.getTag1Attribute(tr, bref).TextString;
                                                break;
                                            case 5:
                                                userText2.TextString = psAcCommon.Methods.getTag2Attribute(tr, bref).TextString;
                                                break;
                                            case 6:
                                                userText2.TextString = psAcCommon.Methods.getTag3Attribute(tr, bref).TextString;
                                                break;
                                            case 7:
                                                userText2.TextString = psAcCommon.Methods.getTag4Attribute(tr, bref).TextString;
                                                break;
                                            case 8:
                                                userText2.TextString = psAcCommon.Methods.getTag5Attribute(tr, bref).TextString;
                                                break;
                                            default:
                                                userText2.TextString = "";
                                                break;
                                        }
                                    }

                                    // Same mapping again, driven by uTextAttTag3; two or three
                                    // slots may pick the same source, and each then gets the same
                                    // text.
                                    AttributeReference userText3 = psAcCommon.Methods.getUserTextAttribute3(tr, bref);
                                    if (userText3 != null)
                                    {
                                        userText3.UpgradeOpen();
                                        switch (uTextAttTag3)
                                        {
                                            case 0:
                                                userText3.TextString = psAcCommon.Methods.getPartNumAttribute(tr, bref).TextString;
                                                break;
                                            case 1:
                                                userText3.TextString = psAcCommon.Methods.getEnterpriseCodeAttribute(tr, bref).TextString;
                                                break;
                                            case 2:
                                                userText3.TextString = psAcCommon.Methods.getCatalogCodeAttribute(tr, bref).TextString;
                                                break;
                                            case 3:
                                                userText3.TextString = psAcCommon.Methods.getOptionsAttribute(tr, bref).TextString;
                                                break;
                                            case 4:
                                                userText3.TextString = psAcCommon.Methods.getTag1Attribute(tr, bref).TextString;
                                                break;
                                            case 5:
                                                userText3.TextString = psAcCommon.Methods.getTag2Attribute(tr, bref).TextString;
                                                break;
                                            case 6:
                                                userText3.TextString = psAcCommon.Methods.getTag3Attribute(tr, bref).TextString;
                                                break;
                                            case 7:
                                                userText3.TextString = psAcCommon.Methods.getTag4Attribute(tr, bref).TextString;
                                                break;
                                            case 8:
                                                userText3.TextString = psAcCommon.Methods.getTag5Attribute(tr, bref).TextString;
                                                break;
                                            default:
                                                userText3.TextString = "";
                                                break;
                                        }
                                    }
                                }
                            }

                            // Commit runs once after the loop, so every written value lands in the
                            // drawing together.
                            tr.Commit();
                        }
                    }
                }
            }
            else
            {
                // Reached only when no symbol inserts exist at all; an empty user selection later
                // on shows no message.
                psAcCommon.Methods.noPsExitMessageBox(title);
            }
        }
    }
}
