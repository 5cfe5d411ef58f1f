/*
 * Copies the option codes of one chosen symbol onto other symbols in the drawing.
 * optionCopyMethod() picks the source symbol and, when it has a part number and catalog code,
 * builds a ManufactureInformation from its options attribute and runs it through the catalog
 * palette. It then hands the symbol to optionCopyMethod(psSymbol), which runs a loop driven by the
 * static optionCopyCaseSwitch: the modal optionCopyForm is shown, and the loop either picks
 * symbols, applies options or stops. clearRegistry removes the saved filter settings.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.AutoCAD.ApplicationServices;
using System.Windows.Forms;
using psCommon;
using System.Runtime;
using Microsoft.Win32;
using Common;
using win = System.Windows;
using Autodesk.AutoCAD.DatabaseServices;
using blockTools;
using selectionSetTools;
using layerTools;
using dictionaryTools;
using Autodesk.AutoCAD.Geometry;
using scaleTools;
using System.Xml.Linq;
using psAcCommon;
using winForm = System.Windows.Forms;
using Autodesk.AutoCAD.EditorInput;
using EnterpriseManagerControl.v8;
using static prideRa.insertPn;
using System.IO.Compression;
using Newtonsoft.Json.Serialization;
using static dordeLin.Schedule;
using System.Text.RegularExpressions;


namespace prideRa
{
    public class OptionCopy
    {
        /// <summary>
        /// Debug-message flag, read from the registry when the type is first used and read again at
        /// the start of each run.
        /// </summary>
        public static bool dev = psCommon.registry.pmDebugMessagesValueGet();
        public static string title = "OptionCopy";
        public static string softwareName = "OptionCopy";
        public static string regFolder = "Software\\" + psCommon.Methods.companyName + "\\" + softwareName;
        /// <summary>
        /// Filter switches holding 0 or 1: with 1, the field must match the corresponding apply*
        /// pattern, and with 0, that field is not checked.
        /// </summary>
        public static int chkBxPartNumberToValue = 0;
        public static int chkBxCatalogCodeToValue = 0;
        public static int chkBxTag1ToValue = 0;
        public static int chkBxTag2ToValue = 0;
        public static int chkBxTag3ToValue = 0;
        public static int chkBxTag4ToValue = 0;
        public static int chkBxTag5ToValue = 0;
        /// <summary>
        /// A value of 1 applies to every symbol in model space; any other value applies only to the
        /// symbols picked in case 2 of the loop.
        /// </summary>
        public static int rdBtnEntireDrawingValue = 1;

        public static psAcCommon.psSymbol psToCopy = new psAcCommon.psSymbol();
        public static psAcCommon.psSymbol[] applyToSelectedParts;
        public static string[] attCatalogCodeValues;
        public static string[] attTag1Values;
        public static string[] attTag2Values;
        public static string[] attTag3Values;
        public static string[] attTag4Values;
        public static string[] attTag5Values;
        public static string selectedPartPn;

        /// <summary>
        /// Pattern strings for the filters above, matched case-insensitively against the
        /// corresponding field of each target symbol.
        /// </summary>
        public static string applyPn;
        public static string applyCatalogCode;
        public static string applyTag1;
        public static string applyTag2;
        public static string applyTag3;
        public static string applyTag4;
        public static string applyTag5;

        /// <summary>
        /// optionCopyCaseSwitch chooses the next loop step, and keepGoing ends the do-while once it
        /// is false.
        /// </summary>
        public static bool keepGoing = true;
        public static bool bApply = false;
        public static int optionCopyCaseSwitch = 0;
        public static ManufactureInformation returnedMfg;
        public static bool runOptionCopy = false;


        /// <summary>
        /// Entry point: asks for a source symbol and, if it carries an enterprise code, starts the
        /// copy loop with it. A cancelled pick or a symbol without an enterprise code ends the
        /// command with nothing done.
        /// </summary>
        public static void optionCopyMethod()
        {
            Document docCurrent = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = docCurrent.Editor;
            Database db = docCurrent.Database;
            // The catalog palette is created on first use and hidden straight away; the lookups
            // below go through its catalogReaderControl1.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
            }
            dev = psCommon.registry.pmDebugMessagesValueGet();
            #region select a psSymbol to copy pn

            psToCopy = psAcCommon.getPsSymbolMethods.selectPsSymbol("Select a ProjectSymbol");

            #endregion

            #region loop through options
            if (psToCopy != null)
            {
                if (psToCopy.enterpriseCodeSet)
                {
                    // The part lookup runs only when both the part number and the catalog code are
                    // present; the copy loop at the end runs either way.
                    if (!string.IsNullOrEmpty(psToCopy.partNumber) && !string.IsNullOrEmpty(psToCopy.catalogCode))
                    {
                        using (Transaction myT = docCurrent.TransactionManager.StartTransaction())
                        {
                            runOptionCopy = true;
                            BlockReference br = (BlockReference)myT.GetObject(psToCopy.id, OpenMode.ForRead);
                            {
                                #region get part info

                                // Removing the handler before adding it keeps exactly one
                                // subscription, however many times the command runs.
                                CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged -= CatalogPaletteControl.MfcInformationDataChanged;
                                CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += CatalogPaletteControl.MfcInformationDataChanged;
                                ManufactureInformation Mfi = new ManufactureInformation();
                                Mfi.Code = psToCopy.enterpriseCode;
                                Mfi.CatalogInfo.Code = psToCopy.catalogCode;
                                Mfi.CatalogInfo.Name = "";
                                Mfi.CatalogInfo.Version = "";
                                Mfi.PartInformation.ID = 0;
                                Mfi.PartInformation.Name = psToCopy.partNumber;
                                Mfi.PartInformation.Description = "";
                                string attFans = psAcCommon.Methods.getOptionsAttributeValue(blockTools.Methods.getAllAttributeTagsAndValues(br, db), false);


                                // Empty values and the bare values "\,", "," and "." count as
                                // having no options, so no PartOptions list is built for them.
                                if (!string.IsNullOrEmpty(attFans) && attFans != @"\," && attFans != "," && attFans != ".")
                                {
                                    // The first three characters are dropped and the rest is split
                                    // on backslashes; each piece becomes one PartOptions entry
                                    // whose Code is that text and whose other fields are blank.
                                    string[] attOptions = attFans.Remove(0, 3).Split('\\');

                                    Mfi.PartInformation.PartOptions = new List<EnterpriseManagerControl.v8.PartOptions>();
                                    for (int i = 0; i < attOptions.Count(); i++)
                                    {
                                        var p = new PartOptions();
                                        p.OptionGroup = "";
                                        p.SubOption = "";
                                        p.OptionID = 0;
                                        p.Code = attOptions[i];
                                        p.Description = "";
                                        p.Prompt = "";
                                        p.Price = "";
                                        p.Layer = "";
                                        p.Material = "";
                                        Mfi.PartInformation.PartOptions.Add(p);
                                    }

                                }
                                // PriceLine is called with the filled ManufactureInformation; then
                                // the palette's mfgInfoReturned is kept in returnedMfg, and its
                                // cross-reference data is reloaded from the XML file.
                                CatalogPaletteControl.catalogReaderControl1.PriceLine(Mfi, true, false);
                                returnedMfg = CatalogPaletteControl.mfgInfoReturned;
                                CatalogPaletteControl.ReadXMLFile();
                                CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);


                                #endregion
                                myT.Commit();
                                runOptionCopy = false;
                            }
                        }
                    }
                    // Reached whenever the symbol has an enterprise code, even if the lookup above
                    // was skipped.
                    optionCopyMethod(psToCopy);
                }
            }
            #endregion
        }
        /// <summary>
        /// Copy loop for a given source symbol. All project symbols in model space are gathered
        /// once, before the first dialog, so symbols added during the loop are not targets; their
        /// catalog codes and tag 1 to 5 values are kept in the static arrays.
        /// </summary>
        public static void optionCopyMethod(psAcCommon.psSymbol psToCopy)
        {
            OptionCopy.psToCopy = psToCopy;
            psAcCommon.psSymbol[] psInModelSpace = psAcCommon.getPsSymbolMethods.getAllPsBlockReferencesInModelSpace_Lite(false);
            attCatalogCodeValues = psAcCommon.Methods.getAllCatalogCodeValues(psInModelSpace);
            attTag1Values = psAcCommon.Methods.getAllTagNumberValues(psInModelSpace, 1);
            attTag2Values = psAcCommon.Methods.getAllTagNumberValues(psInModelSpace, 2);
            attTag3Values = psAcCommon.Methods.getAllTagNumberValues(psInModelSpace, 3);
            attTag4Values = psAcCommon.Methods.getAllTagNumberValues(psInModelSpace, 4);
            attTag5Values = psAcCommon.Methods.getAllTagNumberValues(psInModelSpace, 5);
            optionCopyCaseSwitch = 0;
            keepGoing = true;

            do
            {
                // Any value other than 1, 2 or 3 shows the dialog. Cases 1 and 2 return to the
                // dialog after picking, and case 3 applies the options and ends the loop.
                switch (optionCopyCaseSwitch)
                {
                    case 1:
                        psAcCommon.psSymbol p = psAcCommon.getPsSymbolMethods.selectPsSymbol("Select a Symbol");
                        if (p != null)
                        {
                            // Only the part number of the picked symbol is kept; a cancelled pick
                            // leaves selectedPartPn as it was.
                            selectedPartPn = p.partNumber;
                        }
                        optionCopyCaseSwitch = 0;
                        break;
                    case 2:
                        applyToSelectedParts = psAcCommon.getPsSymbolMethods.selectPsSymbols("Select Symbols");
                        optionCopyCaseSwitch = 0;
                        break;
                    case 3:
                        psAcCommon.psSymbol[] pns;
                        // With rdBtnEntireDrawingValue at 1, the targets are the model-space
                        // snapshot taken on entry; otherwise they are the symbols from the last
                        // case 2 pick.
                        if (rdBtnEntireDrawingValue == 1)
                        {
                            pns = psInModelSpace;

                        }
                        else
                        {
                            pns = applyToSelectedParts;
                        }
                        for (int i = 0; i < pns.Count(); i++)
                        {
                            psAcCommon.psSymbol pn = pns[i];
                            // Patterns are built from the apply* strings for each symbol and use
                            // IsMatch, so they match anywhere in the field unless anchored:
                            // applyPn "12" matches part number "A123".
                            Regex applyPartNumber = new Regex(applyPn, RegexOptions.IgnoreCase);
                            Regex applyCatalogRegx = new Regex(applyCatalogCode, RegexOptions.IgnoreCase);
                            Regex applyTag1Regx = new Regex(applyTag1, RegexOptions.IgnoreCase);
                            Regex applyTag2Regx = new Regex(applyTag2, RegexOptions.IgnoreCase);
                            Regex applyTag3Regx = new Regex(applyTag3, RegexOptions.IgnoreCase);
                            Regex applyTag4Regx = new Regex(applyTag4, RegexOptions.IgnoreCase);
                            Regex applyTag5Regx = new Regex(applyTag5, RegexOptions.IgnoreCase);

                            // The conditional covers the whole || expression, so the flag is true
                            // when the filter is 0, or is 1 and the pattern matches; any other
                            // value makes it false. For example, chkBxTag1ToValue 1 with applyTag1
                            // "^V" passes tag1 "v10" but not "X1".
                            bool partNumberBool = (chkBxPartNumberToValue == 1 && applyPartNumber.IsMatch(pn.partNumber)) ||
                                       chkBxPartNumberToValue == 0 ? true : false;
                            bool catalogCodeBool = (chkBxCatalogCodeToValue == 1 && applyCatalogRegx.IsMatch(pn.catalogCode)) ||
                                                  chkBxCatalogCodeToValue == 0 ? true : false;
                            bool tag1Bool = (chkBxTag1ToValue == 1 && applyTag1Regx.IsMatch(pn.tag1)) ||
                                            chkBxTag1ToValue == 0 ? true : false;
                            bool tag2Bool = (chkBxTag2ToValue == 1 && applyTag2Regx.IsMatch(pn.tag2)) ||
                                            chkBxTag2ToValue == 0 ? true : false;
                            bool tag3Bool = (chkBxTag3ToValue == 1 && applyTag3Regx.IsMatch(pn.tag3)) ||
                                            chkBxTag3ToValue == 0 ? true : false;
                            bool tag4Bool = (chkBxTag4ToValue == 1 && applyTag4Regx.IsMatch(pn.tag4)) ||
                                            chkBxTag4ToValue == 0 ? true : false;
                            bool tag5Bool = (chkBxTag5ToValue == 1 && applyTag5Regx.IsMatch(pn.tag5)) ||
                                            chkBxTag5ToValue == 0 ? true : false;
                            // A symbol is changed only when all seven filters pass; its option
                            // attributes are then set to the source symbol's options.
                            if (partNumberBool & catalogCodeBool & tag1Bool & tag2Bool & tag3Bool & tag4Bool & tag5Bool == true)
                            {
                                psAcCommon.Methods.setOptionAttributeValues(null, pn.id, psToCopy.options);
                            }
                        }
                        optionCopyCaseSwitch = 0;
                        keepGoing = false;
                        break;
                    default:
                        optionCopyForm optionCopyFrm = new optionCopyForm();
                        Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, optionCopyFrm, false);
                        // A switch still at 0 after the dialog closes stops the loop; any other
                        // value runs the matching step on the next pass.
                        if (optionCopyCaseSwitch == 0)
                        {
                            keepGoing = false;
                        }
                        break;
                }
            } while (keepGoing == true);
        }
        /// <summary>
        /// Deletes the eight saved filter settings from regFolder; nothing is done if that key is
        /// missing.
        /// </summary>
        public static void clearRegistry()
        {
            if (Registry.CurrentUser.OpenSubKey(regFolder) != null) //only delete registry keys if it exists
            {
                Common.Methods.deleteRegistryKey(regFolder, "chkBxPartNumberTo");
                Common.Methods.deleteRegistryKey(regFolder, "chkBxCatalogCodeTo");
                Common.Methods.deleteRegistryKey(regFolder, "chkBxTag1To");
                Common.Methods.deleteRegistryKey(regFolder, "chkBxTag2To");
                Common.Methods.deleteRegistryKey(regFolder, "chkBxTag3To");
                Common.Methods.deleteRegistryKey(regFolder, "chkBxTag4To");
                Common.Methods.deleteRegistryKey(regFolder, "chkBxTag5To");
                Common.Methods.deleteRegistryKey(regFolder, "rdBtnEntireDrawing");
            }

        }
    }
}
