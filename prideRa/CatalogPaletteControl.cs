/*
 * Hosts the part catalog in a palette and turns a chosen part into block references in the active
 * drawing. Events from the reader control run ReadXMLFile, which copies part data into static
 * fields and requests symbol files; OpenBlockFinished records where the downloaded files landed.
 * InsertBlock and the two combine methods read those same statics, so ReadXMLFile must run first
 * for the current part. Each insert method places a reference with a jig, may rotate it with a
 * second jig, and writes part values into attributes by tag. A click timer decides when a single
 * click starts a drag.
 */
using System;
using System.Data;
using System.Drawing;
using System.Linq;
using System.IO;
using System.Windows.Input;
using System.Windows.Forms;
using System.Collections;
using System.Collections.Generic;
using System.Resources;

using EnterpriseManagerControl.v8;

using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.Internal;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Windows;
using Autodesk.Windows;
using Acad = Autodesk.AutoCAD.ApplicationServices.Application;

using Common;

using psCommon;

using blockTools;
using layerTools;
using Configura.Lib;

using static prideRa.Methods;

using psAcCommon;

namespace prideRa
{
    public partial class CatalogPaletteControl : UserControl
    {

        #region Class-level Variables/Properties

        /// <summary>
        /// Replaced by each change event that carries part data; the drop and XML paths read the
        /// part from the XML file instead.
        /// </summary>
        public static EnterpriseManagerControl.v8.ManufactureInformation mfgInfoReturned = new EnterpriseManagerControl.v8.ManufactureInformation();
        public static EnterpriseManagerControl.v8.ManufactureInformation mfgInfoReturnedCopy = new EnterpriseManagerControl.v8.ManufactureInformation();
        /// <summary>
        /// psPlacementOptionsValue selects 2D, 3D or 2D3D handling in OpenBlockFinished and both
        /// combine methods; it is re-read from the registry by ReadXMLFile and the change handler.
        /// </summary>
        public static string folderPath, psPlacementOptionsValue;
        /// <summary>
        /// Part values shared by every palette instance: ReadXMLFile fills them, OpenBlockFinished
        /// and InsertBlock can overwrite Symbol2D and Symbol3D, and the insert methods write them
        /// into block names and attributes.
        /// </summary>
        public static string PartNumber = "", ManufactureID = "", Symbol2D = "", Symbol3D = "";
        public static string EnterpriseCode = "";
        public static string CatalogCode = "";
        /// <summary>
        /// Extra text values written to the IText attribute tags and to slots 6 to 11 of the
        /// cross-reference row.
        /// </summary>
        public static string iText = "", iText2 = "", iText3 = "", iText4 = "", iText5 = "", iText6 = "";
        public static string Quantity = "";
        /// <summary>
        /// Replaced by the XML option code on each read; XMLFileToCrossRef stores an empty string
        /// in its place when it is null.
        /// </summary>
        public static string Options = @"\,\";
        /// <summary>
        /// Appended to the combined block name in both combine methods, so different option sets
        /// give different definitions.
        /// </summary>
        public static string optionsMG = "";
        public static string PartDescription = "";
        /// <summary>
        /// Set when a 2D file arrives and cleared when a 3D file arrives; a 3D file that comes
        /// while it is false sets Symbol2D to the no-graphic marker.
        /// </summary>
        public static bool temp = false;
        public static bool checkError = false;
        /// <summary>
        /// Files of the current part; ReadXMLFile sets both to null before new downloads are
        /// requested.
        /// </summary>
        public static FileInfo dxf2dFileInfo, dxf3dFileInfo;
        public static string tempPartNumber = "";
        public static Point3d point3D, mgpoint3D;
        public static string Dxf2DFilePath = "";
        public static string Dxf3DFilePath = "";
        /// <summary>
        /// While true, the insertion loops in both combine methods place another copy after each
        /// committed one and stop only when a jig is cancelled or the definition is missing.
        /// </summary>
        public static bool repeat = true;
        /// <summary>
        /// Set true after an insertion or rotation succeeds; InsertBlock sets it false at the start
        /// of each transaction.
        /// </summary>
        public static bool Inserted = true;
        /// <summary>
        /// Cross-reference row last built by XMLFileToCrossRef.
        /// </summary>
        public static string[] blockData = { };
        public static double insertingDegrees = 0.0;

        // Dynamic Attribute Defs
        public static string[] attDefsPartNum = psAcCommon.Methods.attDefsPartNum;
        /// <summary>
        /// Each array lists the attribute tags that take one part value; an attribute is matched
        /// against these arrays in a fixed order and only the first match is written.
        /// </summary>
        public static string[] attDefsEnterpriseCode = psAcCommon.Methods.attDefsEnterpriseCode;
        public static string[] attDefsCatalogCode = psAcCommon.Methods.attDefsCatalogCode;
        public static string[] attDefsQty = psAcCommon.Methods.attDefsQty;
        public static string[] attDefsOptions = psAcCommon.Methods.attDefsOptions;
        public static string[] attDefsTag1 = psAcCommon.Methods.attDefsTag1;
        public static string[] attDefsTag2 = psAcCommon.Methods.attDefsTag2;
        public static string[] attDefsTag3 = psAcCommon.Methods.attDefsTag3;
        public static string[] attDefsTag4 = psAcCommon.Methods.attDefsTag4;
        public static string[] attDefsTag5 = psAcCommon.Methods.attDefsTag5;
        public static string[] attDefsDescrip = psAcCommon.Methods.attDefsDescrip;
        public static string[] attDefsIText = psAcCommon.Methods.attDefsIText;
        public static string[] attDefsIText2 = psAcCommon.Methods.attDefsIText2;
        public static string[] attDefsIText3 = psAcCommon.Methods.attDefsIText3;
        public static string[] attDefsIText4 = psAcCommon.Methods.attDefsIText4;
        public static string[] attDefsIText5 = psAcCommon.Methods.attDefsIText5;
        public static string[] attDefsIText6 = psAcCommon.Methods.attDefsIText6;
        public static string[] attDefsConn1 = psAcCommon.Methods.attDefsConn1;
        public static string[] attDefsConn2 = psAcCommon.Methods.attDefsConn2;
        public static string[] attDefsConn3 = psAcCommon.Methods.attDefsConn3;
        public static string[] attDefsConn4 = psAcCommon.Methods.attDefsConn4;

        // MG symbols/coordinates/options
        public static string[] mgSymbol2D = { };
        /// <summary>
        /// Symbol names for multi-graphic parts; ReadXMLFile requests a file for each non-empty
        /// entry when the XML names no single symbol or when the multi-graphic type asks for all of
        /// them.
        /// </summary>
        public static string[] mgSymbol3D = { };
        public static string[] mgCoordinates = { };
        /// <summary>
        /// Each 2D file reported by OpenBlockFinished is appended here.
        /// </summary>
        public static List<FileInfo> fileInfos = new List<FileInfo>();
        public static int counterMgSymbols = 0;
        public static List<PartOptions> option = new List<PartOptions>();
        public static bool done = false;
        /// <summary>
        /// Sub-entities taken from exploded 2D references in CombineMgBlock; its attribute
        /// definitions become attribute references on each inserted combined block. Both combine
        /// methods clear it at the start.
        /// </summary>
        public static DBObjectCollection col = new DBObjectCollection();
        /// <summary>
        /// Entries to place for each view; the 2D list is read from mgBlockPath2D and the 3D list
        /// from mgBlockPath3D.
        /// </summary>
        public static List<BlockData> mgBlocksData = new List<BlockData>();
        public static List<BlockData> mgBlocksData2D = new List<BlockData>();
        public static List<BlockData> mgBlocksData3D = new List<BlockData>();
        /// <summary>
        /// The 2D and 3D folders are set by OpenBlockFinished according to the placement option and
        /// are joined with each BlockName to find the files.
        /// </summary>
        public static string mgBlockPath = "";
        public static string mgBlockPath2D = "";
        public static string mgBlockPath3D = "";

        // Event for beginning the block insertion process
        public static event BeginBlockInsertingEventHandler BeginBlockInserting;
        /// <summary>
        /// Written back to ORTHOMODE before every rotation jig.
        /// </summary>
        public static object UserOrtho;
        // Used to help track the timing of single and double clicks on stencil listview.
        private int milliseconds;
        /// <summary>
        /// Ticks every 100 ms after a first click; the tick handler adds the ticks up in
        /// milliseconds until the system double-click time is reached.
        /// </summary>
        private System.Windows.Forms.Timer doubleClickTimer = new System.Windows.Forms.Timer();
        /// <summary>
        /// isFirstClick is true while no click is being timed; isDoubleClick records a second click
        /// that came within the double-click time.
        /// </summary>
        private bool isFirstClick = true;
        private bool isDoubleClick = false;

        #endregion Class-level Variables/Properties

        #region Constructors

        /// <summary>
        /// The interval is set and the handler attached here, but the timer only starts on the
        /// first mouse-down.
        /// </summary>
        public CatalogPaletteControl()
        {
            // This also assigns the static catalogReaderControl1, so static handlers and
            // DragDropTarget reach the reader control of the most recently initialized palette.
            InitializeComponent();

            // Initialize the timer.
            doubleClickTimer.Interval = 100;
            doubleClickTimer.Tick += doubleClickTimer_Tick;
        }

        /// <summary>
        /// Runs when the palette loads: makes sure a shared settings folder exists, connects the
        /// reader control, and runs one-time settings steps.
        /// </summary>
        private void CatalogPaletteControl_Load(object sender, System.EventArgs e)
        {
            // Create LanleVel settings folder if it does not exist
            string folderPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + @"\ProjectMatrix";
            // The folder sits under the common application data folder shared by all users.
            if (!Directory.Exists(folderPath))
            {
                Directory.CreateDirectory(folderPath);
            }

            // Handlers are attached before the control is initialized, so change and XML events it
            // raises from then on reach this palette.
            catalogReaderControl1.MfcInformationDataChanged += MfcInformationDataChanged;
            catalogReaderControl1.XmlFileGenerated += new EventHandler<EnterpriseManagerControl.v8.CatalogReaderControl.XmlGeneratedEventArgs>(this.XMLFileGenerated);
            catalogReaderControl1.InitializeControl(EnterpriseManagerControl.v8.CatalogReaderControl.CallingApplicationEnum.CommandLine, true);
            catalogReaderControl1.GetServerInformation();

            // Upgrade copies values saved by an earlier application version; the flag limits this
            // to one run, and Save stores the flag.
            if (!Properties.Settings.Default.isUpgraded)
            {
                Properties.Settings.Default.Upgrade();
                Properties.Settings.Default.isUpgraded = true;
                Properties.Settings.Default.Save();
            }

            // The flag is cleared and saved before WriteINI runs, so the INI is written on the
            // first load only, even if that write fails.
            if (Properties.Settings.Default.isFirstUse)
            {
                Properties.Settings.Default.isFirstUse = false;
                Properties.Settings.Default.Save();
                ConfigurationWriter.WriteINI();
            }
        }

        #endregion Constructors

        #region CatalogPaletteControl Methods

