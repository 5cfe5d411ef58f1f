/*
 * Runs an interactive edit session on one placed part symbol in the active AutoCAD drawing.
 * optionViewMethod checks that the drawing holds part inserts and lets the user pick one. It
 * passes that symbol's part number, catalog, enterprise and option codes to the catalog palette's
 * price lookup and keeps the result in returnedMfg. It then loops on a shared switch value: the
 * default pass shows the option dialog and writes back changed tags, item text, options, scale and
 * rotation, while other values drag-move the symbol or hand off to the copy or tag-by-selection
 * commands. The public static fields carry values, flags and loop control between this method and
 * other classes.
 */
#region USING DIRECTIVES
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using acDbServices = Autodesk.AutoCAD.DatabaseServices;
using acEditorInput = Autodesk.AutoCAD.EditorInput;
using acGeometry = Autodesk.AutoCAD.Geometry;
using acTrancation = Autodesk.AutoCAD.DatabaseServices.Transaction;
using acApplication = Autodesk.AutoCAD.ApplicationServices.Application;
using acBlocks = Autodesk.AutoCAD.DatabaseServices.BlockTable;
using acBlockTableRecord = Autodesk.AutoCAD.DatabaseServices.BlockTableRecord;
using acBlockReference = Autodesk.AutoCAD.DatabaseServices.BlockReference;
#endregion