        /// <summary>
        /// Called locally from the partpicker control to signal that a block is to be inserted.
        /// </summary>
        public static void MfcInformationDataChanged(object sender, System.EventArgs args)
        {
            // Cross Platform Settings for 2D/3D Insertion
            CatalogReaderControl.MfcInformationDataChangedEventArgs eventArgs = (CatalogReaderControl.MfcInformationDataChangedEventArgs)args;
            // A null args casts to null and is skipped here; args of any other type makes the cast
            // above throw.
            if (eventArgs != null && eventArgs.mfgInformation != null)
            {
                mfgInfoReturned = eventArgs.mfgInformation;

                // The option is read before the event is raised, so the event arguments carry the
                // current registry value.
                psPlacementOptionsValue = registry.psPlacementOptionGet();
                // The event is raised when at least one of the two conversion flags is false; with
                // both set, insertion is not started here.
                if (!Convert2DTo3D.convert2DTO3D || !Convert3DTo2D.convert3DTO2D)
                {
                    // Any one of these run flags being set also stops the event, since those
                    // commands handle the part themselves.
                    if (!replaceBlockForm.runReplaceBlock && !zxfPnForm.runZXF && !SifToDWG.runSifToDWG && !PartPlaceForm.runPN && !PsUpgradeDwg.runPsUpgradeDWG && !LoadXDataToPS.runEQC && !OptionCopy.runOptionCopy && !OptionView.runOptionView)
                        BeginBlockInserting?.Invoke(sender, new BeginBlockInsertingEventArgs(psPlacementOptionsValue));
                }

                // A drop from the drag-and-drop control shows the error message for a failed
                // lookup and only otherwise prepares insertion, builds the cross-reference row and
                // records the part.
                if (DragDropControl.runFromDD == true)
                {
                    if (mfgInfoReturned != null)
                    {
                        // An error code such as "ERROR_DATA" matches, because Contains looks for
                        // the text anywhere in the code.
                        if (mfgInfoReturned.ErrorInformation.Code.Contains("ERROR"))
                        {
                            System.Windows.Forms.MessageBox.Show(mfgInfoReturned.ErrorInformation.Message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        }
                        else
                        {
                            // makeInsertion is set before the XML is read, so the drag-and-drop
                            // control sees an insertion pending.
                            DragDropControl.makeInsertion = true;

                            ReadXMLFile();

                            // This is used to move to the next row in Xref viewer.
                            blockData = XMLFileToCrossRef(blockData);

                            SaveToRegFolder();

                            Inserted = true;
                        }
                    }
                }
                else
                {
                    // Other sources only reload the part and record it; no cross-reference row is
                    // built here.
                    ReadXMLFile();

                    // Creates a folder in the tool palette by Enterprise, Catalog, then Hierarchy
                    SaveToRegFolder();
                }
            }
        }

        /// <summary>
        /// Used to help track the timing of single and double clicks on the stencil listview.
        /// </summary>
        public void catalogReaderControl1_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // The first mouse-down starts timing, and Invalidate repaints the control.
            if (isFirstClick)
            {
                isFirstClick = false;
                Invalidate();
                doubleClickTimer.Start();
            }
            else
            {
                // A second mouse-down before the tick handler reaches the double-click time marks
                // a double click, which stops the drag.
                if (milliseconds < SystemInformation.DoubleClickTime)
                    isDoubleClick = true;
            }
        }

        /// <summary>
        /// Used to help track the timing of single and double clicks on stencil listview.
        /// </summary>
        private void doubleClickTimer_Tick(object sender, EventArgs e)
        {
            // The count rises in steps of 100, so with a double-click time of 500 the check passes
            // on the fifth tick and with 450 also on the fifth (500 is at or above 450).
            milliseconds += 100;

            if (milliseconds >= SystemInformation.DoubleClickTime)
            {
                doubleClickTimer.Stop();

                // Only a single click starts the drag, and the data dragged is the static
                // PartNumber from the last XML read.
                if (!isDoubleClick)
                    catalogReaderControl1.DoDragDrop(PartNumber, DragDropEffects.Copy);

                // The flags and count are reset together so the next click starts a fresh timing
                // run.
                isFirstClick = true;
                isDoubleClick = false;
                milliseconds = 0;
            }
        }

        /// <summary>
        /// The data handed over is fixed text; on drop, DragDropTarget reads the part from the
        /// reader control's DraggedItem instead.
        /// </summary>
        private void lstPartNumber_QueryContinueDrag(object sender, QueryContinueDragEventArgs e)
        {
            // When the item is dropped, hand the drag over to the drawing window.
            if (e.Action == DragAction.Drop)
                Acad.DoDragDrop(this, "No Graphic Available", DragDropEffects.Move | DragDropEffects.Copy | DragDropEffects.Scroll, new DragDropTarget());
        }

        /// <summary>
        /// Order matters: the XML fills the static fields before the cross-reference row copies
        /// them and before the part number is saved to the recent list.
        /// </summary>
        private void XMLFileGenerated(object sender, System.EventArgs args)
        {
            ReadXMLFile();

            // This is used to move to the next row in Xref viewer.
            Inserted = true;
            blockData = XMLFileToCrossRef(blockData);
            SaveToRegFolder();
        }

        /// <summary>
        /// The incoming array is not read; a new array of 18 slots is returned, with slots 0 to 12
        /// filled from the static fields and slots 13 to 17 left null.
        /// </summary>
        public static string[] XMLFileToCrossRef(string[] values)
        {
            // Convert XML file info to crossRef data structure.
            values = new string[18];
            // Slot order: 0 enterprise, 1 part number, 2 and 3 the 2D and 3D symbols, 4 catalog, 5
            // options, 6 to 11 the IText values, 12 quantity.
            values[0] = EnterpriseCode.ToString();
            values[1] = PartNumber.ToString();
            values[2] = Symbol2D.ToString();
            values[3] = Symbol3D.ToString();
            values[4] = CatalogCode.ToString();
            // Options converted to \1\2\3 format
            if (Options != null)
            {
                values[5] = Options.ToString();
            }
            else
            {
                values[5] = "";
            }
            values[6] = iText.ToString();
            values[7] = iText2.ToString();
            values[8] = iText3.ToString();
            values[9] = iText4.ToString();
            values[10] = iText5.ToString();
            values[11] = iText6.ToString();
            values[12] = Quantity.ToString();
            return values;
        }