namespace prideRa
  {
      /// <summary>
      /// Holds no per-instance state for optionViewMethod; everything it shares with other classes
      /// lives in static fields, so only one session's values exist at a time.
      /// </summary>
      public class OptionView
      {
          #region PUBLIC VARIABLES

          /// <summary>
          /// The current values are sized for five tag and six item-text slots and are replaced
          /// with empty arrays at the start of every run.
          /// </summary>
          public static string[] currentTagValues = new string[5],
                                 currentITextValues = new string[6];

          public static string currentRotation = null,
                               currentScale = null;

          /// <summary>
          /// Flags read after the dialog closes with OK; each one that is true causes its own write
          /// transaction on the selected block.
          /// </summary>
          public static bool  updateTags = false,
                              updateIText = false,
                              updateOptions = false;

          /// <summary>
          /// Target rotation and scale for the selected block; each is put back to its neutral
          /// value (0 and 1) after it has been applied.
          /// </summary>
          public static double newRotation = 0,
                               newScale = 1;

          /// <summary>
          /// New tag and item-text values are passed as whole arrays to the attribute setters when
          /// the matching update flag is set.
          /// </summary>
          public static string[] newTagValues = new string[5],
                                 newITextValues = new string[6];

          public static List<string> newOptionsValues = new List<string>();

          /// <summary>
          /// The symbol being edited, shared with other classes; it is replaced at the start of
          /// each run and re-read from the drawing before each dialog pass.
          /// </summary>
          public static psAcCommon.psSymbol ps = new psAcCommon.psSymbol();

          public static string varies = "Varies";

          /// <summary>
          /// Used only by FollowCursor: the cursor point is transformed by ucs, and the
          /// displacement is measured from BasePt.
          /// </summary>
          private Autodesk.AutoCAD.Geometry.Matrix3d ucs;
          private Autodesk.AutoCAD.Geometry.Point3d BasePt;

          /// <summary>
          /// Read from the registry once, when the class is first used; when true, the move branch
          /// shows message boxes before and after the drag.
          /// </summary>
          public static bool dev = psCommon.registry.pmDebugMessagesValueGet();
          /// <summary>
          /// Used in message box captions and passed to the no-symbol exit message.
          /// </summary>
          public static string title = "OptionView";
          public static string version = "Version 1.95";

          /// <summary>
          /// Loop condition for the edit session; cleared by the copy and tag-by-selection branches
          /// and when the dialog is cancelled.
          /// </summary>
          public static bool keepGoing = true;

          /// <summary>
          /// Chooses the branch on each loop pass. This method only ever sets it to 0, so cases 1
          /// to 3 run only when another member changes this shared field before the next pass.
          /// </summary>
          public static int optionViewCaseSwitch = 0;

          /// <summary>
          /// Copied from CatalogPaletteControl.mfgInfoReturned right after the price lookup.
          /// </summary>
          public static EnterpriseManagerControl.v8.ManufactureInformation returnedMfg;
          public static Autodesk.AutoCAD.DatabaseServices.ObjectId[] objectIds;

          /// <summary>
          /// True from the start of the catalog lookup until the method ends, so other code can
          /// tell that a session is running.
          /// </summary>
          public static bool runOptionView = false;

          #endregion

          #region Option View Begin Method

          //  --- Begin OPTION View ---

          public static void optionViewMethod()
          {
              // Part-info cursor display is switched off for the whole session and switched back
              // on as the last step of the method.
              psCursorPartInfo.psCursorInfoOff();

              // Current values are cleared here so nothing from an earlier run carries over. The
              // new values and updateOptions are not reset here.
              currentTagValues = new string[5];
              currentITextValues = new string[6];

              currentRotation = null;
              currentScale = null;
              updateTags = false;
              updateIText = false;

              // All transactions below run against the active document's database, and the editor
              // is used for messages, the move drag and the UCS Z axis.
              Autodesk.AutoCAD.ApplicationServices.Document document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
              Autodesk.AutoCAD.EditorInput.Editor editor = document.Editor;
              Autodesk.AutoCAD.DatabaseServices.Database database = document.Database;

              // catalogReaderControl1 is used below for the price lookup and event wiring. When it
              // is missing, the palette is created and then hidden, so the lookup does not show
              // it.
              if (CatalogPaletteControl.catalogReaderControl1 == null)
              {
                  CatalogPalette.CreateCatalogPalette();
                  CatalogPalette.psPaletteSet.Visible = false;
              }

              // A fresh symbol is created each run. When it lacks any of the identifying values,
              // the user is asked to select one.
              ps = new psAcCommon.psSymbol();

              // The session only starts when the drawing already holds at least one part insert;
              // otherwise the else branch shows the exit message.
              Autodesk.AutoCAD.DatabaseServices.ObjectIdCollection optionSelSet = psAcCommon.Selection.ssGetAllPsInserts();

              if (optionSelSet != null && optionSelSet.Count > 0)
              {
                  if (ps == null || ps.id.IsNull || !Common.valid.str(ps.blockName) || !Common.valid.str(ps.partNumber) || !Common.valid.str(ps.enterpriseCode) || !Common.valid.str(ps.catalogCode))
                  {
                      ps = psAcCommon.getPsSymbolMethods.selectPsSymbol("Select Symbols: ");
                  }
                  // A null symbol from the selection makes the property reads below throw, and
                  // that lands in the catch that reports no selected block.
                  try
                  {
                      runOptionView = true;

                      // The catalog lookup needs both a part number and a catalog code. Without
                      // them the lookup is skipped, but the edit loop can still run.
                      if (!string.IsNullOrEmpty(ps.partNumber) && !string.IsNullOrEmpty(ps.catalogCode))
                      {
                          using (acTrancation tr = document.TransactionManager.StartTransaction())
                          {
                              // Opened read-only; the block is only needed here to read its
                              // attribute tags and values.
                              acBlockReference br = (acBlockReference)tr.GetObject(ps.id, acDbServices.OpenMode.ForRead);

                              // Removed before it is added, so repeated runs do not attach it twice.
                              CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged -= CatalogPaletteControl.MfcInformationDataChanged;
                              CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += CatalogPaletteControl.MfcInformationDataChanged;

                              // The request carries only the enterprise, catalog and part codes.
                              // The other text fields are emptied and the part ID is set to zero.
                              EnterpriseManagerControl.v8.ManufactureInformation mfgInfo = new EnterpriseManagerControl.v8.ManufactureInformation();

                              mfgInfo.Code = ps.enterpriseCode;
                              mfgInfo.CatalogInfo.Code = ps.catalogCode;
                              mfgInfo.CatalogInfo.Name = "";
                              mfgInfo.CatalogInfo.Version = "";
                              mfgInfo.PartInformation.ID = 0;
                              mfgInfo.PartInformation.Name = ps.partNumber;
                              mfgInfo.PartInformation.Description = "";

                              // The option string is taken from the block's attributes. Empty
                              // values, and values that are exactly a backslash plus comma, a lone
                              // comma or a period, mean there are no options.
                              string optionAttributeValues = psAcCommon.Methods.getOptionsAttributeValue(blockTools.Methods.getAllAttributeTagsAndValues(br, database),false);

                              if (!string.IsNullOrEmpty(optionAttributeValues) && optionAttributeValues != "\\," && optionAttributeValues != "," && optionAttributeValues != ".")
                              {
                                  // Leading whitespace is trimmed, then the string is split on
                                  // backslashes. For example, "\A1\B2" gives "", "A1" and "B2";
                                  // the empty piece is skipped, leaving two options with codes A1
                                  // and B2.
                                  string[] stringArr = optionAttributeValues.ToString().TrimStart().Split(Convert.ToChar('\\'));

                                  mfgInfo.PartInformation.PartOptions = new List<EnterpriseManagerControl.v8.PartOptions>();

                                  for (int stringCounter = 0; stringCounter < stringArr.Count(); stringCounter++)
                                  {
                                      // Pieces that are empty or only a comma are dropped, so
                                      // separators at the start, at the end or doubled never
                                      // produce an option.
                                      if (stringArr[stringCounter].ToString() != "" && stringArr[stringCounter].ToString() != ",") 
                                      { 
                                        EnterpriseManagerControl.v8.PartOptions partOptionList = new EnterpriseManagerControl.v8.PartOptions();

                                        partOptionList.OptionGroup = "";
                                        partOptionList.SubOption = "";
                                        partOptionList.OptionID = 0;
                                        // Only the option code comes from the drawing; the
                                        // remaining fields get blank or zero defaults, with price
                                        // fixed at "0.00".
                                        partOptionList.Code = stringArr[stringCounter];
                                        partOptionList.Description = "";
                                        partOptionList.Prompt = "";
                                        partOptionList.Price = "0.00";
                                        partOptionList.Layer = "";
                                        partOptionList.Material = "";

                                        mfgInfo.PartInformation.PartOptions.Add(partOptionList);
                                      }
                                  }
                              }

                              // returnedMfg is read only after this call returns, so the stored
                              // value comes after the lookup.
                              CatalogPaletteControl.catalogReaderControl1.PriceLine(mfgInfo, true, false);

                              returnedMfg = CatalogPaletteControl.mfgInfoReturned;

                              // The XML file is read first, then blockData is passed through
                              // XMLFileToCrossRef and the result is assigned back.
                              CatalogPaletteControl.ReadXMLFile();

                              CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);

                              // Nothing in this transaction was opened for write, so committing
                              // only ends it.
                              tr.Commit();
                          }
                      }
                  }
                  catch (System.Exception)
                  {
                      editor.WriteMessage("No selected block");
                  }

                  // These nested checks stop the loop from running without a symbol, an object id
                  // and a block name. A symbol whose enterprise code is not set only gets the
                  // catalog message.
                  if (ps != null)
                  {
                      if (ps.id != acDbServices.ObjectId.Null)
                      {
                          if (Common.valid.str(ps.blockName))
                          {
                              if (ps.enterpriseCodeSet)
                              {
                                  // The switch and loop flag are reset so each session starts with
                                  // the dialog (default branch) and keeps looping until a branch
                                  // clears keepGoing.
                                  optionViewCaseSwitch = 0;

                                  keepGoing = true;

                                  do
                                  {
                                      switch (optionViewCaseSwitch)
                                      {
                                          case 1:
                                              if (dev)
                                              {
                                                  MessageBox.Show("Move option.", title + " " + prideRa.Properties.Settings.Default.sDevComment + ": ");
                                              }

                                              // Reset before the drag so the following pass goes
                                              // back to the dialog whatever the outcome.
                                              optionViewCaseSwitch = 0;

                                              using (acTrancation tr = document.TransactionManager.StartTransaction())
                                              {
                                                  acBlocks bt;
                                                  bt = (acBlocks)tr.GetObject(database.BlockTableId, acDbServices.OpenMode.ForWrite);
                                                  acBlockTableRecord btr = (acBlockTableRecord)tr.GetObject(bt[ps.blockName], acDbServices.OpenMode.ForRead);

                                                  acBlockReference singleBr;
                                                  // Opened for write so the jig can change the block's
                                                  // position inside this transaction.
                                                  singleBr = (acBlockReference)tr.GetObject(ps.id, acDbServices.OpenMode.ForWrite);

                                                  Dictionary<acDbServices.ObjectId, AttInfo> attInfoDict =
                                                         new Dictionary<acDbServices.ObjectId, AttInfo>();

                                                  // Each attribute's reference point and its offset
                                                  // from the block are recorded for the jig, keyed by
                                                  // attribute id.
                                                  if (singleBr.AttributeCollection.Count > 0)
                                                  {
                                                      foreach (acDbServices.ObjectId attId in singleBr.AttributeCollection)
                                                      {
                                                          acDbServices.AttributeReference attRef =
                                                              (acDbServices.AttributeReference)tr.GetObject(attId, acDbServices.OpenMode.ForRead);

                                                          acGeometry.Point3d attOldPoint, attRelativePoint;

                                                          // Aligned attributes are placed by AlignmentPoint
                                                          // and base-left ones by Position, so the point the
                                                          // jig needs depends on justification.
                                                          if (attRef.Justify != acDbServices.AttachmentPoint.BaseLeft)
                                                          {
                                                              attOldPoint = attRef.AlignmentPoint;

                                                              // The offset is block position minus attribute
                                                              // point. For example, a block at (10,5,0) with an
                                                              // attribute point at (12,6,0) gives (-2,-1,0).
                                                              attRelativePoint = singleBr.Position.Subtract(
                                                                  new acGeometry.Vector3d(attRef.AlignmentPoint.X, attRef.AlignmentPoint.Y, attRef.AlignmentPoint.Z));
                                                          }
                                                          else
                                                          {
                                                              attOldPoint = attRef.Position;

                                                              attRelativePoint = singleBr.Position.Subtract(
                                                                  new acGeometry.Vector3d(attRef.Position.X, attRef.Position.Y, attRef.Position.Z));
                                                          }

                                                          // The flag records whether the attribute uses its
                                                          // alignment point, matching the choice made above.
                                                          AttInfo attInformation = new AttInfo(attRef.Position, attOldPoint, (attRef.Justify != acDbServices.AttachmentPoint.BaseLeft));

                                                          attInformation.ecsPt = attRelativePoint;
                                                          attInfoDict.Add(attRef.ObjectId, attInformation);
                                                      }
                                                  }

                                                  // The jig gets the open transaction, the block, its
                                                  // starting position and the attribute offsets.
                                                  BlockMoveJig blockMoveJig = new BlockMoveJig(tr, singleBr, singleBr.Position, attInfoDict);

                                                  // The transaction is committed only when the drag
                                                  // ends with OK. Otherwise whatever the jig wrote to
                                                  // the block and its attributes is rolled back.
                                                  acEditorInput.PromptResult dragResult = editor.Drag(blockMoveJig);

                                                  if (dragResult.Status == acEditorInput.PromptStatus.OK)
                                                  {
                                                      tr.Commit();
                                                  }
                                                  else
                                                  {
                                                      tr.Abort();
                                                  }
                                              }

                                              if (dev)
                                              {
                                                  MessageBox.Show("Move option completed.", title + " " + prideRa.Properties.Settings.Default.sDevComment + ": ");
                                              }
                                              break;

                                          case 2:
                                              // Copy and tag-by-selection each take over and end
                                              // the session; the loop does not return to the
                                              // dialog afterwards.
                                              OptionCopy.optionCopyMethod(ps);
                                              keepGoing = false;
                                              break;

                                          case 3:
                                              TagBySelection.tagBySelectionMethod();
                                              keepGoing = false;
                                              break;

                                          default:
                                              // The symbol is re-read from the drawing so the
                                              // dialog shows values written on earlier passes,
                                              // such as a new position, scale or attributes.
                                              ps = psAcCommon.getPsSymbolMethods.getPsSymbol(ps.id, database);

                                              optionViewForm optionFormView = new optionViewForm();

                                              optionFormView.StartPosition = FormStartPosition.CenterParent;

                                              // Shown modally over the AutoCAD main window; the
                                              // code below reads the result only after the dialog
                                              // closes.
                                              acApplication.ShowModalDialog(acApp.MainWindow.Handle, optionFormView, false);

                                              // OK applies the changes and loops back to show the
                                              // dialog again. Cancel ends the loop, and any other
                                              // result just loops again.
                                              if (optionFormView.DialogResult == DialogResult.OK)
                                              {
                                                  // Tags, item text, options, scale and rotation are
                                                  // each written in a separate transaction, in that
                                                  // order, so each is committed on its own.
                                                  if (updateTags == true)
                                                  {
                                                      using (acTrancation tr = document.TransactionManager.StartTransaction())
                                                      {
                                                          acBlockReference br;
                                                          br = (acBlockReference)tr.GetObject(ps.id, acDbServices.OpenMode.ForWrite);

                                                          if (br != null)
                                                          {
                                                              // The setters are called only when the block has
                                                              // attributes; the transaction is committed either
                                                              // way.
                                                              if (br.AttributeCollection.Count > 0)
                                                              {
                                                                  psAcCommon.Methods.setTagAttributeValues(tr, br, newTagValues);
                                                              }
                                                          }
                                                          tr.Commit();
                                                      }
                                                  }

                                                  if (updateIText == true)
                                                  {
                                                      using (acTrancation tr = document.TransactionManager.StartTransaction())
                                                      {
                                                          acBlockReference br;
                                                          br = (acBlockReference)tr.GetObject(ps.id, acDbServices.OpenMode.ForWrite);

                                                          if (br != null)
                                                          {
                                                              if (br.AttributeCollection.Count > 0)
                                                              {
                                                                  psAcCommon.Methods.setITextAttributeValues(tr, br, newITextValues);
                                                              }
                                                          }
                                                          tr.Commit();
                                                      }
                                                  }

                                                  if (updateOptions == true)
                                                  {
                                                      using (acTrancation tr = document.TransactionManager.StartTransaction())
                                                      {
                                                          acBlockReference br;
                                                          br = (acBlockReference)tr.GetObject(ps.id, acDbServices.OpenMode.ForWrite);

                                                          if (br != null)
                                                          {
                                                              if (br.AttributeCollection.Count > 0)
                                                              {
                                                                  // The option values come from the dialog's static
                                                                  // field instead of newOptionsValues.
                                                                  psAcCommon.Methods.setOptionAttributeValues(tr, br, optionViewForm.updatedOptionsValues);
                                                              }
                                                          }
                                                          tr.Commit();
                                                          // Cleared after the commit so a later pass does not
                                                          // write the same options again.
                                                          optionViewForm.updatedOptionsValues = "";
                                                      }
                                                  }

                                                  // A zero scale is ignored, and so is a scale equal
                                                  // to the symbol's current X scale.
                                                  if (newScale != 0)   //  set new scale
                                                  {
                                                      if (newScale != ps.scale.X)
                                                      {
                                                          using (acTrancation tr = document.TransactionManager.StartTransaction())
                                                          {
                                                              acBlockReference br;
                                                              br = (acBlockReference)tr.GetObject(ps.id, acDbServices.OpenMode.ForWrite);

                                                              // The block is scaled by the ratio of the new scale
                                                              // to its current X scale. For example, a current X
                                                              // of 2 and a new scale of 3 give a factor of 1.5.
                                                              scaleTools.Methods.scaleBlock(database, ps.id, (newScale / br.ScaleFactors.X));

                                                              // Reset only after a scale change; when the scale is
                                                              // unchanged, newScale keeps its value.
                                                              newScale = 1;   //  reset to known value

                                                              tr.Commit();
                                                          }
                                                      }
                                                  }

                                                  // Rotation is applied only when the requested angle
                                                  // differs from the symbol's stored rotation, as
                                                  // judged by aCommon.Comparer.
                                                  if (!aCommon.Comparer.Equals(newRotation, ps.rotation))   //  Set New Rotation
                                                  {
                                                      using (acTrancation tr = document.TransactionManager.StartTransaction())
                                                      {
                                                          acBlocks bt;
                                                          bt = (acBlocks)tr.GetObject(database.BlockTableId, acDbServices.OpenMode.ForWrite);

                                                          if (bt != null)
                                                          {
                                                              acBlockTableRecord btr = (acBlockTableRecord)tr.GetObject(bt[ps.blockName], acDbServices.OpenMode.ForRead);

                                                              if (btr != null)
                                                              {
                                                                  acBlockReference br;
                                                                  br = (acBlockReference)tr.GetObject(ps.id, acDbServices.OpenMode.ForWrite);

                                                                  if (br != null)
                                                                  {
                                                                      // Rotates by the difference between the target and
                                                                      // current angle about the current UCS Z axis,
                                                                      // pivoting on the insertion point. For example, a
                                                                      // current 0.5 rad and a target 1.5 rad turn the
                                                                      // block by 1.0 rad.
                                                                      acGeometry.Matrix3d mat = acGeometry.Matrix3d.Rotation(
                                                                          (newRotation - br.Rotation),  // rotate to
                                                                          editor.CurrentUserCoordinateSystem.CoordinateSystem3d.Zaxis, // in the UCS Z Axis
                                                                          br.Position
                                                                       );
                                                                      br.TransformBy(mat);
                                                                      // Reset after applying; when no block was found,
                                                                      // newRotation keeps its value.
                                                                      newRotation = 0;    //   reset to known value
                                                                  }
                                                              }
                                                          }
                                                          tr.Commit();
                                                      }
                                                  }
                                              }
                                              else if (optionFormView.DialogResult == DialogResult.Cancel)
                                              {
                                                  keepGoing = false;
                                              }
                                              break;
                                      }
                                  } while (keepGoing);
                              }
                              else if (Common.valid.str(ps.catalogCode))
                              {
                                  // The symbol has a catalog code, but no enterprise code was set
                                  // from it, so the session does not start.
                                  aCommon.Methods.pln("The catalog code attribute value " + ps.catalogCode +
                                  " could not be converted into a enterprise name.\n " +
                                  "Possibly the catalog is not installed.");
                              }
                          }
                      }
                  }
              }
              else
              {
                  // No part inserts are in the drawing, so no selection or dialog happens.
                  psAcCommon.Methods.noPsExitMessageBox(title);
              }

              // Both steps run on every path that reaches the end of the method, including when no
              // symbol was found.
              runOptionView = false;
              psCursorPartInfo.psCursorInfoOn();
          }
          #endregion

          #region TRANSPARENT COMMANDS
          /// <summary>
          /// Sampler callback for a drag. It sets transMat to a pure translation from BasePt to the
          /// cursor point after the cursor is transformed by ucs, and always reports OK.
          /// </summary>
          public acEditorInput.SamplerStatus FollowCursor(acGeometry.Point3d currentPoint, ref acGeometry.Matrix3d transMat)
          {
              transMat = acGeometry.Matrix3d.Displacement(
                  BasePt.GetVectorTo(currentPoint.TransformBy(ucs))
                  );

              return (acEditorInput.SamplerStatus.OK);
          }


          #endregion

      }
  }