        /// <summary>
        /// Copies the parsed XML into the static part fields and requests symbol files from the
        /// block downloader; the file locations come back through OpenBlockFinished, or through
        /// OpenBlockError on failure.
        /// </summary>
        public static void ReadXMLFile()
        {
            // The option is set first because OpenBlockFinished reads it when a download finishes.
            psPlacementOptionsValue = registry.psPlacementOptionGet();
            // Reads the XML file from EnterpriseManagerControl and parses the output.

            ReadXML.ReadXMLFile();

            // The values come from ReadXML.blockInfoXML, which ReadXML.ReadXMLFile fills just
            // above.
            ManufactureID = ReadXML.blockInfoXML.ManufacturerId;
            EnterpriseCode = ReadXML.blockInfoXML.ManufacturerCode;
            PartNumber = ReadXML.blockInfoXML.PartName;
            Symbol2D = ReadXML.blockInfoXML.PartDrawing2D;
            Symbol3D = ReadXML.blockInfoXML.PartDrawing3D;
            CatalogCode = ReadXML.blockInfoXML.CatalogCode;
            // Options converted to \1\2\3 format
            Options = ReadXML.blockInfoXML.OptionCode;
            Quantity = ReadXML.blockInfoXML.PartQuantity;

            // The block files of an earlier part are not this part's: without a file of its own a
            // symbol is not built from them.
            dxf2dFileInfo = null;
            dxf3dFileInfo = null;

            // Each call uses a new downloader, so its handlers are attached only for the requests
            // made in this call.
            BlockDownloader blockDownloader = new BlockDownloader();

            // Define Event Handlers to handle the errors or success of opening 2D symbols.
            blockDownloader.OpenBlockFinished += new BlockDownloader.OpenBlockFinishedEventHandler(OpenBlockFinished);
            blockDownloader.OpenBlockError += new BlockDownloader.OpenBlockErrorEventHandler(OpenBlockError);

            // Attempts to open symbol specified in catalog file.
            // Verify that MultiGraphicInformation array has items in it, but that the appropriate Symbol2D word is still blank.

            if (mgSymbol2D.Length > 0 && (Symbol2D.Length == 0))
            {
                // The array route is used only when the XML gave no 2D symbol and the array has
                // entries; a null first entry skips it entirely.
                if (mgSymbol2D[0] != null)
                {
                    // Some enterprises don't pass through the appropriate symbol definition
                    // and instead pass through the raw symbols in the symbol array since the symbol defs have different names.
                    if (EnterpriseCode == "HON")
                    {
                        blockDownloader.GetBlock(ManufactureID, Symbol2D, false, false);
                    }
                    // Symbol2D is overwritten on each pass, so after the loop it holds the last
                    // array entry.
                    for (int i = 0; i < mgSymbol2D.Length; i++)
                    {
                        Symbol2D = mgSymbol2D[i];
                        if (Symbol2D != "" && Symbol2D != null)
                        {
                            blockDownloader.GetBlock(ManufactureID, Symbol2D, false, false);
                        }
                    }
                }
            }
            else if (Symbol2D != "" && Symbol2D != null)
            {
                // With a named 2D symbol, that single symbol is requested.
                blockDownloader.GetBlock(ManufactureID, Symbol2D, false, false);
            }

            // This conditional is needed because we don't actually care about the mgArray for these types
            if (ReadXML.blockInfoXML.MultiGraphicInformationMGType != null)
            {
                // Only the text before the first comma is compared; for example "1,3" gives "1".
                string mgType = ReadXML.blockInfoXML.MultiGraphicInformationMGType.Split(',')[0];
                // Type 1 takes every symbol; type 2 does so except for the "HON" enterprise code.
                if (mgType == "1" || (mgType == "2" && EnterpriseCode != "HON"))
                {
                    // Grab all symbols
                    for (int i = 0; i < mgSymbol2D.Length; i++)
                    {
                        String symbol = mgSymbol2D[i];
                        // An entry equal to the current Symbol2D is skipped, so the symbol
                        // requested by the single-symbol branch is not requested a second time.
                        if (symbol != "" && symbol != null && Symbol2D != symbol)
                        {
                            blockDownloader.GetBlock(ManufactureID, symbol, false, false);
                        }
                    }
                }
            }

            // The 3D requests follow the same rules as the 2D ones, with true as the last argument
            // of GetBlock.
            if (mgSymbol3D.Length > 0 && (Symbol3D.Length == 0))
            {
                if (mgSymbol3D[0] != null)
                {
                    // Some enterprises don't pass through the appropriate symbol definition
                    // and instead pass through the raw symbols in the symbol array since the symbol defs have different names.
                    if (EnterpriseCode == "HON")
                    {
                        blockDownloader.GetBlock(ManufactureID, Symbol3D, false, false);
                    }

                    for (int i = 0; i < mgSymbol3D.Length; i++)
                    {
                        // As in the 2D loop, Symbol3D ends up holding the last array entry.
                        Symbol3D = mgSymbol3D[i];
                        if (Symbol3D != "" && Symbol3D != null)
                        {
                            blockDownloader.GetBlock(ManufactureID, Symbol3D, false, true);
                        }
                    }
                }
            }
            else if (Symbol3D != "" && Symbol3D != null)
            {
                // With a named 3D symbol, that single symbol is requested.
                blockDownloader.GetBlock(ManufactureID, Symbol3D, false, true);
            }

            // This conditional is needed because we don't actually care about the mgArray for these types
            if (ReadXML.blockInfoXML.MultiGraphicInformationMGType != null)
            {
                // Same type test as for 2D; for example "2,1" with any enterprise code other than
                // "HON" requests every 3D entry.
                string mgType = ReadXML.blockInfoXML.MultiGraphicInformationMGType.Split(',')[0];
                if (mgType == "1" || (mgType == "2" && EnterpriseCode != "HON"))
                {
                    // Grab all symbols
                    for (int i = 0; i < mgSymbol3D.Length; i++)
                    {
                        String symbol = mgSymbol3D[i];
                        // The current Symbol3D is skipped, so it is not requested twice.
                        if (symbol != "" && symbol != null && Symbol3D != symbol)
                        {
                            blockDownloader.GetBlock(ManufactureID, symbol, false, true);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The code string is parsed as a number: "2" shows "2 - " and the message, a null code
        /// parses as 0, codes above 5 show nothing, and text that is not a number makes
        /// Convert.ToInt64 throw.
        /// </summary>
        public static void OpenBlockError(string error_code, string error_msg)
        {
            switch (Convert.ToInt64(error_code))
            {
                case 0: // ERR_NETWORK - Failed to connect to the server.
                    System.Windows.Forms.MessageBox.Show(error_code + " - " + error_msg);
                    break;
                case 1: // ERR_EXCEPTION - A Base.NET exception occurred
                    System.Windows.Forms.MessageBox.Show(error_code + " - " + error_msg);
                    break;
                case 2: // ERR_DATA - Invalid format or data
                    System.Windows.Forms.MessageBox.Show(error_code + " - " + error_msg);
                    break;
                case 3: // ERR_GENERIC - A generic error occurred
                    System.Windows.Forms.MessageBox.Show(error_code + " - " + error_msg);
                    break;
                case 4: // ERR_INIT_BASE - Failed to initialize Base.NET
                    System.Windows.Forms.MessageBox.Show(error_code + " - " + error_msg);
                    break;
                case 5: // ERR_SERVER - Server error occurred
                    System.Windows.Forms.MessageBox.Show(error_code + " - " + error_msg);
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Receives the paths of the downloaded files and records them as the 2D or 3D file of the
        /// current part, depending on which temp folder they are in.
        /// </summary>
        public static void OpenBlockFinished(ArrayList dxf_files)
        {
            string path = null;
            // With a temp path of C:\Temp\ this gives C:\Temp\LanleVel Temp\2D. The comparison
            // below is an exact string match, so the folder returned by the downloader must have
            // the same case and no trailing separator.
            string blockPath2D = Path.Combine(Path.GetTempPath(), "LanleVel Temp", "2D");
            string blockPath3D = Path.Combine(Path.GetTempPath(), "LanleVel Temp", "3D");

            // With one file, blocks is just that path, and its folder below decides whether the
            // file counts as 2D or 3D.
            string[] allLinks = (string[])dxf_files.ToArray(typeof(string));
            string blocks = String.Join("\n", allLinks);

            // The 2D folder is recorded for the 2D and 2D3D options, and the 3D folder for the 3D
            // and 2D3D options; other option values leave both unchanged.
            if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                CatalogPaletteControl.mgBlockPath2D = blockPath2D;
            }
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                CatalogPaletteControl.mgBlockPath3D = blockPath3D;
            }

            // An empty list leaves path null, so neither folder test below matches and nothing is
            // recorded.
            if (blocks != "" && blocks != null)
            {
                path = Path.GetDirectoryName(blocks);
            }

            // A file in the 2D folder becomes the current 2D file, is appended to fileInfos, and
            // sets temp so that a later 3D file does not mark the part as having no graphic.
            if (blockPath2D == path)
            {
                dxf2dFileInfo = new FileInfo(blocks);
                fileInfos.Add(dxf2dFileInfo);
                CatalogPaletteControl.Dxf2DFilePath = blocks;
                CatalogPaletteControl.temp = true;
            }

            // A 3D file with no 2D file recorded since the last 3D file sets Symbol2D to "nogra",
            // which InsertBlock finds by testing for "NOGRA" after ToUpper.
            if (blockPath3D == path && CatalogPaletteControl.temp == false)
            {
                Symbol2D = "nogra";
            }

            // temp is cleared after each 3D file, so the next part starts with no 2D file
            // recorded.
            if (blockPath3D == path)
            {
                dxf3dFileInfo = new FileInfo(blocks);
                CatalogPaletteControl.Dxf3DFilePath = blocks;
                CatalogPaletteControl.temp = false;
            }
        }

        /// <summary>
        /// Runs only when valid.str accepts PartNumber; the list is read, the number appended, and
        /// the whole list passed back to saveLast50 with the new number.
        /// </summary>
        public static void SaveToRegFolder()
        {
            // Adds recently inserted block to the 'recently inserted' menu of the palette.
            if (valid.str(PartNumber))
            {
                List<string> pn50 = Common.Methods.readLast50(OemPn.regFolder, "lstPartNumber").ToList();
                pn50.Add(PartNumber);
                Common.Methods.saveLast50(OemPn.regFolder, "lstPartNumber", PartNumber, pn50.ToArray());
            }
        }

        /// <summary>
        /// Builds one combined block from several 2D and 3D symbol files and inserts it with jigs.
        /// A first transaction loads each DXF as a definition and places a temporary reference; a
        /// second clones those references into a definition named after the part and erases them. A
        /// loop then inserts that definition, rotates it and fills its attributes, repeating while
        /// repeat is true.
        /// </summary>
        public static void CombineMgBlock()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            IEnumerable<BlockData> allBlocks = CatalogPaletteControl.mgBlocksData2D.Concat(CatalogPaletteControl.mgBlocksData3D);

            // The document lock covers all three transactions and the insertion loop.
            using (doc.LockDocument())
            {

            // Variables
            List<string> tags = new List<string>();
            List<ObjectId> mgBlockIds = new List<ObjectId>();
            string blockName = "";
            string combinedBlockName = "";
            Boolean attributes = false;
            Boolean isFirstBlock = false;
            // col is cleared so attribute definitions from an earlier part do not reach this one.
            col.Clear();
            Vector3d[] blockRefNodes = null;

            // This is needed if we are only using 2d or only using 3d.
            if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                // The layers are created for the views the option uses: 2D and 2D3D get the 2D
                // layer, 3D and 2D3D the 3D layer.
                psAcCommon.Layers.createPs2dLayer();
            }
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                psAcCommon.Layers.createPs3dLayer();
            }

            string ps2dLayerName = null;
            string ps3dLayerName = null;

            if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps2dLayerName = psAcCommon.Layers.ps2dLayerName;
            }
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps3dLayerName = psAcCommon.Layers.ps3dLayerName;
            }

            try
            {
                // A return from an inner catch leaves this transaction without Commit, so all
                // definitions and references made in this pass are rolled back.
                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
                    {
                        BlockTable blkTbl = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);

                        foreach (BlockData blockD in CatalogPaletteControl.mgBlocksData2D)
                        {
                            // For example a folder ending in "2D" and a BlockName of "A.dxf" give
                            // that folder followed by "\A.dxf"; entries whose file is missing are
                            // skipped without a message.
                            string blockPath = CatalogPaletteControl.mgBlockPath2D + @"\" + blockD.BlockName;

                            try
                            {
                                // Check to see if the dxf file is actually there in the temp folder
                                if (File.Exists(blockPath))
                                {
                                    // Read dxf into temp block.
                                    // https://forums.autodesk.com/t5/net/inserting-a-dxf-with-net/m-p/871088#M43632
                                    using (Database database = new Database(false, true))
                                    {
                                        // Read the DXF file into this database
                                        database.DxfIn(blockPath, CatalogPaletteControl.mgBlockPath2D + @"\" + "log.txt");

                                        // The scratch database holds the DXF content only for this
                                        // call; Insert turns it into a definition named BlockName
                                        // in the active drawing.
                                        doc.Database.Insert(blockD.BlockName, database, true);
                                    }
                                    using (ResultBuffer args = new ResultBuffer())
                                    {
                                        // The BLOCKICON command and the block name are passed to
                                        // acedCmd for the new definition.
                                        args.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                                        args.Add(new TypedValue((int)LispDataType.Text, blockD.BlockName));
                                        aCommon.Methods.acedCmd(args.UnmanagedObject);
                                    }
                                    // The reference is exploded before its rotation is set, so the
                                    // sub-entities in col use the unrotated placement at
                                    // InsertionPoint.
                                    using (BlockReference br = new BlockReference(blockD.InsertionPoint, blkTbl[blockD.BlockName]))
                                    {
                                        DBObjectCollection subEntsColl = new DBObjectCollection();
                                        br.Explode(subEntsColl);

                                        // After the first block, attribute definitions whose tag
                                        // came from the first block are left out; for example a
                                        // second block with a tag already seen adds its geometry
                                        // but not that attribute. Tags are only recorded from the
                                        // first block.
                                        if (attributes)
                                        {
                                            foreach (DBObject tempObj in subEntsColl)
                                            {
                                                AttributeDefinition attDefinition = tempObj as AttributeDefinition;

                                                if (attDefinition == null || !tags.Contains(attDefinition.Tag))
                                                {
                                                    CatalogPaletteControl.col.Add(tempObj);
                                                }
                                            }
                                        }

                                        // The first block adds all its sub-entities and records
                                        // the tag of each attribute definition.
                                        if (!attributes)
                                        {
                                            foreach (DBObject tempObj in subEntsColl)
                                            {
                                                AttributeDefinition attDefinition = tempObj as AttributeDefinition;

                                                if (attDefinition != null)
                                                {
                                                    tags.Add(attDefinition.Tag);
                                                }

                                                CatalogPaletteControl.col.Add(tempObj);
                                            }
                                        }

                                        // Rotate br here.
                                        // Will be in radians
                                        br.Rotation = blockD.Angle * (Math.PI / 180);

                                        // The reference is appended to whichever space is current,
                                        // model or paper.
                                        BlockTableRecord curSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                        ObjectId brId = curSpace.AppendEntity(br);

                                        tr.AddNewlyCreatedDBObject(br, true);

                                        // The ids are kept so the second transaction can clone and
                                        // then erase these temporary references.
                                        mgBlockIds.Add(brId);

                                        // The insertion nodes for the jig come from the first 2D
                                        // definition, measured from its origin.
                                        if (attributes == false)
                                        {
                                            BlockTableRecord blockDef = (BlockTableRecord)tr.GetObject(blkTbl[blockD.BlockName], OpenMode.ForRead);

                                            Vector3d ptz = new Vector3d(blockDef.Origin.X, blockDef.Origin.Y, blockDef.Origin.Z);
                                            blockRefNodes = blockTools.Methods.getBlockReferenceNodeVectors(blockDef, tr, ptz);

                                            attributes = true;
                                            blockName = blockD.BlockName;
                                        }
                                    } // End of using
                                }
                            }
                            catch (Autodesk.AutoCAD.Runtime.Exception ex)
                            {
                                ed.WriteMessage(ex.Message);
                                // A failing block ends the whole method after the message, so
                                // nothing is inserted.
                                return;
                            }
                        }
                    }
                    if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
                    {
                        // The 3D pass places references the same way but does not explode them, so
                        // 3D attribute definitions never reach col.
                        BlockTable blkTbl3d = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);

                        foreach (BlockData blockD in CatalogPaletteControl.mgBlocksData3D)
                        {
                            string blockPath = CatalogPaletteControl.mgBlockPath3D + @"\" + blockD.BlockName;

                            try
                            {
                                // Check to see if the dxf file is actually there in the temp folder
                                if (File.Exists(blockPath))
                                {
                                    // Read dxf into temp block.
                                    // https://forums.autodesk.com/t5/net/inserting-a-dxf-with-net/m-p/871088#M43632
                                    using (Database database = new Database(false, true))
                                    {
                                        // Read the DXF file into this database
                                        database.DxfIn(blockPath, CatalogPaletteControl.mgBlockPath3D + @"\" + "log.txt");

                                        doc.Database.Insert(blockD.BlockName, database, true);
                                    }
                                    using (ResultBuffer args = new ResultBuffer())
                                    {
                                        args.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                                        args.Add(new TypedValue((int)LispDataType.Text, blockD.BlockName));
                                        aCommon.Methods.acedCmd(args.UnmanagedObject);
                                    }
                                    using (BlockReference brr = new BlockReference(blockD.InsertionPoint, blkTbl3d[blockD.BlockName]))
                                    {
                                        // Rotate br here.
                                        // Will be in radians
                                        brr.Rotation = blockD.Angle * (Math.PI / 180);

                                        BlockTableRecord curSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                        ObjectId brrId = curSpace.AppendEntity(brr);

                                        tr.AddNewlyCreatedDBObject(brr, true);

                                        mgBlockIds.Add(brrId);

                                        // Write the correct block name for 3d
                                        if (!isFirstBlock)
                                        {
                                            // The first 3D definition replaces any nodes from the
                                            // 2D pass and raises them by Default3DHt: an origin Z
                                            // of 0 with a height of 30 gives a node origin Z of
                                            // 30.
                                            BlockTableRecord blockDef = (BlockTableRecord)tr.GetObject(blkTbl3d[blockD.BlockName], OpenMode.ForRead);

                                            // Handle Z-Offset.
                                            Vector3d ptz = new Vector3d(blockDef.Origin.X, blockDef.Origin.Y, blockDef.Origin.Z + blockD.Default3DHt);
                                            blockRefNodes = blockTools.Methods.getBlockReferenceNodeVectors(blockDef, tr, ptz);

                                            isFirstBlock = true;
                                            blockName = blockD.BlockName;
                                        }
                                    } // End of using
                                }
                            }
                            catch (Autodesk.AutoCAD.Runtime.Exception ex)
                            {
                                ed.WriteMessage(ex.Message);
                                return;
                            }
                        }
                    }

                    // The definitions and temporary references are committed together before the
                    // second transaction reads them.
                    tr.Commit();
                }
            }
            catch (Autodesk.AutoCAD.Runtime.Exception ex)
            {
                // Errors outside the per-block catches are reported and the method carries on to
                // the combine step.
                ed.WriteMessage(ex.Message);
            }

            ObjectIdCollection mgObjectId = new ObjectIdCollection();
            ObjectIdCollection AllmgObjectId = new ObjectIdCollection();
            try
            {
                // For example enterprise "AB", catalog "C1", part "P" and options "X" give
                // "AB_C1_P_X" for 2D, "AB_C1_P_X_-3" for 3D and "AB_C1_P_X_2D3D" for 2D3D; any
                // other option value leaves the name empty.
                if (psPlacementOptionsValue == "2D")
                {
                    combinedBlockName = EnterpriseCode + "_" + CatalogCode + "_" + PartNumber + "_" + optionsMG;
                }
                if (psPlacementOptionsValue == "3D")
                {
                    combinedBlockName = EnterpriseCode + "_" + CatalogCode + "_" + PartNumber + "_" + optionsMG + "_-3";
                }
                if (psPlacementOptionsValue == "2D3D")
                {
                    combinedBlockName = EnterpriseCode + "_" + CatalogCode + "_" + PartNumber + "_" + optionsMG + "_2D3D";
                }
                // Used to take the blocks created above and combine them to a new block.
                using (Transaction tr2 = db.TransactionManager.StartTransaction())
                {
                    BlockTable blkTable = (BlockTable)tr2.GetObject(db.BlockTableId, OpenMode.ForWrite);

                    ObjectId[] allObjects = mgBlockIds.ToArray();
                    // curBlock stays null when a definition with this name already exists, so no
                    // clones are made and the existing definition is reused.
                    ObjectId curBlock = new ObjectId();
                    BlockTableRecord combinedBlock = new BlockTableRecord();

                    // If Block name does not exist, makes a new block.
                    if (!blkTable.Has(combinedBlockName))
                    {
                        combinedBlock.Name = combinedBlockName;
                        blkTable.Add(combinedBlock);
                        tr2.AddNewlyCreatedDBObject(combinedBlock, true);
                        curBlock = blkTable[combinedBlockName];
                    }

                    // If there is at least one block to insert into the block.
                    if (allObjects.Length > 0)
                    {
                        ObjectIdCollection idsToClone = new ObjectIdCollection(allObjects);
                        IdMapping idMap = new IdMapping();
                        if (!curBlock.IsNull)
                            db.DeepCloneObjects(idsToClone, curBlock, idMap, false);
                        // The temporary references are erased whether or not they were cloned,
                        // leaving only the definitions.
                        foreach (ObjectId id in allObjects)
                        {
                            Entity ent2 = tr2.GetObject(id, OpenMode.ForWrite, false) as Entity;

                            if (ent2 != null)
                            {
                                ent2.Erase();
                            }
                        }
                    }
                    tr2.Commit();
                }
            }
            catch (Autodesk.AutoCAD.Runtime.Exception ex)
            {
                ed.WriteMessage(ex.Message);
                return;
            }

            // Each pass inserts one more copy in its own transaction; a cancelled jig or a missing
            // definition breaks out.
            do
            {
                using (Transaction tr2 = db.TransactionManager.StartTransaction())
                {
                    BlockTable blkTable = (BlockTable)tr2.GetObject(db.BlockTableId, OpenMode.ForWrite);

                    // This checks to see if the name exists, and if it doesn't then returns nothing.
                    if (!blkTable.Has(combinedBlockName))
                    {
                        ed.WriteMessage("\nBlock not found.");
                        break;
                    }
                    else
                    {
                        // Insert the default block to the current space.
                        BlockTableRecord curSpace2 = (BlockTableRecord)tr2.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                        // The reference starts at the origin, and the jig then moves it.
                        BlockReference rbr = new BlockReference(new Point3d(), blkTable[combinedBlockName]);
                        curSpace2.AppendEntity(rbr);
                        tr2.AddNewlyCreatedDBObject(rbr, true);

                        // Gets the definition table of the block we just inserted.
                        BlockTableRecord prev = (BlockTableRecord)tr2.GetObject(blkTable[combinedBlockName], OpenMode.ForWrite);

                        // Gets the attribute information of the block we just inserted.
                        Dictionary<ObjectId, AttInfo> attribs = null;
                        if (!rbr.ObjectId.IsNull)
                        {
                            // The attribute information is taken before the jig runs and passed to
                            // it.
                            attribs = Methods.getDictionaryAttributeInformation(tr2, prev, rbr);
                        }

                        // Snap is set only for the length of the placement jig, inside the system
                        // variable cache.
                        using (new aCommon.SysVarCache())
                        {
                            insertPn.SetSnap();
                            BlockJig jig = new BlockJig(tr2, rbr, attribs, blockRefNodes);

                            // The multi-graphic XData is written on the new reference before the
                            // jig runs.
                            xData.SetXDataMultiGraph(tr2.GetObject(rbr.ObjectId, OpenMode.ForRead));

                            // Perform the prompt
                            if (jig.Run() != PromptStatus.OK)
                            {
                                jig.Cleanup();

                                // If it doesn't get a result, erase the inserted block.
                                rbr.Erase();
                                tr2.Commit();
                                break;
                            }

                            jig.Cleanup();

                            insertPn.ResetSnap();
                        }

                        // Goes through the sub-entities of the block and inserts all the attributes.
                        // Note, no texts currently get inserted by this.
                        foreach (DBObject obj in CatalogPaletteControl.col)
                        {
                            // Only non-constant attribute definitions from col become attribute
                            // references, placed with the reference's transform after the jig has
                            // moved it.
                            if (obj is AttributeDefinition)
                            {
                                AttributeDefinition attDefinition = obj as AttributeDefinition;

                                if (!attDefinition.Constant)
                                {
                                    using (AttributeReference attRef = new AttributeReference())
                                    {
                                        attRef.SetAttributeFromBlock(attDefinition, rbr.BlockTransform);
                                        rbr.AttributeCollection.AppendAttribute(attRef);
                                    }
                                }
                            }
                        }

                        // Rotate block.
                        if (rbr != null && rbr != default(BlockReference) && rbr != null)
                        {
                            // Gets the block entity
                            DBObject blck2 = tr2.GetObject(rbr.ObjectId, OpenMode.ForRead);
                            Entity ent = blck2 as Entity;

                            // The base point and angle are read from insertPn after the placement
                            // jig has run.
                            Point3d rotationBasePoint = insertPn.rotationBasePoint;

                            // Blocks will/should always have the current user coordinate system (UCS) as their
                            // normal, which is stored in this variable.
                            Matrix3d curUCS = ed.CurrentUserCoordinateSystem;

                            // Get storedAngle and store
                            double storedAngle = insertPn.GetStoredRotation(blck2);

                            // If the block entity exists, go on to the rotation jig.
                            if (ent != null)
                            {
                                // Rotate block jig.
                                if (!insertPn.skipRotating)
                                {
                                    // ORTHOMODE is set to the user's value before the rotation
                                    // jig.
                                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("ORTHOMODE", UserOrtho);

                                    RotateJig rotateJig = new RotateJig(ent, rotationBasePoint, storedAngle, curUCS);

                                    // An accepted rotation marks the part as inserted; a cancelled
                                    // one still applies the rotation below with the angle insertPn
                                    // holds.
                                    if (ed.Drag(rotateJig).Status == PromptStatus.OK)
                                    {
                                        rotateJig.Cleanup();
                                        rotateJig.GetEntity().Dispose();
                                        CatalogPaletteControl.Inserted = true;
                                    }
                                }

                                // Rotate the block based on how much the rotation jig calculates.
                                Matrix3d BlockMat = Matrix3d.Rotation(insertPn.rotationAngle - storedAngle, curUCS.CoordinateSystem3d.Zaxis, rotationBasePoint);
                                blck2.UpgradeOpen();
                                ent.TransformBy(BlockMat);
                            }
                        }

                        // Each attribute takes the first part value whose tag list contains its
                        // tag; a value that valid.str rejects leaves the attribute's default text.
                        foreach (ObjectId attributeId in rbr.AttributeCollection)
                        {
                            AttributeReference aRef = tr2.GetObject(attributeId, OpenMode.ForWrite) as AttributeReference;

                            if (aRef != null)
                            {
                                if (attDefsPartNum.Contains(aRef.Tag))
                                {
                                    if (valid.str(PartNumber))
                                    {
                                        aRef.TextString = PartNumber;
                                    }
                                }
                                else if (attDefsEnterpriseCode.Contains(aRef.Tag))
                                {
                                    if (valid.str(EnterpriseCode))
                                    {
                                        aRef.TextString = EnterpriseCode;
                                    }
                                }
                                else if (attDefsCatalogCode.Contains(aRef.Tag))
                                {
                                    if (valid.str(CatalogCode))
                                    {
                                        aRef.TextString = CatalogCode;
                                    }
                                }
                                else if (attDefsQty.Contains(aRef.Tag))
                                {
                                    if (valid.str(Quantity))
                                    {
                                        aRef.TextString = Quantity;
                                    }
                                }
                                else if (attDefsOptions.Contains(aRef.Tag))
                                {
                                    if (valid.str(Options))
                                    {
                                        aRef.TextString = Options;
                                    }
                                }
                                else if (attDefsDescrip.Contains(aRef.Tag))
                                {
                                    if (valid.str(PartDescription))
                                    {
                                        aRef.TextString = PartDescription;
                                    }
                                }
                                else if (attDefsIText.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText))
                                    {
                                        aRef.TextString = iText;
                                    }
                                }
                                else if (attDefsIText2.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText2))
                                    {
                                        aRef.TextString = iText2;
                                    }
                                }
                                else if (attDefsIText3.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText3))
                                    {
                                        aRef.TextString = iText3;
                                    }
                                }
                                else if (attDefsIText4.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText4))
                                    {
                                        aRef.TextString = iText4;
                                    }
                                }
                                else if (attDefsIText5.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText5))
                                    {
                                        aRef.TextString = iText5;
                                    }
                                }
                                else if (attDefsIText6.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText6))
                                    {
                                        aRef.TextString = iText6;
                                    }
                                }
                            }
                        }

                        // Each copy is committed before the next pass starts.
                        tr2.Commit();
                    }
                }
            } while (repeat == true);
            }
        }

        /// <summary>
        /// Builds a 2D definition and a 3D definition from the symbol lists and, for 2D3D, a parent
        /// definition holding a reference to each, then inserts the parent with jigs. Unlike
        /// CombineMgBlock, every file is read without an existence check, and the 3D nodes get no
        /// height offset.
        /// </summary>
        public static void CombineMgBlock2D3D()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;

            using (doc.LockDocument())
            {

            List<ObjectId> mgBlockIds = new List<ObjectId>();
            string combinedBlockName = "";
            string blockName = "";
            string block3dName = "";
            string parentBlockName = null;
            Boolean isFirstBlock = false;
            Boolean isFirstBlock3d = false;
            // An empty starting array lets the 3D pass skip zero ids when the 2D pass did not run.
            ObjectId[] allObjects = { };
            ObjectId curBlock = ObjectId.Null;
            ObjectId curBlock3d = ObjectId.Null;
            // col is cleared and not filled in this method, so the insertion loop below adds no
            // attribute references from it.
            col.Clear();
            // defaultBlock is replaced by a new record in the 2D pass.
            BlockTableRecord defaultBlock = null;

            // Vector will be used to get block reference node vectors
            Vector3d[] blockRefNodes = null;

            // Same layer rules as in CombineMgBlock: the 2D layer for 2D and 2D3D, the 3D layer
            // for 3D and 2D3D.
            if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                psAcCommon.Layers.createPs2dLayer();
            }
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                psAcCommon.Layers.createPs3dLayer();
            }

            string ps2dLayerName = null;
            string ps3dLayerName = null;

            // The layer names are used later to put the parent references on these layers.
            if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps2dLayerName = psAcCommon.Layers.ps2dLayerName;
            }
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                ps3dLayerName = psAcCommon.Layers.ps3dLayerName;
            }

            try
            {
                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
                    {
                        BlockTable blkTbl = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);

                        foreach (BlockData blockD in CatalogPaletteControl.mgBlocksData2D)
                        {
                            string blockPath = CatalogPaletteControl.mgBlockPath2D + @"\" + blockD.BlockName;

                            // A DXF or insertion failure reports the message and returns, rolling
                            // back this transaction.
                            try
                            {
                                // Read dxf into temp block.
                                // https://forums.autodesk.com/t5/net/inserting-a-dxf-with-net/m-p/871088#M43632
                                using (Database database = new Database(false, true))
                                {
                                    // Read the DXF file into this database
                                    database.DxfIn(blockPath, CatalogPaletteControl.mgBlockPath2D + @"\" + "log.txt");

                                    doc.Database.Insert(blockD.BlockName, database, true);
                                }
                                using (ResultBuffer args = new ResultBuffer())
                                {
                                    args.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                                    args.Add(new TypedValue((int)LispDataType.Text, blockD.BlockName));
                                    aCommon.Methods.acedCmd(args.UnmanagedObject);
                                }
                                using (BlockReference br = new BlockReference(blockD.InsertionPoint, blkTbl[blockD.BlockName]))
                                {
                                    DBObjectCollection subEntsColl = new DBObjectCollection();
                                    br.Explode(subEntsColl);

                                    // Rotate br here.
                                    // Will be in radians
                                    br.Rotation = blockD.Angle * (Math.PI / 180);

                                    BlockTableRecord curSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                    ObjectId brId = curSpace.AppendEntity(br);

                                    tr.AddNewlyCreatedDBObject(br, true);

                                    mgBlockIds.Add(brId);

                                    // The first 2D entry supplies both the node vectors for the
                                    // jig and the name of the 2D definition that receives the
                                    // clones.
                                    if (isFirstBlock == false)
                                    {
                                        BlockTableRecord blockDef = (BlockTableRecord)tr.GetObject(blkTbl[blockD.BlockName], OpenMode.ForRead);

                                        Vector3d ptz = new Vector3d(blockDef.Origin.X, blockDef.Origin.Y, blockDef.Origin.Z);
                                        blockRefNodes = blockTools.Methods.getBlockReferenceNodeVectors(blockDef, tr, ptz);

                                        isFirstBlock = true;
                                        blockName = blockD.BlockName;
                                    }
                                } // End of using
                            }
                            catch (Autodesk.AutoCAD.Runtime.Exception ex)
                            {
                                ed.WriteMessage(ex.Message);
                                return;
                            }
                        }

                        // The block table is opened for write so a definition can be added.
                        blkTbl = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForWrite);

                        // At this point mgBlockIds holds only the 2D references.
                        allObjects = mgBlockIds.ToArray();
                        defaultBlock = new BlockTableRecord();

                        // If the block name does not exist, make a new block.
                        if (!blkTbl.Has(blockName))
                        {
                            defaultBlock.Name = blockName;
                            blkTbl.Add(defaultBlock);
                            tr.AddNewlyCreatedDBObject(defaultBlock, true);
                            curBlock = blkTbl[blockName];
                        }

                        // curBlock is taken from the table either way. If a definition with this
                        // name already existed, the clones are appended to it, next to its
                        // existing content.
                        curBlock = (blkTbl[blockName]);

                        if (allObjects.Length > 0)
                        {
                            ObjectIdCollection idsToClone = new ObjectIdCollection(allObjects);
                            IdMapping idMap = new IdMapping();
                            db.DeepCloneObjects(idsToClone, curBlock, idMap, false);
                        }
                    }
                    // The 3D pass repeats the 2D steps with the 3D list; the first 3D entry names
                    // the 3D definition and replaces the node vectors.
                    if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
                    {
                        BlockTable blkTbl3d = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);

                        foreach (BlockData blockD in CatalogPaletteControl.mgBlocksData3D)
                        {
                            string blockPath = CatalogPaletteControl.mgBlockPath3D + @"\" + blockD.BlockName;

                            try
                            {
                                // Read dxf into temp block.
                                // https://forums.autodesk.com/t5/net/inserting-a-dxf-with-net/m-p/871088#M43632
                                using (Database database = new Database(false, true))
                                {
                                    // Read the DXF file into this database
                                    database.DxfIn(blockPath, CatalogPaletteControl.mgBlockPath3D + @"\" + "log.txt");

                                    doc.Database.Insert(blockD.BlockName, database, true);
                                }
                                using (ResultBuffer args = new ResultBuffer())
                                {
                                    args.Add(new TypedValue((int)LispDataType.Text, "._BLOCKICON"));
                                    args.Add(new TypedValue((int)LispDataType.Text, blockD.BlockName));
                                    aCommon.Methods.acedCmd(args.UnmanagedObject);
                                }
                                using (BlockReference brr = new BlockReference(blockD.InsertionPoint, blkTbl3d[blockD.BlockName]))
                                {
                                    // Rotate br here.
                                    // Will be in radians
                                    brr.Rotation = blockD.Angle * (Math.PI / 180);

                                    BlockTableRecord curSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                                    ObjectId brrId = curSpace.AppendEntity(brr);

                                    tr.AddNewlyCreatedDBObject(brr, true);

                                    mgBlockIds.Add(brrId);

                                    // Write the correct block name for 3d
                                    if (isFirstBlock3d == false)
                                    {
                                        BlockTableRecord blockDef = (BlockTableRecord)tr.GetObject(blkTbl3d[blockD.BlockName], OpenMode.ForRead);

                                        // The origin is used as it is, with no Default3DHt offset.
                                        Vector3d ptz = new Vector3d(blockDef.Origin.X, blockDef.Origin.Y, blockDef.Origin.Z);
                                        blockRefNodes = blockTools.Methods.getBlockReferenceNodeVectors(blockDef, tr, ptz);

                                        isFirstBlock3d = true;
                                        block3dName = blockD.BlockName;
                                    }
                                } // End of using
                            }
                            catch (Autodesk.AutoCAD.Runtime.Exception ex)
                            {
                                ed.WriteMessage(ex.Message);
                                return;
                            }
                        }

                        blkTbl3d = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForWrite);

                        // mgBlockIds is not cleared after the 2D pass, so the 2D reference ids,
                        // counted by the array from that pass, are skipped here.
                        allObjects = mgBlockIds.Skip(allObjects.Length).ToArray();
                        // For example two 2D and three 3D references: the 2D array had length 2,
                        // so Skip(2) leaves the three 3D ids.
                        curBlock3d = ObjectId.Null;
                        BlockTableRecord newBlock3d = new BlockTableRecord();

                        { // If the block name does not exist, make a new block.
                            if (!blkTbl3d.Has(block3dName))
                            {
                                newBlock3d.Name = block3dName;
                                blkTbl3d.Add(newBlock3d);
                                tr.AddNewlyCreatedDBObject(newBlock3d, true);
                                curBlock3d = blkTbl3d[block3dName];
                            }

                            curBlock3d = (blkTbl3d[block3dName]);

                            if (allObjects.Length > 0)
                            {
                                ObjectIdCollection idsToClone = new ObjectIdCollection(allObjects);
                                IdMapping idMap = new IdMapping();
                                db.DeepCloneObjects(idsToClone, curBlock3d, idMap, false);
                            }
                        }
                    }

                    // Both definitions are committed before the parent is built from them.
                    tr.Commit();
                }
            }
            catch (Autodesk.AutoCAD.Runtime.Exception ex)
            {
                ed.WriteMessage(ex.Message);
            }

            // The ids of the ATTDEF entities in the 2D definition, and of their clones in the
            // current space.
            ObjectIdCollection attributesTextArray = new ObjectIdCollection();
            ObjectIdCollection attributesTextClones = new ObjectIdCollection();

            try
            {
                // The same names as in CombineMgBlock, except that 2D3D adds "_-2D3D":
                // "AB_C1_P_X_-2D3D" for the earlier example.
                if (psPlacementOptionsValue == "2D")
                {
                    combinedBlockName = EnterpriseCode + "_" + CatalogCode + "_" + PartNumber + "_" + optionsMG;
                }
                if (psPlacementOptionsValue == "3D")
                {
                    combinedBlockName = EnterpriseCode + "_" + CatalogCode + "_" + PartNumber + "_" + optionsMG + "_-3";
                }
                if (psPlacementOptionsValue == "2D3D")
                {
                    combinedBlockName = EnterpriseCode + "_" + CatalogCode + "_" + PartNumber + "_" + optionsMG + "_-2D3D";
                }

                using (Transaction tr = db.TransactionManager.StartTransaction())
                {
                    // Used to take the blocks created above and combine them to a new block.
                    BlockTable blkTable = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForWrite);

                    // Every temporary reference from both passes is erased at the end of this
                    // transaction.
                    allObjects = mgBlockIds.ToArray();
                    ObjectId parentBlockId = new ObjectId();
                    BlockTableRecord curSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                    BlockTableRecord defaultBlock2D;
                    BlockTableRecord defaultBlock3D;
                    BlockReference parentBlock2D = null;
                    BlockReference parentBlock3D = null;

                    // The 2D parent reference and the list of 2D attribute definitions are built
                    // only for the 2D3D option.
                    if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
                    {
                        if (blkTable.Has(blockName))
                        {
                            defaultBlock2D = (BlockTableRecord)tr.GetObject(blkTable[blockName], OpenMode.ForRead);
                            // A reference at the origin to the 2D definition, to be placed inside
                            // the parent.
                            parentBlock2D = new BlockReference(new Point3d(), defaultBlock2D.ObjectId);

                            // The layer is set only when the layer exists in the drawing.
                            if (layerTools.Methods.existLayer(ps2dLayerName))
                            {
                                parentBlock2D.Layer = ps2dLayerName;
                            }

                            if (registry.isPsPlacementOption2D(psPlacementOptionsValue))
                            {
                                curSpace.AppendEntity(parentBlock2D);
                                tr.AddNewlyCreatedDBObject(parentBlock2D, true);
                            }

                            // Entities are picked by their DXF class name, and the cast is checked
                            // before the id is kept.
                            foreach (ObjectId objectId in defaultBlock2D)
                            {
                                Entity entity = (Entity)tr.GetObject(objectId, OpenMode.ForRead);

                                string rxClassDxfName = entity.GetRXClass().DxfName;

                                if (rxClassDxfName == "ATTDEF")
                                {
                                    AttributeDefinition attDef = entity as AttributeDefinition;

                                    if (attDef != null)
                                    {
                                        attributesTextArray.Add(objectId);
                                    }
                                }
                            }
                        }
                    }

                    // The 3D parent reference is built for the 3D and 2D3D options when the 3D
                    // definition exists.
                    if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
                    {
                        if (blkTable.Has(block3dName))
                        {
                            defaultBlock3D = (BlockTableRecord)tr.GetObject(blkTable[block3dName], OpenMode.ForRead);

                            // GetBlockId if unable to get an object id from a handle.
                            ObjectId block3dId = MakePnBlockDefNew.getNonErasedTableRecordId(blkTable.Id, block3dName);

                            parentBlock3D = new BlockReference(new Point3d(), block3dId);

                            if (layerTools.Methods.existLayer(ps3dLayerName))
                            {
                                parentBlock3D.Layer = ps3dLayerName;
                            }

                            // Copy objects to the current workspace.
                            IdMapping idMap = new IdMapping();
                            // The 2D attribute definitions are cloned into the current space; with
                            // the 3D option alone the list is empty and nothing is cloned.
                            db.DeepCloneObjects(attributesTextArray, db.CurrentSpaceId, idMap, false);

                            foreach (IdPair xlatpair in idMap)
                            {
                                // Only primary pairs, the objects asked for directly, are kept as
                                // clones.
                                if (xlatpair.IsPrimary)
                                {
                                    Entity ent = (Entity)tr.GetObject(xlatpair.Value, OpenMode.ForRead);

                                    if (ent != null)
                                    {
                                        attributesTextClones.Add(ent.ObjectId);
                                    }
                                }
                            }
                        }
                    }

                    // An existing parent definition with this name is kept, and the new parent
                    // parts are discarded.
                    if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && !blkTable.Has(combinedBlockName))
                    {
                        // Make the parent block holding the 2d and 3d blocks.
                        parentBlockName = combinedBlockName;

                        // The parent definition has its origin at (0, 0, 0), the same point the 2D
                        // and 3D references use.
                        BlockTableRecord parentBlockTR = new BlockTableRecord();

                        parentBlockTR.Name = parentBlockName;

                        parentBlockTR.Origin = new Point3d(0, 0, 0);

                        blkTable.Add(parentBlockTR);
                        tr.AddNewlyCreatedDBObject(parentBlockTR, true);

                        // The 2D reference goes into the parent only when the 2D definition
                        // existed.
                        if (parentBlock2D != null)
                        {
                            parentBlockTR.AppendEntity(parentBlock2D);
                            tr.AddNewlyCreatedDBObject(parentBlock2D, true);
                        }

                        if (parentBlock3D != null)
                        {
                            parentBlockTR.AppendEntity(parentBlock3D);

                            // The cloned attribute definitions move from the current space into
                            // the parent, so they belong to the parent definition.
                            parentBlockTR.AssumeOwnershipOf(attributesTextClones);

                            tr.AddNewlyCreatedDBObject(parentBlock3D, true);
                        }

                        parentBlockId = (blkTable[parentBlockName]);
                    }
                    else if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
                    {
                        // When the parent name is taken, the clones are erased so they do not
                        // remain in the current space.
                        foreach (ObjectId id in attributesTextClones)
                        {
                            tr.GetObject(id, OpenMode.ForWrite).Erase();
                        }
                    }

                    // Every temporary reference from both passes is erased whether or not it was
                    // used.
                    foreach (ObjectId id in allObjects)
                    {
                        Entity ent2 = tr.GetObject(id, OpenMode.ForWrite, false) as Entity;

                        if (ent2 != null)
                        {
                            ent2.Erase();
                        }
                    }

                    // Only the 2D3D option adds a definition named combinedBlockName in this
                    // transaction; the loop below needs that name to exist.
                    tr.Commit();
                }
            }
            catch (Autodesk.AutoCAD.Runtime.Exception ex)
            {
                ed.WriteMessage(ex.Message);
            }

            // The same insertion loop as in CombineMgBlock, without writing XData.
            do
            {
                using (Transaction tr2 = db.TransactionManager.StartTransaction())
                {
                    BlockTable blkTable = (BlockTable)tr2.GetObject(db.BlockTableId, OpenMode.ForWrite);

                    // This checks to see if the name exists, and if it doesn't then returns nothing.
                    if (!blkTable.Has(combinedBlockName))
                    {
                        ed.WriteMessage("\nBlock non found.");
                        break;
                    }
                    else
                    {
                        // Insert the default block to the current space.
                        BlockTableRecord curSpace2 = (BlockTableRecord)tr2.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                        BlockReference rbr = new BlockReference(new Point3d(), blkTable[combinedBlockName]);
                        curSpace2.AppendEntity(rbr);
                        tr2.AddNewlyCreatedDBObject(rbr, true);

                        // Gets the definition table of the block we just inserted.
                        BlockTableRecord prev = (BlockTableRecord)tr2.GetObject(blkTable[combinedBlockName], OpenMode.ForWrite);

                        // Gets the attribute information of the block we just inserted.
                        Dictionary<ObjectId, AttInfo> attribs = null;
                        if (!rbr.ObjectId.IsNull)
                        {
                            attribs = Methods.getDictionaryAttributeInformation(tr2, prev, rbr);
                        }

                        using (new aCommon.SysVarCache())
                        {
                            insertPn.SetSnap();
                            // The nodes are those of the last pass that ran, which is the 3D pass
                            // when both ran.
                            BlockJig jig = new BlockJig(tr2, rbr, attribs, blockRefNodes);

                            // Perform the prompt
                            if (jig.Run() != PromptStatus.OK)
                            {
                                jig.Cleanup();

                                // If it doesn't get a result, erase the inserted block.
                                rbr.Erase();
                                tr2.Commit();
                                break;
                            }

                            jig.Cleanup();

                            insertPn.ResetSnap();
                        }

                        // Goes through the sub entities of the block and inserts all the attributes.
                        foreach (DBObject obj in CatalogPaletteControl.col)
                        {
                            // Non-constant definitions in col would become attribute references
                            // placed with the reference's transform.
                            if (obj is AttributeDefinition)
                            {
                                AttributeDefinition attDefinition = obj as AttributeDefinition;

                                if (!attDefinition.Constant)
                                {
                                    using (AttributeReference attRef = new AttributeReference())
                                    {
                                        attRef.SetAttributeFromBlock(attDefinition, rbr.BlockTransform);
                                        rbr.AttributeCollection.AppendAttribute(attRef);
                                    }
                                }
                            }
                        }

                        // Grabs the entity we just inserted
                        DBObject blck2 = tr2.GetObject(rbr.ObjectId, OpenMode.ForRead);

                        // Rotate block.
                        if (rbr != null && rbr != default(BlockReference) && rbr != null)
                        {
                            // Gets the block entity
                            Entity ent = blck2 as Entity;

                            Point3d rotationBasePoint = insertPn.rotationBasePoint;

                            // Blocks will/should always have the current user coordinate system (UCS) as their
                            // normal, which is stored in this variable.
                            Matrix3d curUCS = ed.CurrentUserCoordinateSystem;

                            // Get storedAngle and store
                            double storedAngle = insertPn.GetStoredRotation(blck2);

                            // If the block entity exists, go on to the rotation jig.
                            if (ent != null)
                            {
                                // Rotate block jig.
                                if (!insertPn.skipRotating)
                                {
                                    // ORTHOMODE is set to the user's value before the rotation
                                    // jig.
                                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("ORTHOMODE", UserOrtho);

                                    RotateJig rotateJig = new RotateJig(ent, rotationBasePoint, storedAngle, curUCS);

                                    if (ed.Drag(rotateJig).Status == PromptStatus.OK)
                                    {
                                        rotateJig.Cleanup();
                                        rotateJig.GetEntity().Dispose();
                                        CatalogPaletteControl.Inserted = true;
                                    }
                                }

                                // Rotate the block based on how much the rotation jig calculates.
                                Matrix3d BlockMat = Matrix3d.Rotation(insertPn.rotationAngle - storedAngle, curUCS.CoordinateSystem3d.Zaxis, rotationBasePoint);
                                blck2.UpgradeOpen();
                                ent.TransformBy(BlockMat);
                            }
                        }

                        // Each attribute takes the first part value whose tag list contains its
                        // tag; values that valid.str rejects leave the default text.
                        foreach (ObjectId attributeId in rbr.AttributeCollection)
                        {
                            AttributeReference aRef = tr2.GetObject(attributeId, OpenMode.ForWrite) as AttributeReference;

                            if (aRef != null)
                            {
                                if (attDefsPartNum.Contains(aRef.Tag))
                                {
                                    if (valid.str(PartNumber))
                                    {
                                        aRef.TextString = PartNumber;
                                    }
                                }
                                else if (attDefsEnterpriseCode.Contains(aRef.Tag))
                                {
                                    if (valid.str(EnterpriseCode))
                                    {
                                        aRef.TextString = EnterpriseCode;
                                    }
                                }
                                else if (attDefsCatalogCode.Contains(aRef.Tag))
                                {
                                    if (valid.str(CatalogCode))
                                    {
                                        aRef.TextString = CatalogCode;
                                    }
                                }
                                else if (attDefsQty.Contains(aRef.Tag))
                                {
                                    if (valid.str(Quantity))
                                    {
                                        aRef.TextString = Quantity;
                                    }
                                }
                                else if (attDefsOptions.Contains(aRef.Tag))
                                {
                                    if (valid.str(Options))
                                    {
                                        aRef.TextString = Options;
                                    }
                                }
                                else if (attDefsDescrip.Contains(aRef.Tag))
                                {
                                    if (valid.str(PartDescription))
                                    {
                                        aRef.TextString = PartDescription;
                                    }
                                }
                                else if (attDefsIText.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText))
                                    {
                                        aRef.TextString = iText;
                                    }
                                }
                                else if (attDefsIText2.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText2))
                                    {
                                        aRef.TextString = iText2;
                                    }
                                }
                                else if (attDefsIText3.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText3))
                                    {
                                        aRef.TextString = iText3;
                                    }
                                }
                                else if (attDefsIText4.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText4))
                                    {
                                        aRef.TextString = iText4;
                                    }
                                }
                                else if (attDefsIText5.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText5))
                                    {
                                        aRef.TextString = iText5;
                                    }
                                }
                                else if (attDefsIText6.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText6))
                                    {
                                        aRef.TextString = iText6;
                                    }
                                }
                            }
                        }

                        // Each copy is committed before the next pass starts.
                        tr2.Commit();
                    }
                }
            } while (repeat == true);
            }
        }

        /// <summary>
        /// Inserts the current part's symbol as one reference and returns its id, or ObjectId.Null
        /// when the block cannot be found or built or when placement is cancelled. The block name
        /// and view come from the static symbol fields and the registry option.
        /// </summary>
        public static ObjectId InsertBlock(string psPlacementOptionsValue)
        {
            #region Variables
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            string folderPath = System.IO.Path.GetTempPath();

            // Define Block Table
            BlockTable blkTable;

            // Define Block Table Record
            BlockTableRecord curSpace;

            // Define Block Reference
            BlockReference rbr;

            // The combined name is built first; the 2D and 3D options below replace it with a
            // single symbol name.
            string blockName = psAcCommon.psSymbolMethods.make2d3dBlockName(EnterpriseCode, CatalogCode, Symbol2D, Symbol3D);
            // The parameter is overwritten by the registry value, so the value passed in is not
            // used.
            psPlacementOptionsValue = psCommon.registry.psPlacementOptionGet();

            // For 2D3D, a missing symbol is filled from the other: Symbol2D "A" with Symbol3D ""
            // gives "A" for both.
            if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                if (Symbol3D == "")
                {
                    Symbol3D = Symbol2D;
                }
                if (Symbol2D == "")
                {
                    Symbol2D = Symbol3D;
                }
            }

            string unique3dBlockName = null;
            // Symbol3D needs at least two characters, because Substring(Length - 2) reads its last
            // two; for example "CHAIR-3" is used as is, while "CHAIR" goes to makeUniqueSymbol3d.
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue))
            {
                // If symbol 3d is not an empty string
                if (valid.str(Symbol3D))
                {
                    // If symbol3d ends with -3, we dont need to make a unique sym3d block name, cause it already has one...
                    if (Symbol3D.Substring(Symbol3D.Length - 2) != "-3")
                    {
                        // I need to make a unique block name
                        unique3dBlockName = psAcCommon.Methods.makeUniqueSymbol3d(Symbol3D);
                    }
                    else
                    {
                        // Just name it the original name
                        unique3dBlockName = Symbol3D;
                    }
                }
            }

            // For 2D, blockName becomes Symbol2D except when the combined name lacks the NOGRA
            // text but Symbol2D has it; Symbol3D is cleared so the definition builder gets no 3D
            // symbol.
            if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue))
            {
                if (blockName != null)
                {
                    if (!blockName.ToString().ToUpper().Contains("NOGRA") && !Symbol2D.ToString().ToUpper().Contains("NOGRA"))
                    {
                        blockName = Symbol2D;
                    }
                    else if (blockName.ToString().ToUpper().Contains("NOGRA"))
                    {
                        blockName = Symbol2D;
                    }
                }
                else
                {
                    blockName = Symbol2D;
                }
                Symbol3D = null;

            }
            // This if statement is in case there is only a 3d block.
            // It will insert only 3d.
            else if (psCommon.registry.isPsPlacementOption3D(psPlacementOptionsValue))
            {
                // For 3D, the unique 3D name is inserted and Symbol2D is cleared.
                blockName = unique3dBlockName;
                Symbol2D = null;
            }

            // && binds tighter than ||: the 2D layer is thawed for the 2D option in any view, or
            // for 2D3D in plan view; the 3D layer for the 3D option in any view, or for 2D3D
            // outside plan view.
            if (registry.isPsPlacementOption2D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && aCommon.Methods.isPlanView())
            {
                psAcCommon.Layers.thawPs2dLayer();
            }
            if (registry.isPsPlacementOption3D(psPlacementOptionsValue) || registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && !aCommon.Methods.isPlanView())
            {
                psAcCommon.Layers.thawPs3dLayer();
            }

            #endregion Variables

            // Each pass ends in a return, so the loop runs again only through the continue further
            // down, and only while repeat is true.
            do
            {
                // Start a transaction
                using (DocumentLock doclock = doc.LockDocument())
                {

                    using (Transaction tr = doc.TransactionManager.StartTransaction())
                    {
                        Inserted = false;

                        // Open the Block table record for read
                        blkTable = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForRead);

                        // Open the Block table record Model space for write
                        curSpace = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                        // A missing definition is built from the symbols; the table is upgraded
                        // for write first so the builder can add records.
                        if (!blkTable.Has(blockName))
                        {
                            blkTable.UpgradeOpen();

                            MakePnBlockDefNew.makePnBlockDefMethod(psPlacementOptionsValue, doc, db, tr, blkTable, CatalogCode, EnterpriseCode, insertPn.psSyladsSymbols, Symbol2D, Symbol3D, unique3dBlockName, blockName, false);

                            // With no 3D block, the user's choice to insert in 2D places the 2D
                            // symbol; the option is set to 2D below.
                            if (MakePnBlockDefNew.check2D == true)
                            {
                                blockName = Symbol2D;
                            }

                            // Returning here leaves the transaction without Commit, so anything
                            // the builder added is rolled back.
                            if (!blkTable.Has(blockName))
                            {
                                doc.Editor.WriteMessage("\nBlock not found.");
                                return ObjectId.Null;
                            }
                        }

                        // MakePnBlockDef can determine that 3d block was slow in generating,
                        // and will force this output to 2d.
                        if (MakePnBlockDefNew.check2D == true)
                        {
                            // Once the builder sets check2D, the rest of this call uses 2D
                            // handling, including the choice of nodes below.
                            psPlacementOptionsValue = "2D";
                        }

                        Vector3d[] blockRefNodes = null;
                        Vector3d ptRotationDefault;
                        // For 2D the nodes come from the Symbol2D definition, measured from its
                        // own origin.
                        if (psCommon.registry.isPsPlacementOption2D(psPlacementOptionsValue))
                        {
                            BlockTableRecord blockTableRecord = (BlockTableRecord)tr.GetObject(blkTable[Symbol2D], OpenMode.ForRead);

                            // Get the block coordinates for more advanced rotating 
                            ptRotationDefault = new Vector3d(blockTableRecord.Origin.X, blockTableRecord.Origin.Y, blockTableRecord.Origin.Z);
                            blockRefNodes = blockTools.Methods.getBlockReferenceNodeVectors(blockTableRecord, tr, ptRotationDefault);
                        }
                        else
                        {
                            BlockTableRecord blockTableRecord = (BlockTableRecord)tr.GetObject(blkTable[blockName], OpenMode.ForRead);

                            // Get the block coordinates for more advanced rotating 
                            ptRotationDefault = new Vector3d(blockTableRecord.Origin.X, blockTableRecord.Origin.Y, blockTableRecord.Origin.Z);

                            // For 2D3D with a 2D symbol in the drawing, the 2D nodes are used,
                            // measured from the combined definition's origin; otherwise the origin
                            // alone is the only node.
                            if (registry.isPsPlacementOption2D3D(psPlacementOptionsValue) && blockTools.Methods.existBlock(Symbol2D))
                            {
                                blockRefNodes = blockTools.Methods.getBlockReferenceNodeVectors((BlockTableRecord)tr.GetObject(blkTable[Symbol2D], OpenMode.ForRead), tr, ptRotationDefault);
                            }
                            else
                            {
                                blockRefNodes = new Vector3d[1];
                                blockRefNodes[0] = ptRotationDefault;
                            }
                        }

                        // Get the default point where we need to insert the block.
                        Point3d pt = new Point3d();

                        // Create the block reference (acad specific monikers only, no variable name)
                        // Can specify pt default, or (0,0,0).
                        rbr = new BlockReference(pt, blkTable[blockName]);

                        // Get the geometric extents of the reference, and store the Y dimension and the X dimension.
                        Autodesk.AutoCAD.DatabaseServices.Extents3d extents = new Autodesk.AutoCAD.DatabaseServices.Extents3d();
                        // If the extents cannot be computed, the default Extents3d is kept and the
                        // move below depends on valid.dbl accepting the resulting lengths.
                        try
                        {
                            extents = rbr.GeometricExtents;
                        }
                        catch
                        { }
                        // For example a view minimum of (0, 0) and extents 10 wide and 4 high put
                        // the reference at (-10, -4), just past the lower-left corner of the view.
                        double yLength = Math.Abs(extents.MinPoint.Y - extents.MaxPoint.Y);
                        double xLength = Math.Abs(extents.MinPoint.X - extents.MaxPoint.X);

                        // Get current view minimum point.
                        Point3d viewMin = aCommon.Methods.getCurrentViewMin(ed);

                        // Move the reference offscreen
                        if (valid.dbl(yLength) && valid.dbl(xLength))
                        {
                            // Go off-screen if both side are valid.
                            rbr.Position = new Point3d(viewMin.X - xLength, viewMin.Y - yLength, rbr.Position.Z);
                        }

                        curSpace.AppendEntity(rbr);
                        tr.AddNewlyCreatedDBObject(rbr, true);

                        // The id is shared through insertPn before the jig runs.
                        insertPn.brPnId = rbr.ObjectId;

                        // A hidden reference is made invisible but still inserted; if it cannot be
                        // opened, the loop goes to its condition without committing.
                        if (insertPn.hideBlock == true)
                        {
                            Entity ent2 = tr.GetObject(insertPn.brPnId, OpenMode.ForWrite, false) as Entity;

                            if (ent2 == null)
                            {
                                continue;
                            }

                            ent2.Visible = false;
                        }

                        // Gets the attribute information of the block we just inserted.
                        Dictionary<ObjectId, AttInfo> dict = null;
                        // The attribute information is read from the definition and this reference
                        // before any move, and is used again after the jig to place the
                        // attributes.
                        if (!rbr.ObjectId.IsNull == true)
                        {
                            dict = Methods.getDictionaryAttributeInformation(tr, (BlockTableRecord)tr.GetObject(blkTable[blockName], OpenMode.ForRead), rbr);
                        }

                        // Scale Attributes

                        insertPn.scaleBlockWithAllAttributes(rbr, dict, tr);

                        // With skipInserting set, no placement jig runs and the position comes
                        // from insertPn alone.
                        if (!insertPn.skipInserting)
                        {
                            using (new aCommon.SysVarCache())
                            {
                                // Turn off snap
                                insertPn.SetSnap();

                                // Create the jig with information
                                BlockJig jig = new BlockJig(tr, rbr, dict, blockRefNodes);

                                PromptResult pr;

                                // Perform the prompt
                                pr = doc.Editor.Drag(jig);

                                // A cancelled jig resets snap, erases the reference, commits the
                                // erase and returns ObjectId.Null.
                                if (pr.Status != PromptStatus.OK)
                                {
                                    insertPn.ResetSnap();
                                    jig.Cleanup();

                                    // If it doesn't get a result, erase the inserted block.
                                    rbr.Erase();
                                    tr.Commit();

                                    return ObjectId.Null;
                                }
                                jig.Cleanup();

                                // Turn on snap
                                insertPn.ResetSnap();
                            }
                        }

                        // Sets the insertion point to the base point of this block we are inserting.
                        rbr.Position = insertPn.rotationBasePoint;

                        // Put Attributes Where They Belong
                        if (rbr.AttributeCollection.Count > 0)
                        {
                            // The attributes are placed again after the move, because
                            // BlockTransform now reflects the new insertion point.
                            foreach (ObjectId attributeId in rbr.AttributeCollection)
                            {
                                AttributeReference attributeReference = (AttributeReference)tr.GetObject(attributeId, OpenMode.ForRead);

                                if (attributeReference != null)
                                {
                                    attributeReference.UpgradeOpen();

                                    // Each attribute is looked up by id in the information taken
                                    // before the jig, and its stored position is mapped through
                                    // the reference's current transform.
                                    AttInfo attribute = dict[attributeReference.ObjectId];

                                    attributeReference.Position = attribute.Position.TransformBy(rbr.BlockTransform);

                                    if (attribute.IsAligned)
                                        attributeReference.AlignmentPoint = attribute.Alignment.TransformBy(rbr.BlockTransform);

                                    // Multi-line attributes have their text rebuilt for the new
                                    // placement.
                                    if (attributeReference.IsMTextAttribute)
                                    {
                                        attributeReference.UpdateMTextAttribute();
                                    }
                                }
                            }
                        }

                        // Rotate block.
                        if (rbr != null && rbr != default(BlockReference) && rbr != null)
                        {
                            // Gets the block entity
                            DBObject blck2 = tr.GetObject(rbr.ObjectId, OpenMode.ForRead);
                            Entity ent = blck2 as Entity;

                            // The base point is recorded as the insertion point before the
                            // rotation.
                            insertPn.mgInsertionPoint3d = insertPn.rotationBasePoint;

                            // Blocks will/should always have the current user coordinate system (UCS) as their
                            // normal, which is stored in this variable.
                            // We need it to rotate along the UCS, not the WCS
                            // https://help.autodesk.com/view/OARXMAC/2020/ENU/?guid=OARX-ManagedRefGuide-Autodesk_AutoCAD_EditorInput_Editor_CurrentUserCoordinateSystem_0
                            Matrix3d curUCS = ed.CurrentUserCoordinateSystem;

                            // Angle we are rotating block by.
                            double storedAngle = insertPn.GetStoredRotation(blck2);

                            // If the block entity exists, go on to the rotation jig.
                            if (ent != null)
                            {
                                // Rotate block jig.
                                if (!insertPn.skipRotating)
                                {
                                    // ORTHOMODE is set to the user's value before the rotation
                                    // jig.
                                    Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("ORTHOMODE", UserOrtho);

                                    RotateJig rotateJig = new RotateJig(ent, insertPn.rotationBasePoint, storedAngle, curUCS);

                                    if (ed.Drag(rotateJig).Status == PromptStatus.OK)
                                    {
                                        rotateJig.Cleanup();
                                        rotateJig.GetEntity().Dispose();
                                        CatalogPaletteControl.Inserted = true;
                                    }
                                }

                                // This is the rotation amount we will insert at.
                                Matrix3d BlockMat = Matrix3d.Rotation(insertPn.rotationAngle - storedAngle, curUCS.CoordinateSystem3d.Zaxis, insertPn.rotationBasePoint);
                                blck2.UpgradeOpen();
                                ent.TransformBy(BlockMat);
                            }
                        }

                        // The reference object is kept in outPN's list after this transaction
                        // commits.
                        outPN.lstBlockReferences.Add(rbr);

                        // Each attribute takes the first part value whose tag list contains its
                        // tag; values that valid.str rejects leave the default text.
                        foreach (ObjectId attributeId in rbr.AttributeCollection)
                        {
                            AttributeReference aRef = tr.GetObject(attributeId, OpenMode.ForWrite) as AttributeReference;

                            if (aRef != null)
                            {
                                if (attDefsPartNum.Contains(aRef.Tag))
                                {
                                    if (valid.str(PartNumber))
                                    {
                                        aRef.TextString = PartNumber;
                                    }
                                }
                                else if (attDefsEnterpriseCode.Contains(aRef.Tag))
                                {
                                    if (valid.str(EnterpriseCode))
                                    {
                                        aRef.TextString = EnterpriseCode;
                                    }
                                }
                                else if (attDefsCatalogCode.Contains(aRef.Tag))
                                {
                                    if (valid.str(CatalogCode))
                                    {
                                        aRef.TextString = CatalogCode;
                                    }
                                }
                                else if (attDefsQty.Contains(aRef.Tag))
                                {
                                    if (valid.str(Quantity))
                                    {
                                        aRef.TextString = Quantity;
                                    }
                                }
                                else if (attDefsOptions.Contains(aRef.Tag))
                                {
                                    if (valid.str(Options))
                                    {
                                        aRef.TextString = Options;
                                    }
                                }
                                else if (attDefsDescrip.Contains(aRef.Tag))
                                {
                                    if (valid.str(PartDescription))
                                    {
                                        aRef.TextString = PartDescription;
                                    }
                                }
                                else if (attDefsIText.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText))
                                    {
                                        aRef.TextString = iText;
                                    }
                                }
                                else if (attDefsIText2.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText2))
                                    {
                                        aRef.TextString = iText2;
                                    }
                                }
                                else if (attDefsIText3.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText3))
                                    {
                                        aRef.TextString = iText3;
                                    }
                                }
                                else if (attDefsIText4.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText4))
                                    {
                                        aRef.TextString = iText4;
                                    }
                                }
                                else if (attDefsIText5.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText5))
                                    {
                                        aRef.TextString = iText5;
                                    }
                                }
                                else if (attDefsIText6.Contains(aRef.Tag))
                                {
                                    if (valid.str(iText6))
                                    {
                                        aRef.TextString = iText6;
                                    }
                                }
                            }
                        }

                        // Flushes the contents of the internal secondary cache to the database
                        tr.TransactionManager.QueueForGraphicsFlush();

                        // The reference and its attribute values are committed together before its
                        // id is returned.
                        tr.Commit();

                        return rbr.Id;
                    }
                }
            }
            while (repeat == true);
            // Reached only when the loop ends after a continue with repeat false.
            return ObjectId.Null;
        }

        #endregion

        #region Component Initialization

        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Static, so every palette instance and the static handlers share whichever reader control
        /// was created last.
        /// </summary>
        public static EnterpriseManagerControl.v8.CatalogReaderControl catalogReaderControl1;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The child components are disposed only on an explicit dispose, not from a finalizer.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates the reader control, sets its layout and defaults, and loads its option
        /// collections from the resources. It wires the drag, mouse-down and load handlers, so it
        /// must run before the palette is shown.
        /// </summary>
        public void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(CatalogPaletteControl));
            catalogReaderControl1 = new EnterpriseManagerControl.v8.CatalogReaderControl();
            this.SuspendLayout();
            // 
            // catalogReaderControl1
            // 
            catalogReaderControl1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            catalogReaderControl1.AutoOption = false;
            catalogReaderControl1.CallingApplication = EnterpriseManagerControl.v8.CatalogReaderControl.CallingApplicationEnum.CommandLine;
            catalogReaderControl1.CurrentPart = null;
            catalogReaderControl1.DraggedItem = null;
            catalogReaderControl1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            catalogReaderControl1.ForceAcceptSelection = false;
            catalogReaderControl1.GenerateXMLOutput = false;
            catalogReaderControl1.Location = new System.Drawing.Point(5, 3);
            catalogReaderControl1.Name = "catalogReaderControl1";
            catalogReaderControl1.OptionGroupsToProcess = ((System.Collections.Generic.LinkedList<string>)(resources.GetObject("catalogReaderControl1.OptionGroupsToProcess")));
            catalogReaderControl1.OptionsProcessed = ((System.Collections.Generic.Stack<EnterpriseManagerControl.v8.ProcessedOption>)(resources.GetObject("catalogReaderControl1.OptionsProcessed")));
            catalogReaderControl1.OriginalOptionGroupList = ((System.Collections.Generic.List<String>)(null));
            catalogReaderControl1.PerformingF2Operation = false;
            catalogReaderControl1.PreviousPart = null;
            catalogReaderControl1.Size = new System.Drawing.Size(344, 652);
            catalogReaderControl1.StandardOptioning = false;
            catalogReaderControl1.TabIndex = 0;
            catalogReaderControl1.TestingCatalogData = ((System.Data.DataTable)(null));
            catalogReaderControl1.QueryContinueDrag += new System.Windows.Forms.QueryContinueDragEventHandler(lstPartNumber_QueryContinueDrag);
            catalogReaderControl1.MouseDown += new System.Windows.Forms.MouseEventHandler(catalogReaderControl1_MouseDown);
            // 
            // CatalogPaletteControl
            // 
            this.Controls.Add(catalogReaderControl1);
            this.Name = "CatalogPaletteControl";
            this.Size = new System.Drawing.Size(352, 661);
            this.Load += new EventHandler(CatalogPaletteControl_Load);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
